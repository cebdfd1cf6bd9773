' Gives plugins access to the main window and application details through the IAppHost interface,
' with every window-related member reading or writing MainForm. Because the class inherits
' MarshalByRefObject, plugins in another application domain call it through a proxy instead of
' holding a copy. Host code fires the ApplicationLoad, ApplicationUnload and SelectEditor events
' through the public Raise methods. The status bar members assume ShowLoading has set the progress
' range before SetProgress is called.
Imports dotView.SDK
Imports System.Windows.Forms

Public Class PluginProxy
    Inherits MarshalByRefObject
    Implements IAppHost

    Public ReadOnly Property Window() As IWin32Window Implements dotView.SDK.IAppHost.Window
        Get
            Return MainForm
        End Get
    End Property

    Public ReadOnly Property Form() As System.Windows.Forms.Form Implements dotView.SDK.IAppHost.Form
        Get
            Return MainForm
        End Get
    End Property

    Public Event ApplicationLoad As dotView.SDK.IAppHost.ApplicationLoadEventHandler Implements dotView.SDK.IAppHost.ApplicationLoad

    Public Event ApplicationUnload As dotView.SDK.IAppHost.ApplicationUnloadEventHandler Implements dotView.SDK.IAppHost.ApplicationUnload

    Public ReadOnly Property dockPanel() As dotView.Components.Docking.DockPanel Implements dotView.SDK.IAppHost.dockPanel
        Get
            Return MainForm.dockPanel
        End Get
    End Property

    Public Event SelectEditor As dotView.SDK.IAppHost.SelectEditorEventHandler Implements dotView.SDK.IAppHost.SelectEditor
    ''' <summary>
    ''' Events can only be raised inside their declaring class, so host code calls this to tell
    ''' plugins which editor was selected, wrapped in EditorEventArgs.
    ''' </summary>
    Public Sub RaiseSelectEditor(ByRef Editor As SDK.EditorModule)
        RaiseEvent SelectEditor(New EditorEventArgs(Editor))
    End Sub

    Public Sub RaiseApplicationUnload()
        ' Both lifecycle events pass Nothing as their argument, so handlers must not read it.
        RaiseEvent ApplicationUnload(Nothing)
    End Sub

    Public Sub RaiseApplicationLoad()
        RaiseEvent ApplicationLoad(Nothing)
    End Sub

    Public ReadOnly Property AppVersion() As System.Version Implements dotView.SDK.IAppHost.AppVersion
        Get
            Return My.Application.Info.Version
        End Get
    End Property

    Public Property AppTitle() As String Implements dotView.SDK.IAppHost.AppTitle
        Get
            Return MainForm.Text
        End Get
        Set(ByVal Value As String)
            MainForm.Text = Value
        End Set
    End Property

    Public ReadOnly Property MainPath() As String Implements dotView.SDK.IAppHost.MainPath
        Get
            ' The trailing backslash lets the folder properties below append names directly, so a
            ' directory of C:\App gives C:\App\runtime\ for RuntimePath.
            Return My.Application.Info.DirectoryPath + "\"
        End Get
    End Property

    Public ReadOnly Property RuntimePath() As String Implements dotView.SDK.IAppHost.RuntimePath
        Get
            Return MainPath() + "runtime\"
        End Get
    End Property

    Public ReadOnly Property PluginPath() As String Implements dotView.SDK.IAppHost.PluginPath
        Get
            Return MainPath() + "packages\"
        End Get
    End Property

    Public ReadOnly Property ConfigPath() As String Implements dotView.SDK.IAppHost.ConfigPath
        Get
            Return MainPath() + "configuration\"
        End Get
    End Property

    Public Sub [Exit]() Implements dotView.SDK.IAppHost.[Exit]
        ' Close runs the form's normal closing sequence.
        MainForm.Close()
    End Sub

    Public Sub ForceExit() Implements dotView.SDK.IAppHost.ForceExit
        ' Plugins get ApplicationUnload first, then the form is disposed directly instead of being
        ' closed.
        RaiseApplicationUnload()
        MainForm.Dispose()
    End Sub

    Public ReadOnly Property MenuEntry() As System.Windows.Forms.MenuStrip Implements dotView.SDK.IAppHost.MenuEntry
        Get
            Return MainForm.menuHandler
        End Get
    End Property

    Public ReadOnly Property ToolbarEntry() As System.Windows.Forms.ToolStripContainer Implements dotView.SDK.IAppHost.ToolbarEntry
        Get
            Return MainForm.toolbarHandler
        End Get
    End Property

    Public Sub ShowLoading() Implements dotView.SDK.IAppHost.ShowLoading
        ' The bar is reset to 0 with a 0 to 100 range, which SetProgress expects its percent
        ' values to fall within.
        MainForm.stProgress.Visible = True
        MainForm.stProgress.Value = 0
        MainForm.stProgress.Minimum = 0
        MainForm.stProgress.Maximum = 100
    End Sub

    Public Sub HideLoading() Implements dotView.SDK.IAppHost.HideLoading
        MainForm.stProgress.Visible = False
        MainForm.lblStState.Text = "Done"
    End Sub

    Public Sub SetProgress(ByVal percent As Integer) Implements dotView.SDK.IAppHost.SetProgress
        ' A ProgressBar throws ArgumentOutOfRangeException for values outside Minimum to Maximum.
        ' DoEvents pumps pending messages so the bar repaints while long work runs on the UI
        ' thread.
        MainForm.stProgress.Value = percent
        My.Application.DoEvents()
    End Sub

    Public Sub SetStatusText(ByVal text As String) Implements dotView.SDK.IAppHost.SetStatusText
        ' DoEvents makes the new text show before the caller's work continues.
        MainForm.lblStState.Text = text
        My.Application.DoEvents()
    End Sub

    Public Sub SetLineNumber(ByVal line As Integer) Implements dotView.SDK.IAppHost.SetLineNumber
        ' A line value of 12 is shown as "li. 12".
        MainForm.lblStLine.Text = "li. " & line
    End Sub

    Public Sub SetColNumber(ByVal col As Integer) Implements dotView.SDK.IAppHost.SetColNumber
        ' A column value of 5 is shown as "col. 5".
        MainForm.lblStCol.Text = "col. " & col
    End Sub

    Public Sub SetSelLen(ByVal len As Integer) Implements dotView.SDK.IAppHost.SetSelLen
        ' The selection length gets a "car. " prefix, so 3 is shown as "car. 3".
        MainForm.lblStSel.Text = "car. " & len
    End Sub
End Class
