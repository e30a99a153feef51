Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            Me.MainForm = Global.EVDAZA.EVDAZAMain
        End Sub
    End Class
End Namespace
