Namespace My
    Partial Friend Class MyApplication
        Protected Overrides Sub OnCreateMainForm()
            ' Starts on the default MainForm instance, the same one My.Forms returns.
            Me.MainForm = Global.dotView.IDE.MainForm
        End Sub
    End Class
End Namespace
