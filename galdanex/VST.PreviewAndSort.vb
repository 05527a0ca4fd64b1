' Runs print preview, page setup and saving for the application's document windows and tool panes
' by testing the runtime type of the item passed in. Items that have no printer of their own are
' shown through the shared spreadsheet m_book: a SheetView is added to it, printed or set up, and
' then removed. SaveWindowPane instead clears every sheet from m_book when it finishes. The rest
' of the module holds numeric helpers: a matrix product, in-place Shell sorts of vectors and of
' jagged arrays whose inner arrays move together, ranking with averaged ties, tie-group counting,
' and matrix inversion built on Cholesky.
Imports Microsoft.VisualBasic.ControlChars

Imports ShellControl
Imports System
Imports System.Collections.Generic
Imports System.Security.Cryptography
Imports System.IO
Imports System.Reflection
Imports System.Text
Imports System.Diagnostics
Imports System.Xml
Imports Syncfusion
Imports Syncfusion.Windows

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType

Imports CenterSpace.NMath
Imports CenterSpace.NMath.Core 
Imports CenterSpace.NMath.Analysis
Imports CenterSpace.NMath.Matrix

Imports NMathFunctions = CenterSpace.NMath.Core.NMathFunctions

Partial Public Module VST

    ''' <summary>
    ''' Set by PrintPreview to the name of the cloned sheet it previews.
    ''' </summary>
    Private m_SheetName As String

    ''' <summary>
    ''' Picks a preview path from the type of _item; each branch turns preview on only for the
    ''' object it prints.
    ''' </summary>
    Public Function PrintPreview (_item as Object) as boolean
        If TypeOf _item Is SheetView Then
            ' Works on a clone, so the preview PrintInfo below replaces the clone's settings
            ' rather than those of the sheet the caller passed.
            Dim shLocal As SheetView = CType (_item,SheetView).clone 
            Dim objPI As New PrintInfo
            m_SheetName = shLocal.SheetName
            objPI.Preview = True 
            shLocal.PrintInfo = objPI

            ' The sheet has to belong to m_book for m_book.PrintSheet to print it, and it is
            ' removed afterwards so that m_book does not collect temporary sheets.
            m_book.Sheets.Add ( shLocal )
            m_book.PrintSheet ( shLocal )
            m_book.Sheets.Remove ( shLocal )

        ElseIf TypeOf _item Is frmBook then
            Dim spr as FpSpread = CType (_item,frmBook).Book
            ' Saves the book's own Preview flag and restores it after printing, so that later
            ' ordinary prints of this sheet don't open a preview.
            Dim gc As Boolean = spr.ActiveSheet.PrintInfo.Preview
            spr.ActiveSheet.PrintInfo.Preview=True 
            spr.PrintSheet (spr.ActiveSheet)
            spr.ActiveSheet.PrintInfo.Preview = gc
            spr = Nothing 

        ElseIf TypeOf _item Is frmReport Then
            Dim frm as frmReport = _item
            frm.PrintPreviewDlg.Document = frm.PrintDoc
            frm.PrintPreviewDlg.ShowDialog
            frm=Nothing

        ElseIf TypeOf _item Is ItemMatrix then
            Dim sh As New SheetView
            ' A new sheet bound to the item's table serves only as a printing host for the matrix
            ' data.
            sh.DataSource = CType(_item,ItemMatrix).DataMatrix.Table
            sh.PrintInfo.Preview = True 
            m_book.Sheets.Add (sh)
            m_book.PrintSheet (sh)
            m_book.Sheets.Remove (sh)

        ElseIf TypeOf _item Is ItemVector then
            Dim sh As New SheetView
            sh.DataSource = CType(_item,ItemVector).DataVector.Table
            sh.PrintInfo.Preview = True 
            m_book.Sheets.Add (sh)
            m_book.PrintSheet (sh)
            m_book.Sheets.Remove (sh)

        ElseIf TypeOf _item Is frmGrid then
            ' Sizes and places the grid's preview dialog over the main window and titles it with
            ' the window text minus any "*" characters.
            Dim pd = CType( _item , frmGrid ).Grid.PrintParameters.PrintPreviewDialog
            pd.Width = frmMain.Width
            pd.Height = frmMain.Height
            pd.Left = frmMain.Left
            pd.Top = frmMain.Top
            pd.Text = mainres.GetString("project.printpreview") & " - " & CType( _item , frmGrid ).Text.Replace("*","")
            pd = Nothing 
            CType( _item , frmGrid ).Grid.PrintGrid ( CType( _item , frmGrid ).Text.Replace("*",""), C1.Win.C1FlexGrid.PrintGridFlags.ShowPreviewDialog)

        ElseIf TypeOf _item Is frmScript then
            CType( _item , frmScript ).Script.PrintPreview

        ElseIf TypeOf _item Is Infragistics.Win.UltraWinDock.MdiChildForm Then     ' системные и дополнительные окна
            ' Docked system panes are told apart only by their pane key.
            Dim key as String = CType( _item , Infragistics.Win.UltraWinDock.MdiChildForm ).Pane.Key
            Dim sh As New SheetView()
            Select Case key
                Case "BrowserWindow"
                    frmMain.brwWebBrowser.ShowPrintPreviewDialog

                Case "CommandWindow" , _
                     "CommandHistory" , _
                     "ErrorList" 

                      Select case key 
                            Case "CommandWindow" 
                                  ' The fresh SheetView is replaced by the one the helper builds;
                                  ' only the command window's sheet has its print border turned
                                  ' off.
                                  sh = CommandToSheetView
                                  sh.PrintInfo.ShowBorder = False 

                            Case "CommandHistory" 
                                  sh = HistoryToSheetView 

                            Case "ErrorList" 
                                  sh = ErrorToSheetView 
                      End Select 

                        sh.PrintInfo.Preview = True 
                        m_book.Sheets.Add (sh)
                        m_book.PrintSheet (sh)
                        m_book.Sheets.Remove (sh)

                ' Property and Project panes have no preview, so nothing happens for them.
                Case "Property" , _
                     "Project" 

                Case Else
                    ' Any other pane is previewed only when its active control is a VSTGrid;
                    ' otherwise the call does nothing.
                    If TypeOf CType( _item , Infragistics.Win.UltraWinDock.MdiChildForm ).ActiveControl Is VSTGrid then
                        Dim Grid As VSTGrid = CType( _item , Infragistics.Win.UltraWinDock.MdiChildForm ).ActiveControl 
                        sh.DataSource = Grid.Math.Table
                        sh.PrintInfo.Preview = True 
                        m_book.Sheets.Add (sh)
                        m_book.PrintSheet (sh)
                        m_book.Sheets.Remove (sh)
                    End If 
            End Select 
        End If 
    ' Returns True on every path, including for types that match no branch, so callers cannot use
    ' the result to tell whether anything was shown.
    return True
    End Function 

    ''' <summary>
    ''' Mirrors PrintPreview's type dispatch but opens a page setup dialog instead of printing.
    ''' </summary>
    Public Function PageSetup (_item as Object) as boolean
        If TypeOf _item Is SheetView Then
            ' Page setup is shown for a clone hosted in m_book, and the clone is removed right
            ' after the dialog closes.
            Dim shLocal As SheetView = CType (_item,SheetView).clone 
            m_book.Sheets.Add ( shLocal )
            m_book.ShowPageSetup (shLocal , True, True)
            m_book.Sheets.Remove ( shLocal )

        ElseIf TypeOf _item Is frmBook then
            Dim spr as FpSpread = CType (_item,frmBook).Book
            spr.ShowPageSetup ( spr.ActiveSheet, True, True)
            spr = Nothing 

        ElseIf TypeOf _item Is frmChart Then
            CType ( _item, frmChart).Chart.PageSetup

        ElseIf TypeOf _item Is frmReport Then
            Dim frm as frmReport = _item
            frm.PageSetupDlg.Document = frm.PrintDoc
            frm.PageSetupDlg.ShowDialog
            frm=Nothing

        ElseIf TypeOf _item Is ItemMatrix then
            Dim sh As New SheetView
            sh.DataSource = CType(_item,ItemMatrix).DataMatrix.Table
            m_book.Sheets.Add (sh)
            m_book.ShowPageSetup (sh , True, True)
            m_book.Sheets.Remove (sh)

        ElseIf TypeOf _item Is ItemVector then
            Dim sh As New SheetView
            sh.DataSource = CType(_item,ItemVector).DataVector.Table
            m_book.Sheets.Add (sh)
            m_book.ShowPageSetup (sh , True, True)
            m_book.Sheets.Remove (sh)

        ElseIf TypeOf _item Is frmGrid then
                Dim frm as frmGrid = _item
                ' Attaching the grid's own PrintDocument means the settings chosen in the form's
                ' dialog go to that document.
                frm.PageSetupDlg.Document = CType( _item , frmGrid ).Grid.PrintParameters.PrintDocument
                frm.PageSetupDlg.ShowDialog
                frm=Nothing

        ElseIf TypeOf _item Is frmScript then
                Dim frm as frmScript = _item
                ' Same pattern as the grid: the script's PrintDocument is handed to the form's
                ' page setup dialog.
                frm.PageSetupDlg.Document = CType( _item , frmScript ).Script.PrintDocument
                frm.PageSetupDlg.ShowDialog
                frm=Nothing

        ElseIf TypeOf _item Is Infragistics.Win.UltraWinDock.MdiChildForm Then     ' системные и дополнительные окна
            Dim key as String = CType( _item , Infragistics.Win.UltraWinDock.MdiChildForm ).Pane.Key
            Dim sh As New SheetView()
            Select Case key
                Case "BrowserWindow"
                    frmMain.brwWebBrowser.ShowPageSetupDialog

                Case "CommandWindow" , _
                     "CommandHistory" , _
                     "ErrorList"

                      Select case key 
                            Case "CommandWindow" 
                                  sh = CommandToSheetView
                                  sh.PrintInfo.ShowBorder = False 

                            Case "CommandHistory" 
                                  sh = HistoryToSheetView 

                            Case "ErrorList" 
                                  sh = ErrorToSheetView 
                      End Select 
                        m_book.Sheets.Add (sh)
                        m_book.ShowPageSetup (sh , True, True)
                        m_book.Sheets.Remove (sh)

                ' Property and Project panes have no page setup.
                Case "Property" , _
                     "Project" 

                Case Else
                    If TypeOf CType( _item , Infragistics.Win.UltraWinDock.MdiChildForm ).ActiveControl Is VSTGrid then
                        Dim Grid As VSTGrid = CType( _item , Infragistics.Win.UltraWinDock.MdiChildForm ).ActiveControl 
                        sh.DataSource = Grid.Math.Table
                        m_book.Sheets.Add (sh)
                        m_book.ShowPageSetup (sh , True, True)
                        m_book.Sheets.Remove (sh)
                    End If 
            End Select 
        End If 
        Return True
    End Function 

