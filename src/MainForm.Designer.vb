<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits Form

    Private Sub InitializeComponent()
        Me.menuHandler = New MenuStrip()
        Me.toolbarHandler = New ToolStripContainer()
        Me.dockPanel = New dotView.Components.Docking.DockPanel()
        Me.statusBar = New StatusStrip()
        Me.libStState = New ToolStripStatusLabel()
        Me.libStLine = New ToolStripStatusLabel()
        Me.libStCol = New ToolStripStatusLabel()
        Me.libStSel = New ToolStripStatusLabel()
        Me.stProgress = New ToolStripProgressBar()
        Me.toolbarHandler.ContentPanel.Controls.Add(Me.dockPanel)
        Me.toolbarHandler.Dock = DockStyle.Fill
        Me.dockPanel.Dock = DockStyle.Fill
        Me.statusBar.Items.AddRange(New ToolStripItem() {Me.libStState, Me.libStLine, Me.libStCol, Me.libStSel, Me.stProgress})
        Me.libStState.Spring = True
        Me.stProgress.Visible = False
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.toolbarHandler)
        Me.Controls.Add(Me.statusBar)
        Me.Controls.Add(Me.menuHandler)
        Me.MainMenuStrip = Me.menuHandler
        Me.Text = "dotView IDE"
    End Sub

    Friend WithEvents menuHandler As MenuStrip
    Friend WithEvents toolbarHandler As ToolStripContainer
    Friend WithEvents dockPanel As dotView.Components.Docking.DockPanel
    Friend WithEvents statusBar As StatusStrip
    Friend WithEvents libStState As ToolStripStatusLabel
    Friend WithEvents libStLine As ToolStripStatusLabel
    Friend WithEvents libStCol As ToolStripStatusLabel
    Friend WithEvents libStSel As ToolStripStatusLabel
    Friend WithEvents stProgress As ToolStripProgressBar
End Class
