#Region " Imports "
Imports Microsoft.VisualBasic
Imports System
Imports Microsoft.Win32
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports FarPoint.Excel

Imports System.Data.OleDb 
Imports System.IO.Compression

Imports System.Security.Permissions
Imports System.Security

Imports System.Windows.Forms.VisualStyles

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinTree
Imports Infragistics.Win.UltraWinDock
Imports Infragistics.Win.UltraWinTabbedMdi
Imports Infragistics.Win.UltraWinToolBars
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinListView

Imports NMathStats

Imports C1.Win.C1Chart
Imports C1.Win.C1FlexGrid

Imports System.Runtime.InteropServices.ComTypes


#End Region

Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

#Region " Declaration privates variables "

#End Region

#Region " Definicion de objetos utilizados "

#End Region

#Region " Properties "

    Public Property LanguageChanged() As Boolean
        Get
            Return m_LanguageChanged
        End Get
        Set(ByVal Value As Boolean)
            m_LanguageChanged = Value
        End Set
    End Property   'LanguageChanged

    Public Property DictionariesIsLoaded() As Boolean
        Get
            Return m_DictionariesIsLoaded
        End Get
        Set(ByVal Value As Boolean)
            m_DictionariesIsLoaded = Value
        End Set
    End Property    'DictionariesIsLoaded

#End Region

