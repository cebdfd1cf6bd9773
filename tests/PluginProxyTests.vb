''' <summary>
''' Drives PluginProxy through the default MainForm instance and checks each effect on the form's
''' own controls. The effects checked are status labels, the progress bar, closing, add-in discovery
''' and editor selection. Dispose disposes the form after each test, so the next access to the
''' default instance builds a new form.
''' </summary>
Public Class PluginProxyTests
    Implements IDisposable

    Private ReadOnly Form As dotView.IDE.MainForm = dotView.IDE.My.MyProject.Forms.MainForm
    ''' <summary>
    ''' Read from the same default instance as Form, so Host always acts on the form under test.
    ''' </summary>
    Private ReadOnly Host As dotView.IDE.PluginProxy = Form.Proxy

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub

    <Fact>
    Public Sub StatusBarShowsStateLineColumnAndSelection()
        Host.SetStatusText("Saving")
        Host.SetLineNumber(3)
        Host.SetColNumber(7)
        Host.SetSelLen(2)
        Assert.Equal({"Saving", "li. 3", "col. 7", "car. 2"}, {Form.lblStState.Text, Form.lblStLine.Text, Form.lblStCol.Text, Form.lblStSel.Text})
    End Sub

    <Fact>
    Public Sub ProgressBarShowsLoadingUpToHundredAndHides()
        Form.Show()
        Host.ShowLoading()
        Assert.True(Form.stProgress.Visible)
        Assert.Equal(0, Form.stProgress.Value)
        Host.SetProgress(40)
        Assert.Equal(40, Form.stProgress.Value)
        Assert.Throws(Of ArgumentOutOfRangeException)(Sub() Host.SetProgress(101))
        Host.HideLoading()
        Assert.False(Form.stProgress.Visible)
        Assert.Equal("Done", Form.lblStState.Text)
    End Sub

    <Fact>
    Public Sub ClosingHandlerCancelsExitButNotForceExit()
        ' Cancels every close, so only ForceExit can get past it.
        AddHandler Form.FormClosing, Sub(sender, e) e.Cancel = True
        Form.Show()
        Host.Exit()
        Assert.True(Form.Visible)
        Host.ForceExit()
        Assert.True(Form.IsDisposed)
    End Sub

    <Fact>
    Public Sub AddInInPluginPathIsHandedTheHostThenHearsLoadAndUnload()
        IO.Directory.CreateDirectory(Host.PluginPath)
        ' Copying the test assembly itself into PluginPath lets the load scan find RecordingAddIn,
        ' and True overwrites a copy left by an earlier run.
        IO.File.Copy(GetType(RecordingAddIn).Assembly.Location, Host.PluginPath & "AddIn.dll", True)
        RecordingAddIn.Heard = ""
        ' Show runs Load, which initializes the add-in before raising ApplicationLoad, giving
        ' "handed load ".
        Form.Show()
        Assert.Same(Host, RecordingAddIn.Host)
        Assert.Equal("handed load ", RecordingAddIn.Heard)
        ' Closing the form fires FormClosed, which raises ApplicationUnload.
        Host.Exit()
        Assert.Equal("handed load unload ", RecordingAddIn.Heard)
    End Sub

    <Fact>
    Public Sub SelectingAnEditorTabRaisesSelectEditorWithThatEditor()
        Dim first As New EditorModule(), second As New EditorModule(), plain As New TabPage(), selected As EditorModule = Nothing
        Form.Show()
        Form.dockPanel.TabPages.AddRange({first, second, plain})
        AddHandler Host.SelectEditor, Sub(e) selected = e.Editor
        Form.dockPanel.SelectedTab = second
        Assert.Same(second, selected)
        selected = Nothing
        ' A plain TabPage fails the TryCast, so no SelectEditor is raised.
        Form.dockPanel.SelectedTab = plain
        Assert.Null(selected)
    End Sub
End Class

Public Class RecordingAddIn
    Implements IPlugin
    ''' <summary>
    ''' Shared, because the host creates its own instance by reflection and the test has no
    ''' reference to it.
    ''' </summary>
    Public Shared Host As IAppHost, Heard As String

    Public Sub Initialize(ByVal host As IAppHost) Implements IPlugin.Initialize
        RecordingAddIn.Host = host
        Heard &= "handed "
        AddHandler host.ApplicationLoad, Sub(e) Heard &= "load "
        AddHandler host.ApplicationUnload, Sub(e) Heard &= "unload "
    End Sub
End Class
