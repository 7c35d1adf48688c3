Imports System.Runtime.ExceptionServices
Imports System.Threading

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Drives the program's forms on one thread with a WinForms message loop, as the program runs:
''' My.Forms keeps its default instances per thread, and MMComm hands DataReceived to its own
''' thread.
''' </summary>
Module Driver
    Private Context As SynchronizationContext
    Public LogFile As String
    Public Port As String
    ' Cage 1: 0.5 l/min at 25.0 C and 1010 mbar, O2 20.500 % against 20.950 %, CO2 0.450 % against 0.040 %.
    Public Const Record As String = "12:34:56,1,00500,20500,20950,00450,00040,1010,250" & vbCrLf
    ' The same cage without uptake: O2 and CO2 equal their references.
    Public Const NoUptake As String = "12:34:56,1,00500,20950,20950,00040,00040,1010,250" & vbCrLf

    Public Sub OnUi(body As Action)
        If Context Is Nothing Then
            Dim ready As New ManualResetEvent(False)
            Dim messageLoop As New Thread(Sub()
                                              SynchronizationContext.SetSynchronizationContext(New WindowsFormsSynchronizationContext())
                                              Context = SynchronizationContext.Current
                                              ready.Set()
                                              Application.Run()
                                          End Sub)
            messageLoop.IsBackground = True
            messageLoop.Start()
            ready.WaitOne()
        End If
        Dim failure As ExceptionDispatchInfo = Nothing
        Context.Send(Sub(state)
                         Try
                             body()
                         Catch ex As Exception
                             failure = ExceptionDispatchInfo.Capture(ex)
                         End Try
                     End Sub, Nothing)
        If failure IsNot Nothing Then failure.Throw()
    End Sub

    Public Sub WaitFor(condition As Func(Of Boolean))
        Dim limit As Date = Date.Now.AddSeconds(10)
        While Not condition()
            If Date.Now > limit Then Throw New TimeoutException()
            Application.DoEvents()
            Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' Answers the modal dialogs that come next, one text each ("" types none), with their
    ''' AcceptButton. The dialogs answered are added to the list returned.
    ''' </summary>
    Public Function Answer(ParamArray texts() As String) As List(Of Form)
        Dim answered As New List(Of Form)
        Dim timer As New System.Windows.Forms.Timer With {.Interval = 100}
        AddHandler timer.Tick,
            Sub()
                Dim dialog As Form = Application.OpenForms.Cast(Of Form).LastOrDefault(Function(f) f.Visible AndAlso f.AcceptButton IsNot Nothing)
                If dialog Is Nothing Then Return
                timer.Stop()
                answered.Add(dialog)
                If texts(0) <> "" Then Entry(dialog).Text = texts(0)
                If texts.Length > 1 Then answered.AddRange(Answer(texts.Skip(1).ToArray()))
                dialog.AcceptButton.PerformClick()
            End Sub
        timer.Start()
        Return answered
    End Function

    ''' <summary>
    ''' The box a dialog takes its text in: a text box, or a combo box that can be typed in.
    ''' </summary>
    Private Function Entry(parent As Control) As Control
        For Each child As Control In parent.Controls
            If TypeOf child Is TextBox OrElse (TypeOf child Is ComboBox AndAlso CType(child, ComboBox).DropDownStyle = ComboBoxStyle.DropDown) Then Return child
            Entry = Entry(child)
            If Entry IsNot Nothing Then Return Entry
        Next
        Return Nothing
    End Function

    Public Function NewFile(extension As String) As String
        NewFile = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & extension)
        File.WriteAllText(NewFile, "")
    End Function

    ''' <summary>
    ''' The main window as the program makes it: the default instance, shown, with the log-file
    ''' dialog of its Load answered with a new LogFile.
    ''' </summary>
    Public Function Main() As MMComm
        Main = WindowsApp1.My.Forms.MMComm
        If Not Main.Visible Then
            LogFile = NewFile(".txt")
            Answer(LogFile)
            Main.Show()
        End If
    End Function

    ''' <summary>
    ''' START on a new FIFO that stands for the port, as stubs/analyser makes it.
    ''' </summary>
    Public Function Connect() As MMComm
        Connect = Main()
        If Connect.MSComm1.IsOpen Then Return Connect
        Port = Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString() & ".port")
        Process.Start("mkfifo", Port).WaitForExit()
        Connect.comboPort.Text = Port
        Connect.btnStart.PerformClick()
    End Function

    Public Sub Write(chunk As String)
        Using fifo As New FileStream(Port, FileMode.Open, FileAccess.ReadWrite)
            fifo.Write(Text.Encoding.ASCII.GetBytes(chunk), 0, chunk.Length)
        End Using
    End Sub

    ''' <summary>
    ''' Sends a chunk on the port and waits until MMComm has handled it.
    ''' </summary>
    Public Sub Send(chunk As String)
        Dim form As MMComm = Connect()
        form.led1.BackColor = Color.Blue
        Write(chunk)
        WaitFor(Function() form.led1.BackColor <> Color.Blue)
    End Sub
End Module
