<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

Friend Module FormHelper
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
    ''' Starts the light module stand-in on COM&lt;port&gt; in the working directory, where the
    ''' program's serial port looks for it, and waits until it has linked the port.
    ''' </summary>
    Function StartModule(ByVal port As Integer, ByVal code As Byte) As Process
        Dim exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "LightModule.exe")
        Dim info As New ProcessStartInfo("mono", """" & exe & """ COM" & port & " " & code) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Environment.CurrentDirectory}
        Dim stub As Process = Process.Start(info)
        stub.StandardOutput.ReadLine()
        Return stub
    End Function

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
