Namespace Global.dotView.SDK
    ''' <summary>
    ''' What the IDE offers an add-in; PluginProxy is the host's implementation.
    ''' </summary>
    Public Interface IAppHost
        ReadOnly Property Window() As IWin32Window
        ReadOnly Property Form() As Form
        ''' <summary>
        ''' The host raises this only after every add-in found at start has been initialized, so
        ''' handlers added in Initialize hear it.
        ''' </summary>
        Event ApplicationLoad(ByVal e As EventArgs)
        Event ApplicationUnload(ByVal e As EventArgs)
        ReadOnly Property dockPanel() As dotView.Components.Docking.DockPanel
        ''' <summary>
        ''' Raised only when the newly selected dockPanel tab is an EditorModule; selecting any
        ''' other tab raises nothing.
        ''' </summary>
        Event SelectEditor(ByVal e As EditorEventArgs)
        ReadOnly Property AppVersion() As Version
        Property AppTitle() As String
        ReadOnly Property MainPath() As String
        ReadOnly Property RuntimePath() As String
        ReadOnly Property PluginPath() As String
        ReadOnly Property ConfigPath() As String
        ''' <summary>
        ''' In the host, a FormClosing handler can cancel Exit, while ForceExit closes and disposes
        ''' the form anyway.
        ''' </summary>
        Sub [Exit]()
        Sub ForceExit()
        ReadOnly Property MenuEntry() As MenuStrip
        ReadOnly Property ToolbarEntry() As ToolStripContainer
        Sub ShowLoading()
        Sub HideLoading()
        ''' <summary>
        ''' The host's tests expect 101 to throw rather than be clamped.
        ''' </summary>
        Sub SetProgress(ByVal percent As Integer)
        Sub SetStatusText(ByVal text As String)
        Sub SetLineNumber(ByVal line As Integer)
        Sub SetColNumber(ByVal col As Integer)
        Sub SetSelLen(ByVal len As Integer)
    End Interface
End Namespace
