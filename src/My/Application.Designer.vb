Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.EDOKA_Toolset.frmMain1
        End Sub
    End Class
End Namespace
