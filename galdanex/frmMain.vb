' Declares the program's main window as a Windows Forms form. It holds the designer-declared
' toolbar dock areas, docking windows, tree and list views, status bars, formula editor and
' command shell, plus form-level settings and flags. The constructor builds the controls through
' InitializeComponent, and Dispose releases the component container before handing off to the base
' form. Several fields have inline initializers, which VB runs in declaration order before the
' constructor body.
#Region " Imports "

Imports FarPoint.Win.Spread.Model

Imports galdanex.Enums
Imports galdanex.Win32

Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.SpellChecker

Imports System.Collections.Generic
Imports System.ComponentModel


#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region "Windows Form Designer generated code "
    ''' <summary>
    ''' Container for non-control components; Dispose checks it for Nothing before disposing it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer
    Friend WithEvents pnlProject As System.Windows.Forms.Panel
    Friend WithEvents _pnlProject_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlProject_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlProject_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlProject_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents WindowDockingArea1 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents stbMain As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents sptProject As Infragistics.Win.Misc.UltraSplitter
    Friend WithEvents lvwProject As Infragistics.Win.UltraWinListView.UltraListView
    Friend WithEvents tvwProject As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents stbMDIList As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents ribCustomize As Infragistics.Win.SupportDialogs.RibbonCustomizationProvider.UltraRibbonCustomizationProvider
    Friend WithEvents pnlFormula As System.Windows.Forms.Panel
    Friend WithEvents txtFormulaGrid As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtCommand As UILibrary.ShellControl
    Friend WithEvents pnlCommandHistory As System.Windows.Forms.Panel
    Friend WithEvents pnlCommandHistory_Fill_Panel As Infragistics.Win.Misc.UltraPanel
    Friend WithEvents _pnlCommandHistory_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents tlbCommandHistory As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents _pnlCommandHistory_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlCommandHistory_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _pnlCommandHistory_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents WindowDockingArea4 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents DockableWindow6 As Infragistics.Win.UltraWinDock.DockableWindow
    Friend WithEvents lvwCommandHistory As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents WindowDockingArea5 As Infragistics.Win.UltraWinDock.WindowDockingArea
    Friend WithEvents DockableWindow1 As Infragistics.Win.UltraWinDock.DockableWindow

    ''' <summary>
    ''' Builds and lays out every control declared above; the field initializers further down have
    ''' already run by the time InitializeComponent is called.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes sure the base form is disposed even if disposing the component
        ' container throws.
        Try
            ' Managed components are released only on an explicit Dispose call (disposing True);
            ' during finalization they are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

#End Region

    Private LastDocumentNumber As Int32 = 0

#Region "MDI, ActiveX, RibbonBar, COM and others Variables"

    ''' <summary>
    ''' Created along with the form, and declared WithEvents so its dialog events can be handled in
    ''' this class.
    ''' </summary>
    Public WithEvents dlgOpenFile As New OpenFileDialog()

    Public mScriptTab As String


    Public msSupportDir As String


    Private m_LanguageChanged As Boolean

#End Region

    Private m_Loading As Boolean = True
    Private m_Exit As Boolean

#Region "Setting Variables"

    Public msFormulaBuffer As String
    ''' <summary>
    ''' Read once per form instance from the current user's application data folder; UserDictionary
    ''' depends on this field being declared first.
    ''' </summary>
    Private m_UserPath As String = My.Computer.FileSystem.SpecialDirectories.CurrentUserApplicationData



    Public AutoShowContextualTab As Boolean = True

    Public AvoidAutoContext As Boolean
    Public SubItemSorting As Boolean

    Private m_ProjetcTag As Object
    Private m_StartNewBook As Boolean
    Private m_IconView As Infragistics.Win.UltraWinListView.UltraListViewStyle = CType(1, Infragistics.Win.UltraWinListView.UltraListViewStyle)

    ''' <summary>
    ''' Declared without bounds, so the array is Nothing until code assigns one.
    ''' </summary>
    Public AutoCorrections() As SortedDictionary(Of String, String)
    Private m_DictionariesIsLoaded As Boolean = False

    ''' <summary>
    ''' Built from m_UserPath at construction, so a data folder of C:\Data gives C:\Data\CUSTOM.DIC.
    ''' Because initializers run in declaration order, moving this above m_UserPath would
    ''' concatenate Nothing and leave just \CUSTOM.DIC.
    ''' </summary>
    Public UserDictionary As String = (m_UserPath & "\CUSTOM.DIC")

#End Region

#Region "Flags"

    Public IsValidProperty As Boolean = True
    Public NOstatconnDCOM As Boolean
    Private m_WebIsLoading As Boolean = True
    ''' <summary>
    ''' Nothing until a frmBook instance is assigned, so code reading it must allow for that.
    ''' </summary>
    Public ActiveData As frmBook

#End Region

#Region " Command/Script and Language "

    Private dlgSaveFile As New SaveFileDialog
    Private m_AvoidCommand As Boolean = False

#End Region

End Class
