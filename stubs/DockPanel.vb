' Stand-in for the docking library dotView.Components.Docking, which can't be had here:
' a plain TabControl whose tabs are the documents, without docking or floating windows.
Namespace Global.dotView.Components.Docking
    Public Class DockPanel
        Inherits TabControl
    End Class
End Namespace