#Region " Private Functions "

    ''' <summary>
    ''' Cambia los elementos
    ''' </summary>
    ''' <param name="_item"></param>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Private Function EditListViewItem(ByVal _item As UltraListViewItem) As Boolean
        'Comprobamos que el doble click sea sobre items
        If _item Is Nothing Then Return False

        'Activamos el item del treeview
        ActivateListViewItem(_item)

        ' The Nothing check above returns before SuspendLayout, so every suspend made here is
        ' matched by the ResumeLayout in Finally, including the Return inside With. Any exception
        ' raised in the branches is logged through WriteLogMessages and becomes a False return.
        ' The caller never sees the exception.
        Try
            With Me.lvwProject
                .SuspendLayout()

                'Guardamos el elemento a lanzar
                If TypeOf _item.Tag Is ItemVector Then 'Item de treeview que tiene un vector asociado
                    'Hacemos una referencia al objecto
                    Dim _dataVector As DataVector
                    'Comprobamos que el vector no este ya lanzado
                    _dataVector = CType(_item.Tag, ItemVector).DataVector
                    ' A pane is looked up by the data vector's Key, so each vector has at most one
                    ' sheet pane. If the pane exists it is reused, and a new VSTGrid is built only
                    ' when no pane has that key.
                    If dockManager.ControlPanes.Exists(_dataVector.Key) Then
                        'Hacemos una instanciacion del panel
                        Dim _pane As DockableControlPane = CType(dockManager.ControlPanes.Item(_dataVector.Key), DockableControlPane)
                        'Re-asignamos el texto ya que pudo haber sido modificado
                        _pane.Text = _dataVector.Text
                        'Re-asignamos la llave por si se modifico desde la ventana de propiedades
                        _pane.Key = _dataVector.Key
                        'Abrimos la ventana ya que es posible se encuentre cerrada
                        _pane.Closed = False
                        'Activamos la hoja que se cargo anteriormente
                        _pane.Activate()
                        'Liberamos la referencia a memoria
                        _pane = Nothing
                    Else
                        'Lanzamos una instancia de la forma
                        Dim _sheet As New VSTGrid(CType(Me.tvwProject.SelectedNodes(0).Parent.Tag, frmBook), _dataVector, False)
                    End If

                    'Le asignamos el foco
                    If dockManager.ControlPanes.Exists(_dataVector.Key) Then
                        ' The check is repeated after the create branch so that focus is only
                        ' requested when a pane under this key is actually present.
                        dockManager.ControlPanes.Item(_dataVector.Key).Control.Focus()
                    End If
                ElseIf TypeOf _item.Tag Is ItemMatrix Then 'Item de treeview que tiene una matriz o data asociada
                    'Hacemos una referencia al objecto
                    Dim _dataMatrix As DataMatrix
                    'Comprobamos que el vector no este ya lanzado
                    _dataMatrix = CType(_item.Tag, ItemMatrix).DataMatrix
                    ' This is the same reuse-or-create rule as for vectors, keyed by the matrix's
                    ' Key. Text and Key are copied back and Closed is cleared, so a renamed or
                    ' closed sheet comes back current and visible.
                    If dockManager.ControlPanes.Exists(_dataMatrix.Key) Then
                        'Hacemos una instanciacion del panel
                        Dim _pane As DockableControlPane = CType(dockManager.ControlPanes.Item(_dataMatrix.Key), DockableControlPane)
                        'Re-asignamos el texto ya que pudo haber sido modificado
                        _pane.Text = _dataMatrix.Text
                        'Re-asignamos la llave por si se modifico desde la ventana de propiedades
                        _pane.Key = _dataMatrix.Key
                        'Abrimos la ventana ya que es posible se encuentre cerrada
                        _pane.Closed = False
                        'Activamos la hoja que se cargo anteriormente
                        _pane.Activate()
                        'Liberamos la referencia a memoria
                        _pane = Nothing
                    Else
                        'Lanzamos una instancia de la forma
                        Dim _sheet As New VSTGrid(CType(Me.tvwProject.SelectedNodes(0).Parent.Tag, frmBook), _dataMatrix, False)
                    End If

                    'Le asignamos el foco
                    If dockManager.ControlPanes.Exists(_dataMatrix.Key) Then dockManager.ControlPanes.Item(_dataMatrix.Key).Control.Focus()
                ElseIf TypeOf _item.Tag Is frmChart Then 'Cambiamos el foco a la grafica
                    ' Focus goes to the inner chart control rather than the form, so keyboard
                    ' input reaches the chart.
                    CType(_item.Tag, frmChart).Chart.Focus()
                ElseIf TypeOf _item.Tag Is frmScript Then 'Cambiamos el foco al script
                    CType(_item.Tag, frmScript).Script.Focus()
                ElseIf TypeOf _item.Tag Is MdiChildForm Then
                    'Obtenemos el titulo inscrito
                    Dim _key As String = CType(_item.Tag, MdiChildForm).Pane.Key

                    ' These keys must match the Pane.Key given to the tool windows. Property,
                    ' Project and any unlisted key leave focus where it is.
                    If _key = "BrowserWindow" Then
                        Me.brwWebBrowser.Focus()
                    ElseIf _key = "CommandWindow" Then
                        txtCommand.Focus()
                    ElseIf _key = "CommandHistory" Then
                        lvwCommandHistory.Focus()
                    ElseIf _key = "ErrorList" Then
                        lvwErrorList.Focus()
                    ElseIf _key = "Property" Then
                    ElseIf _key = "Project" Then
                    End If
                Else
                    'Obtenemos el control que esta activo
                    Me.ActiveMdiChild.ActiveControl.Focus()
                End If

                'Retornamos si la instruccion se ejecuto satisfactoriamente
                Return True
            End With 'Me.EditListViewItem
        Catch ex As Exception
            'Levantamos el mensaje de error
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            'Retornamos el error
            Return False
        Finally
            'Restauramos el control
            Me.lvwProject.ResumeLayout()
        End Try
    End Function  'EditListViewItem

    ''' <summary>
    ''' Activa las ventanas que se encuentran en el listview
    ''' </summary>
    ''' <param name="_item"></param>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Private Function ActivateListViewItem(ByVal _item As UltraListViewItem) As Boolean
        'Comprobamos que el doble click sea sobre items
        If _item Is Nothing Then Return False

        ' ActivateListViewItem has already run and resumed layout before EditListViewItem suspends
        ' it again, so the two suspends never nest.
        Try
            With Me.lvwProject
                'Iniciamos el control
                .SuspendLayout()

                'Guardamos el elemento a lanzar
                If TypeOf _item.Tag Is ItemVector OrElse TypeOf _item.Tag Is ItemMatrix Then 'Item de treeview que tiene un vector asociado
                    'Obtenemos la referencia al libro
                    With CType(Me.tvwProject.SelectedNodes(0).Parent.Tag, frmBook)
                        'Seleccionamos la hoja
                        .Activate()
                        ' For vector, matrix and column items the book is the Tag of the parent of
                        ' the first selected tree node. For a sheet item it is the Tag of the
                        ' selected node itself. The tree selection must sit at the matching level,
                        ' or the cast to frmBook fails and is logged.
                        .Show()
                    End With

                    'Seleccionamos el listview
                    .Focus()
                ElseIf TypeOf _item.Tag Is frmBook Then
                    'Cambiamos el foco a la ventana activa
                    CType(_item.Tag, frmBook).Show()
                    CType(_item.Tag, frmBook).Activate()

                    'Mantenemos el foco en el componente
                    .Focus()
                ElseIf TypeOf _item.Tag Is frmChart Then 'Cambiamos el foco a la grafica
                    CType(_item.Tag, frmChart).Show()
                    CType(_item.Tag, frmChart).Activate()

                    'Mantenemos el foco en el componente
                    .Focus()
                ElseIf TypeOf _item.Tag Is frmGrid Then 'Cambiamos el foco a la Grilla
                    CType(_item.Tag, frmGrid).Show()
                    CType(_item.Tag, frmGrid).Activate()

                    'Mantenemos el foco en el componente
                    .Focus()
                ElseIf TypeOf _item.Tag Is frmReport Then 'Cambiamos el foco al reporte
                    CType(_item.Tag, frmReport).Show()
                    CType(_item.Tag, frmReport).Activate()

                    'Mantenemos el foco en el componente
                    .Focus()
                ElseIf TypeOf _item.Tag Is frmScript Then 'Cambiamos el foco al script
                    ' The order here is Activate then Show. In every other form branch Show comes
                    ' first.
                    CType(_item.Tag, frmScript).Activate()
                    CType(_item.Tag, frmScript).Show()
                    'Mantenemos el foco en el componente
                    .Focus()
                ElseIf TypeOf _item.Tag Is MdiChildForm Then 'Cambiamos el foco al componente
                    CType(_item.Tag, MdiChildForm).Show()
                    CType(_item.Tag, MdiChildForm).Activate()

                    'Mantenemos el foco en el componente
                    .Focus()
                ElseIf TypeOf _item.Tag Is SheetView Then
                    'Obtenemos la referencia al libro
                    With CType(Me.tvwProject.SelectedNodes(0).Tag, frmBook)
                        'Seleccionamos la hoja
                        .Show()
                        .Activate()
                        ' ActiveSheet is assigned before NewSelection so that NewSelection
                        ' receives the sheet that was just chosen.
                        .Book.ActiveSheet = CType(_item.Tag, SheetView)
                        Me.NewSelection(.Book.ActiveSheet, Nothing, Nothing, True, False, False, False, False, False)
                    End With

                    'Seleccionamos el listview
                    .Focus()
                ElseIf TypeOf _item.Tag Is FarPoint.Win.Spread.Column Then 'Cambiamos el control que tenemos seleccionar
                    'Obtenemos la referencia al libro
                    With CType(Me.tvwProject.SelectedNodes(0).Parent.Tag, frmBook)
                        .Show()
                        .Activate()
                        ' The active cell moves to row 0 of the chosen column first, because
                        ' AddSelection below reads ActiveColumnIndex.
                        .Book.ActiveSheet.SetActiveCell(0, CType(_item.Tag, FarPoint.Win.Spread.Column).Index, True)
                        ' This scrolls the sheet so the new active cell sits in the middle of the
                        ' view both ways.
                        .Book.ShowActiveCell(FarPoint.Win.Spread.VerticalPosition.Center, FarPoint.Win.Spread.HorizontalPosition.Center)
                        ' A row of -1 with a row count of -1 covers every row, so with a column
                        ' count of 1 the whole chosen column is selected.
                        .Book.ActiveSheet.AddSelection(-1, .Book.ActiveSheet.ActiveColumnIndex, -1, 1)
                        ' NewSelection runs after the selection is added so it receives the sheet
                        ' with the column already selected.
                        Me.NewSelection(.Book.ActiveSheet, Nothing, Nothing, True, False, False, False, False, False)
                    End With
                End If

                'Retornamos si la instruccion se ejecuto satisfactoriamente
                Return True
            End With 'Me.lvwProject
        Catch ex As Exception
            'Levantamos el mensaje de error
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            'Retornamos el error
            Return False
        Finally
            'Restauramos el control
            Me.lvwProject.ResumeLayout()
        End Try
    End Function    'ActivateListViewItem

    ''' <summary>
    ''' Carga los iconos de la lista de errores
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks> </remarks>
    Private Function LoadIconList() As Boolean
        'Definimos unja nueva lista de imagenes
        Dim ImageList As New System.Windows.Forms.ImageList

        'Cargamos los datos en los iconos
        ImageList.Images.Add(tlbErrorList.Tools("tsb" & EventLogEntryType.Error.ToString).SharedProps.Tag.ToString, My.Resources.eventlogErrorList)
        ' Image keys are the SharedProps.Tag values of the tools named "tsb" plus the
        ' EventLogEntryType name, for example "tsbWarning". Each such tool must exist and have a
        ' non-null Tag, or this line throws. There is no Try in this method, so the exception
        ' reaches the caller, and the method returns True only when all three images were added.
        ImageList.Images.Add(tlbErrorList.Tools("tsb" & EventLogEntryType.Warning.ToString).SharedProps.Tag.ToString, My.Resources.eventlogWarnList)
        ' The error list's items must use these same Tag strings as image keys to show the icons.
        ImageList.Images.Add(tlbErrorList.Tools("tsb" & EventLogEntryType.Information.ToString).SharedProps.Tag.ToString, My.Resources.eventlogInfoList)

        'Asignamos los iconos a la lista
        Me.lvwErrorList.SmallImageList = ImageList

        'Retornamos que ejecuto satisfactoriamente
        Return True
    End Function    'LoadIconList

#End Region

End Class 'frmMain
