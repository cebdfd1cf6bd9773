Namespace Global.dotView.SDK
    ''' <summary>
    ''' An editor that sits in the dock area, as a tab page of the host's dockPanel.
    ''' </summary>
    Public Class EditorModule
        Inherits TabPage
    End Class
End Namespace
