''' <summary>
''' Loads add-ins and relays the window's life cycle to them through the shared Proxy. On load,
''' every dll in PluginPath is loaded, and each exported non-abstract IPlugin type is created
''' through its parameterless constructor and handed Proxy. Only then is ApplicationLoad raised, so
''' handlers added in Initialize hear it. Closing raises ApplicationUnload, and selecting an
''' EditorModule tab raises SelectEditor.
''' </summary>
Public Class MainForm
    Friend ReadOnly Proxy As New PluginProxy()

    Private Sub MainForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles MyBase.Load
        If IO.Directory.Exists(Proxy.PluginPath) Then
            For Each file In IO.Directory.GetFiles(Proxy.PluginPath, "*.dll")
                For Each type In Reflection.Assembly.LoadFrom(file).GetExportedTypes()
                    If GetType(SDK.IPlugin).IsAssignableFrom(type) AndAlso Not type.IsAbstract Then
                        CType(Activator.CreateInstance(type), SDK.IPlugin).Initialize(Proxy)
                    End If
                Next
            Next
        End If
        Proxy.RaiseApplicationLoad()
    End Sub

    Private Sub MainForm_FormClosed(ByVal sender As Object, ByVal e As FormClosedEventArgs) Handles Me.FormClosed
        Proxy.RaiseApplicationUnload()
    End Sub

    Private Sub dockPanel_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles dockPanel.SelectedIndexChanged
        Dim editor = TryCast(dockPanel.SelectedTab, SDK.EditorModule)
        If editor IsNot Nothing Then Proxy.RaiseSelectEditor(editor)
    End Sub
End Class
