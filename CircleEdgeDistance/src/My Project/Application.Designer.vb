Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.CircleEdgeDistance.frmMain
        End Sub
    End Class
End Namespace
