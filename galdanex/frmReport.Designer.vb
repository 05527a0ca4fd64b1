Imports System.ComponentModel
Imports Infragistics.Win
Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinEditors
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinSpellChecker
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinListView
Imports Infragistics.Win.UltraWinTabControl
Imports Syncfusion.Windows.Forms.Edit
Imports Syncfusion.Windows.Forms.Edit.Enums
Imports Syncfusion.Windows.Forms.Edit.Implementation
Imports Syncfusion.Windows.Forms.Edit.Search
Imports VSTPrintRTF.VSTRichTextBoxPrintCtrl
Imports System.Resources
Imports System.Drawing.Printing
Imports System.Xml.XPath

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReport
     Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReport))
        Me.PageSetupDlg = New System.Windows.Forms.PageSetupDialog()
        Me.PrintDoc = New System.Drawing.Printing.PrintDocument()
        Me.PrintDlg = New System.Windows.Forms.PrintDialog()
        Me.PrintPreviewDlg = New System.Windows.Forms.PrintPreviewDialog()
        Me.spellingChecker = New Infragistics.Win.UltraWinSpellChecker.UltraSpellChecker(Me.components)
        Me.Report = New VSTPrintRTF.VSTRichTextBoxPrintCtrl.VSTRichTextBoxPrintCtrl()
        CType(Me.spellingChecker, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'PageSetupDlg
        '
        Me.PageSetupDlg.Document = Me.PrintDoc
        '
        'PrintDoc
        '
        '
        'PrintDlg
        '
        Me.PrintDlg.Document = Me.PrintDoc
        Me.PrintDlg.UseEXDialog = True
        '
        'PrintPreviewDlg
        '
        resources.ApplyResources(Me.PrintPreviewDlg, "PrintPreviewDlg")
        Me.PrintPreviewDlg.Document = Me.PrintDoc
        Me.PrintPreviewDlg.Name = "PrintPreviewDlg"
        '
        'spellingChecker
        '
        Me.spellingChecker.ContainingControl = Me
        Me.spellingChecker.Mode = Infragistics.Win.UltraWinSpellChecker.SpellCheckingMode.AsYouType
        Me.spellingChecker.ShowDialogsModal = False
        '
        'Report
        '
        resources.ApplyResources(Me.Report, "Report")
        Me.Report.EnableAutoDragDrop = True
        Me.Report.Name = "Report"
        '
        'frmReport
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.Report)
        Me.Name = "frmReport"
        CType(Me.spellingChecker, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents PageSetupDlg As PageSetupDialog
    Friend WithEvents PrintDlg As PrintDialog
    Friend WithEvents PrintDoc As PrintDocument
    Friend WithEvents PrintPreviewDlg As PrintPreviewDialog
    Friend WithEvents spellingChecker As UltraSpellChecker
    Friend WithEvents Report As VSTPrintRTF.VSTRichTextBoxPrintCtrl.VSTRichTextBoxPrintCtrl
End Class
