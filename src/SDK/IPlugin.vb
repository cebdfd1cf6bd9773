Namespace Global.dotView.SDK
    ''' <summary>
    ''' An add-in: a public class in a dll in the host's PluginPath, created at start and handed the host.
    ''' </summary>
    Public Interface IPlugin
        Sub Initialize(ByVal host As IAppHost)
    End Interface
End Namespace