''' <summary>
''' Asks for a file name, builds a SheetView for the pane named by _key (or from _Grid for other
''' keys), and writes it in the format given by the chosen file's extension. Returns False on cancel
''' or on any error.
''' </summary>
Public Function SaveWindowPane(_key As String, Optional _FilterIndex As Integer = 1, Optional _Grid As VSTGrid = nothing) As Boolean

        Try
            Dim sdlg = dlgSaveFile
            sdlg.FileName = Path.GetFileNameWithoutExtension(_key)
            ' The filter list has six entries, so _FilterIndex 1 to 6 preselects text, xlsx, xls,
            ' htm, pdf or xml, in that order.
            sdlg.Filter = mainres.GetString("filter.txt") & "|" & mainres.GetString("filter.xlsx") & "|" & _
                          mainres.GetString("filter.xls") & "|" & mainres.GetString("filter.htm") & "|" & _
                          mainres.GetString("filter.pdf") & "|" & mainres.GetString("filter.xml")
            sdlg.FilterIndex = _FilterIndex
            ' Even this early return goes through the Finally block, which clears m_book.Sheets.
            If sdlg.ShowDialog <> DialogResult.OK Then
                Return false
            End If
            Dim sh As New SheetView
            Select Case _key 
                Case "CommandWindow" 
                    sh = CommandToSheetView
                    sh.PrintInfo.ShowBorder = False 

                Case "CommandHistory" 
                    sh = HistoryToSheetView 

                Case "ErrorList" 
                    sh = ErrorToSheetView 

                ' For Property and Project keys, and for other keys with no _Grid, the sheet stays
                ' new and empty.
                Case "Property" , _
                     "Project" 
                Case Else 
                    If _Grid IsNot Nothing Then
                        sh.DataSource = _Grid.Math.Table
                    End If 
            End Select 
            ' Adding the sheet is needed because the Excel, PDF and XML branches act through
            ' m_book rather than through the sheet alone.
            m_book.Sheets.Add (sh)

            ' The format follows the extension actually typed or chosen, not the filter index; an
            ' extension matching no case writes nothing and still returns True.
            Select Case Path.GetExtension(sdlg.FileName).ToLower
                Case ".txt"
                    ' The option's variable delimiter may hold the two characters "\t", which are
                    ' turned into a real tab before export.
                    If sh.SaveTextFile (sdlg.FileName,OptionData.TextExportFileFlags, _
                            OptionData.TextExportIncludeHeaders, _
                            OptionData.TextExportCaseDelimiter, _
                            OptionData.TextExportVariableDelimiter.Replace("\t", vbTab), "") = False Then 
                        Throw New Exception(mainres.GetString("error.file.saving") & sdlg.FileName)
                    End If 
                Case ".xls"
                    ' SaveExcel writes the whole of m_book, so every sheet it holds at this moment
                    ' goes into the file.
                    If m_book.SaveExcel(sdlg.FileName, FarPoint.Excel.ExcelSaveFlags.NoFlagsSet) = False
                        Throw New Exception(mainres.GetString("error.file.saving") & sdlg.FileName)
                    End If 
                Case ".xlsx"
                    If m_book.SaveExcel(sdlg.FileName, FarPoint.Excel.ExcelSaveFlags.UseOOXMLFormat) = False
                        Throw New Exception(mainres.GetString("error.file.saving") & sdlg.FileName)
                    End If 
                Case ".html",".htm"
                                sh.SaveHtml (sdlg.FileName)
                Case ".pdf"
                    My.Application.DoEvents
                    Dim pi As new printInfo
                    ' PDF output uses a print run with PrintToPdf set, so the file is produced
                    ' through m_book.PrintSheet instead of a save call.
                    pi.PrintToPdf = True
                    pi.PdfFileName = sdlg.FileName
                    sh.PrintInfo = pi
                    m_book.PrintSheet (sh)
                Case ".xml"
                    ' XML is taken from m_book's active sheet, not directly from sh.
                    If m_book.ActiveSheet.SaveXml(sdlg.FileName) = False Then
                        Throw New Exception(mainres.GetString("error.file.saving") & sdlg.FileName)
                    End If 

            End Select
            sdlg = Nothing

            Return True

        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "", True, CommonSound.newerror, True)
            Return False
        Finally
            ' Runs on success, failure and cancel, removing every sheet from m_book, including any
            ' not added by this call.
            m_book.Sheets.Clear
        End Try

    End Function
    
    ''' <summary>
    ''' Sends the save to the window's own SaveDocument for document forms; for docked panes it uses
    ''' the browser's dialog or SaveWindowPane.
    ''' </summary>
    Public Function SaveAs (_item as Object, Optional _saveas as Boolean=False) as Boolean
        If TypeOf _item Is frmBook then
            CType ( _item, frmBook ).SaveDocument(_saveas,1)
        ElseIf TypeOf _item Is frmChart Then
            CType ( _item, frmChart).SaveDocument (_saveas,1)
        ElseIf TypeOf _item Is frmReport Then
            CType ( _item, frmReport ).SaveDocument(_saveas,1)
        ElseIf TypeOf _item Is frmGrid Then
            CType ( _item, frmGrid ).SaveDocument(_saveas,1)
        ElseIf TypeOf _item Is frmScript Then
            CType ( _item, frmScript ).SaveDocument(_saveas,1)

        ElseIf TypeOf _item Is Infragistics.Win.UltraWinDock.MdiChildForm Then  
                Dim key As String = CType( _item , Infragistics.Win.UltraWinDock.MdiChildForm ).Pane.Key
                ' системные и дополнительные окна 
            Select Case key
                Case "BrowserWindow"
                    frmMain.brwWebBrowser.ShowSaveAsDialog

                Case "CommandWindow" , _
                     "CommandHistory" , _
                     "ErrorList"

                    ' Called with the default filter index and no grid; its result is ignored, and
                    ' SaveAs returns True anyway.
                    SaveWindowPane(key)

                Case "Property" , _
                     "Project" 

                Case Else

            End Select 
        End If 
        Return True
    End Function

    ''' <summary>
    ''' Plain triple-loop product: for ma of size r×n and mb of size n×c, the result is r×c and each
    ''' entry is a sum of n products, e.g. a 2×3 times a 3×4 gives a 2×4 result with 3 terms per
    ''' entry.
    ''' </summary>
    Public Function Multiply(ma As DoubleMatrix, mb As DoubleMatrix) As DoubleMatrix

        ' Create the result matrix
        Dim R As New DoubleMatrix(ma.Rows, mb.Cols)

        ' The size check comes after R is allocated, so mismatched inputs still build R and then
        ' throw MismatchedSizeException.
        If ma.Cols <> mb.Rows Then
            Throw New MismatchedSizeException("Multiplying matrices", _
                ma.Rows, ma.Cols, mb.Rows, mb.Cols)
        End If

       dim i,j,k As Integer
        For i = 0 To ma.Rows - 1
            For j = 0 To mb.Cols - 1
                For k = 0 To ma.Cols - 1
                    R(i, j) += ma(i, k)*mb(k, j)
                Next
            Next
        Next

        Return R

    End Function
    
    ''' <summary>
    ''' Shell-sorts in place, in ascending order, the positions of the jagged array by the inner
    ''' array Matrix(keySort). Each swap is applied to every inner array, so the values at one
    ''' position stay together. Because arrays are reference types, the caller's arrays are changed
    ''' even though they are passed ByVal.
    ''' </summary>
    Public Function SortMatrix (ByVal Matrix()() As Double, Optional keySort As Integer = 0) As Boolean

        Dim B As New Double,i,j,mk,b1,mt,i1,i2,i3,mj,m As Integer
        Dim mn As Integer = UBound(Matrix)
        Dim nn As Integer = UBound(Matrix(0))
        ' Only the key index is range-checked; every inner array is assumed to be as long as
        ' Matrix(0), whose upper bound is nn.
        If keySort < 0 Or keySort > mn Then keySort = 0

        Try
            ' mk doubles until it passes nn, and halving it gives the gaps; for nn = 5 mk ends at
            ' 8 and the gaps are 4, 2, 1.
            mk = 1
            Do 
                mk += mk
            Loop Until mk > nn
            mj = mk
            Do
                ' CInt rounds halves to even, so 1/2.0 becomes 0 and the loop ends after the gap-1
                ' pass.
                mj = CInt(mj / 2.0)
                If mj = 0 Then Exit Do
                mt = nn - mj 
                For i1 = 0 To mt
                    i2 = i1 + mj
                    Do
                        i2 = i2 - mj
                        If i2 < 0 Then Exit Do
                        i3 = i2 + mj
                        ' The backward walk stops only when the later key is strictly greater, so
                        ' equal keys are still swapped.
                        If Matrix(keySort)(i3) > Matrix(keySort)(i2) Then Exit Do
                        For i = 0 To mn
                            b = Matrix(i)(i2)
                            Matrix(i)(i2) = Matrix(i)(i3)
                            Matrix(i)(i3) = b
                        Next
                    Loop
                Next
            Loop
            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "",false,CommonSound.newerror, True)
            return false
        End Try
    End Function

    ''' <summary>
    ''' Same gap sequence and gapped insertion as SortMatrix, on one array; an empty array (upper
    ''' bound -1) never enters the passes and returns True.
    ''' </summary>
    Public Function SortVector (ByVal Vector() As Double) As Boolean

        Dim B As Double,i,j,mk,b1,mt,i1,i2,i3,mj,m As Integer
        Dim mn As Integer = UBound(Vector)
        Try
            mk = 1
            Do 
                mk += mk
            Loop Until mk > mn
            mj = mk
            Do 
                mj = CInt(mj/2.0) 
                If mj = 0 Then Exit Do 
                mt = mn - mj 
                For i1 = 0 To mt
                    i2 = i1 + mj 
                    Do 
                        i2 = i2 - mj 
                        If i2 < 0 Then Exit Do 
                        i3 = i2 + mj 
                        If Vector(i3) > Vector(i2) Then Exit Do
                        b = Vector(i2)
                        Vector(i2) = Vector(i3)
                        Vector(i3) = b
                    Loop 
                Next
            Loop
            Return True
        Catch
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Функция ранжирования ящика матрицы по возрастанию
    ''' </summary>
    ''' <param name="Matrix">Двумерный массив</param>
    ''' <param name="keySort">Ключ сортировки (ящик)</param>
    Public Function SortMatrixRank (ByVal Matrix()() As Double, Optional keySort As Integer = 0, _
                    Optional keyRank As Integer=-1) As Boolean

        ' A marks that the current position starts a run of equal keys.
        Dim A As boolean 
        Dim nx,i,j,k As Integer 
        Dim s As Double 
        ' Expects Matrix(keySort) to be sorted ascending already, since ties are found only
        ' between neighbours. It writes 1-based ranks into Matrix(keyRank), and tied runs all get
        ' the mean of their positions.
        Dim mn As Integer = UBound(Matrix)
        Dim nn As Integer = UBound(Matrix(0))

        If keySort < 0 Or keySort > mn Then
            keySort = 0
        End If 
        
        ' The default keyRank of -1, or any out-of-range value, becomes inner array 1.
        If keyRank < 0 Or keyRank > mn  Then
            keyRank = 1
        End If 
        
        ' At least two inner arrays are needed, one for the key and one for the ranks.
        If mn < 1 Then
            Return false
        End If 

        Try
            i = 0
            Do 
                A = False
                nx = i
                ' Example: keys 1,2,2,2,5 give s = 2 at i = 1, then 2.5 and 3 as the two further
                ' ties are absorbed, so positions 1 to 3 get 3 (the mean of 2, 3, 4) and position
                ' 4 gets 5.
                s = i+1
                If i < nn
                    ' The i < nn guard and the exit at i = nn keep i+1 inside the array.
                    Do While Matrix(keySort)(i) = Matrix(keySort)(i+1)
                        s = s + 0.5
                        i = i+1
                        A = True
                        If i = nn Then Exit Do
                    Loop
                End If 
                If A Then
                    For j = nx To i
                        Matrix(keyRank)(j) = s
                    Next
                Else 
                    Matrix(keyRank)(i) = s
                End if 
                i = i + 1
            Loop Until i > nn
            Return True
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "",false,CommonSound.newerror, True)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Sorts the columns by the key as SortMatrix does, while recording the permutation, and then
    ''' assigns averaged ranks as SortMatrixRank does.
    ''' </summary>
    Public Function SortMatrixRankOnePass (ByVal Matrix()() As Double, Optional keySort As Integer = 0, _
                    Optional keyRank As Integer=-1) As Boolean


        Dim A As boolean 
        Dim t As Double 
        Dim nx,i,i1,i2,j,b,k,indTemp As Integer 
        Dim s As Double 
        Dim mn As Integer = UBound(Matrix)
        Dim nn As Integer = UBound(Matrix(0))

        If keySort < 0 Or keySort > mn Then keySort = 0
        If keySort < 0 Or keySort > mn Then keySort = 0
        If keyRank < 0 Or keyRank > mn Then keyRank = 1

        If mn < 1 Then Return false

        ' IND(p) is the original position of the element now at position p; it is swapped in step
        ' with the matrix columns.
        Dim IND(nn) As Integer
        
        Try
            For i=0 To nn 
                IND(i) = i 
            Next

            i1 = 1
            Do
                i1 = i1 + i1 
            Loop Until i1 > nn 

            i2 = i1
            Do
                i2 = CInt(i2/2.0)
                If i2 = 0 Then Exit Do
                k = nn - i2 
                ' A VB For limit is evaluated once, so reusing k as the swap counter inside does
                ' not change how far j runs.
                For j=0 To k
                    i = j + i2 
                    Do 
                        i = i - i2
                        If i < 0 Then Exit Do
                        b = i + i2 
                        If Matrix(keySort)(b) > Matrix(keySort)(i) Then Exit Do
                            indTemp = IND(i)
                            IND(I) = IND(b)
                            IND(b) = indTemp
                            For k = 0 To mn
                                t = Matrix(k)(i)
                                Matrix(k)(i) = Matrix(k)(b)
                                Matrix(k)(b) = t
                            Next
                    Loop
                Next
            Loop

            ' Ranking pass over the now sorted key array, with the same tie averaging as
            ' SortMatrixRank.
            i = 0
            
            Do 
                A = False
                nx = i
                s = i + 1
                If i < nn
                    Do While Matrix(keySort)(i) = Matrix(keySort)(i+1)
                        s = s + 0.5
                        i = i + 1
                        A = True
                        If i = nn Then Exit Do
                    Loop
                End If 

                If A 
                    For j = nx To i
                        ' Each rank is written at the index IND(j), the element's position before
                        ' sorting, not at its sorted position j.
                        Matrix(keyRank)(IND(j)) = s
                    Next j
                Else
                    Matrix(keyRank)(IND(i)) = s
                End If 
                i = i + 1
            Loop Until i > nn
            Return True
        Catch
            return false
        End Try 
    End Function

    ''' <summary>
    ''' Функция сортировки вектора и подсчёта групп совпадающих значений
    ''' </summary>
    ''' <param name="Vector">Массив</param>
    Public Function SortVectorGetTies (ByVal Vector() As Double) As Integer()

        ' Sorts Vector ascending in place with the same Shell sort, then returns the size of each
        ' run of equal values. Any failure, including a vector with fewer than two elements
        ' (reading Vector(1) fails), returns Nothing.
        Dim mt,nties,i, j, mk, b1, i1, i2, i3, mj, m As Integer
        Dim Ties() As Integer
        Dim mn As Integer = UBound(Vector)
        Dim B As Double
        
        Try
            mk = 1
            Do
                mk = mk + mk
            Loop Until mk > mn
            mj = mk
            Do
                mj = CInt(mj / 2.0)
                If mj = 0 Then Exit Do
                mt = mn - mj
                For i1 = 0 To mt
                    i2 = i1 + mj
                    Do
                        i2 = i2 - mj
                        If i2 < 0 Then Exit Do
                        i3 = i2 + mj
                        If Vector(i3) > Vector(i2) Then Exit Do
                        b = Vector(i2)
                        Vector(i2) = Vector(i3)
                        Vector(i3) = b
                    Loop
                Next i1
            Loop
            i = 0
            nties = 0
            ' Has room for mn+1 counters, more than the number of tie groups can ever reach.
            ReDim Ties(mn)
            Do
                i = i + 1
                ' The first match counts 1, and the inner loop, which rechecks the same pair,
                ' counts the second element and each later one; for 1,2,2,2,5 this gives Ties =
                ' {3}.
                If Vector(i) = Vector(i - 1) Then
                    nties = nties + 1
                    Ties(nties - 1) = Ties(nties - 1) + 1
                    Do While Vector(i) = Vector(i - 1)
                        Ties(nties - 1) = Ties(nties - 1) + 1
                        i = i + 1
                        If i > mn Then Exit Do
                    Loop
                End If
            Loop Until i >= mn
            ' Cuts the array to the groups found; with no ties ReDim Preserve Ties(-1) gives an
            ' empty array, not Nothing.
            ReDim Preserve Ties(nties - 1)

            Return Ties

        Catch
            return nothing 
        End Try
    End Function

    'Обращение матрицы методом Холесского
    Public Function InverseMatrix(n As Integer, ByRef dW()() As Double, ByRef NRang As Integer, _
                    ByRef Det As Double, ByRef KMode As Integer, Optional epsi As Double = 1e-8) As Boolean

        ' Uses 1-based indices 1..n, so row and column 0 of dW are never touched here; dW is
        ' overwritten with the inverse.
        Dim i, j, ii As Integer
        Dim s As Double

        Try
            ' NRang, Det, KMode and epsi are passed through by reference to Cholesky; a False
            ' result or a nonzero KMode ends the call with False.
            If Cholesky(dW, n, NRang, Det, KMode, epsi) = False Then Return False
            If KMode <> 0 Then Return False
            ' j runs from n down to 1, building column j of the inverted factor in rows above the
            ' diagonal.
            For k = 1 To n
                j = n + 1 - k
                If dW(j)(j) <> 0.0 Then
                    ' The diagonal is replaced by its reciprocal; off-diagonal rows ii < j still
                    ' use their original diagonal, because their own inversion comes later.
                    dW(j)(j) = 1.0/dW(j)(j)
                    For i = k To n
                        ii = n+1-i
                        If ii <> j Then
                            s = 0.0 
                            ' The sum uses entries below the diagonal in column ii and entries of
                            ' column j already done for rows below ii, so ii must go downward.
                            For l = ii + 1 To j
                                s = s- dW(l)(ii)*dW(l)(j)
                            Next
                            If dW(ii)(ii) = 0.0 Then
                                dW(ii)(j) = 0.0
                            Else
                                dW(ii)(j) = s/dW(ii)(ii)
                            End If
                        End If
                    Next
                Else
                    ' A zero pivot zeroes row j from column 1 up to and including the diagonal.
                    For k1 = 1 To j
                        dW(j)(k1) = 0.0
                    Next
                End If
            Next
            ' Multiplies the inverted factor by its transpose over columns l ≥ k and mirrors each
            ' result, which makes dW symmetric.
            For i = 1 To n
                For k = i To n
                    s = 0.0
                    For l = k To n
                        s = s + dW(i)(l)*dW(k)(l)
                    Next
                    ' This is safe in place: row i's upper entries are overwritten in rising k
                    ' only after the sums that read them, and the mirrored write lands below the
                    ' diagonal, which the sums never read.
                    dW(i)(k) = s
                    dW(k)(i) = s
                Next
            Next
            Return true
        Catch ex As Exception
            WriteLogMessages(ex, TraceEventType.Error, "",false,CommonSound.newerror, True)
            Return false
        End Try

    End Function

End Module
