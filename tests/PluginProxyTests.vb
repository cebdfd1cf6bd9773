Public Class PluginProxyTests
    Implements IDisposable

    Private ReadOnly Form As dotView.IDE.MainForm = dotView.IDE.My.MyProject.Forms.MainForm
    Private ReadOnly Host As New dotView.IDE.PluginProxy()

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Dispose()
    End Sub

    <Fact>
    Public Sub StatusBarShowsStateLineColumnAndSelection()
        Host.SetStatusText("Saving")
        Host.SetLineNumber(3)
        Host.SetColNumber(7)
        Host.SetSelLen(2)
        Assert.Equal({"Saving", "li. 3", "col. 7", "car. 2"}, {Form.libStState.Text, Form.libStLine.Text, Form.libStCol.Text, Form.libStSel.Text})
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
        Assert.Equal("Done", Form.libStState.Text)
    End Sub

    <Fact>
    Public Sub ExitClosesTheFormUnlessClosingIsCancelled()
        Dim cancel = True
        AddHandler Form.FormClosing, Sub(sender, e) e.Cancel = cancel
        Form.Show()
        Host.Exit()
        Assert.True(Form.Visible)
        cancel = False
        Host.Exit()
        Assert.True(Form.IsDisposed)
    End Sub
End Class
