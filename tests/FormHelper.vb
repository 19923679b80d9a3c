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
End Module
