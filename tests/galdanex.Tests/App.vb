Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' galdanex run inside the test process as a user starts it: VST.Main (culture, options, logs,
''' instance check), then the main window with its message loop on an STA thread, ready once the
''' window manager has activated it (which ends its loading).
''' </summary>
Public NotInheritable Class App
    Private Shared ReadOnly shown As New ManualResetEvent(False)
    Private Shared window As frmMain

    Private Shared ReadOnly gate As New Object

    ''' <summary>Starts the program once, on the first use.</summary>
    Private Shared Sub Start()
        SyncLock gate
            If window IsNot Nothing Then Return
            Dim created As frmMain = Nothing
            Dim ui As New Thread(Sub()
                                     VST.Main()
                                     created = galdanex.My.MyProject.Forms.frmMain
                                     AddHandler created.Activated, Sub() shown.Set()
                                     Application.Run(created)
                                 End Sub)
            ui.SetApartmentState(ApartmentState.STA)
            ui.IsBackground = True
            ui.Start()
            If Not shown.WaitOne(120000) Then Throw New TimeoutException("The main window did not open.")
            window = created
            ' At the end the test process unloads this domain, which aborts the window's thread wherever it is:
            ' aborted in a message, Mono ends the program with its save questions, that nobody answers. The
            ' thread is ended first, as the program's last window closes, without those questions.
            AddHandler AppDomain.CurrentDomain.DomainUnload, Sub()
                                                                 created.BeginInvoke(New MethodInvoker(AddressOf Application.ExitThread))
                                                                 ui.Join(30000)
                                                             End Sub
        End SyncLock
    End Sub

    Public Shared ReadOnly Property Main As frmMain
        Get
            Start()
            Return window
        End Get
    End Property

    ''' <summary>Runs the action on the window's thread and hands on what it throws.</summary>
    Public Shared Sub Run(action As Action)
        Dim failure As Exception = Nothing
        Main.Invoke(New MethodInvoker(Sub()
                                            Try
                                                action()
                                            Catch ex As Exception
                                                failure = ex
                                            End Try
                                        End Sub))
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
    End Sub

    Public Shared Function Run(Of T)(f As Func(Of T)) As T
        Dim result As T
        Run(Sub() result = f())
        Return result
    End Function

    ''' <summary>
    ''' Starts open on the window's thread, waits for the dialog of type TDialog that it shows,
    ''' runs work on it (on the window's thread: set its fields, click its buttons), and waits
    ''' for open to return. Returns the dialog's type name, or "" when none opened.
    ''' </summary>
    Public Shared Function Dialog(Of TDialog As Form)(open As Action, Optional work As Action(Of TDialog) = Nothing) As String
        Dim done As New ManualResetEvent(False)
        Dim failure As Exception = Nothing
        Main.BeginInvoke(New MethodInvoker(Sub()
                                                 Try
                                                     open()
                                                 Catch ex As Exception
                                                     failure = ex
                                                 Finally
                                                     done.Set()
                                                 End Try
                                             End Sub))
        Dim found As TDialog = Nothing
        For i As Integer = 1 To 300
            If done.WaitOne(100) AndAlso found Is Nothing Then Exit For
            found = Run(Function() Application.OpenForms.OfType(Of TDialog)().FirstOrDefault(Function(f) f.Visible))
            If found IsNot Nothing Then Exit For
        Next
        If found IsNot Nothing Then
            Run(Sub()
                    If work IsNot Nothing Then work(found)
                    If found.Visible Then found.Close()
                End Sub)
        End If
        If Not done.WaitOne(60000) Then Throw New TimeoutException("The command did not return.")
        If failure IsNot Nothing Then Throw New Exception(failure.Message, failure)
        Return If(found Is Nothing, "", found.GetType().Name)
    End Function

    ''' <summary>Clicks a tool of the main window's ribbon, as the user does.</summary>
    Public Shared Sub Click(key As String)
        window.tlbManager_ToolClick(window.tlbManager, New Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(window.tlbManager.Tools(key), Nothing))
    End Sub
End Class
