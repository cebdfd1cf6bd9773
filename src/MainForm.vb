Public Class MainForm
End Class
