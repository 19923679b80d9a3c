<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module FormHelper
    Public Const MODULE_PORT As Integer = 7

    ''' <summary>
    ''' Drops this thread's earlier default instance of frmMain and shows a new one, the window
    ''' that the program's start opens.
    ''' </summary>
    Function ShowForm() As frmMain
        Global.LMControl.My.MyProject.Forms.frmMain = Nothing
        Dim form As frmMain = Global.LMControl.My.MyProject.Forms.frmMain
        form.Show()
        Application.DoEvents()
        Return form
    End Function

    ''' <summary>
    ''' Runs the steps while a light module stand-in of the given code answers on COM7, linked in
    ''' the working directory, where the program's serial port looks for it.
    ''' </summary>
    Sub WithModule(ByVal code As Byte, ByVal steps As Action)
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LightModule.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ COM" & MODULE_PORT & " " & code) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Environment.CurrentDirectory}
        Dim stub As Process = Process.Start(info)
        Try
            ' Its first line says that the port is linked.
            stub.StandardOutput.ReadLine()
            steps()
        Finally
            stub.Kill()
        End Try
    End Sub

    ''' <summary>
    ''' Types the port and clicks Load from Module, then pumps messages until tmrReceive has ticked.
    ''' </summary>
    Sub LoadFromModule(ByVal form As frmMain, ByVal port As Integer)
        form.txtComPort.Text = CStr(port)
        form.cmdLoad.PerformClick()
        PumpWhile(Function() form.tmrReceive.Enabled)
    End Sub

    Sub PumpWhile(ByVal busy As Func(Of Boolean))
        Dim deadline As Date = Now.AddSeconds(5)
        Do While busy() AndAlso Now < deadline
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop
    End Sub
End Module
