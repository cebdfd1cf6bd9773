Namespace Global.dotView.SDK
    ''' <summary>
    ''' Carries to SelectEditor handlers the editor that became the selected tab.
    ''' </summary>
    Public Class EditorEventArgs
        Inherits EventArgs

        Public ReadOnly Property Editor() As EditorModule

        Public Sub New(ByVal Editor As EditorModule)
            Me.Editor = Editor
        End Sub
    End Class
End Namespace
