Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.LMControl.frmMain
        End Sub
    End Class
End Namespace
