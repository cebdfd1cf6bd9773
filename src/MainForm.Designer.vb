<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class MainForm
    Inherits Form

    Private Sub InitializeComponent()
        Me.menuHandler = New MenuStrip()
        Me.toolbarHandler = New ToolStripContainer()
        Me.dockPanel = New dotView.Components.Docking.DockPanel()
        Me.statusBar = New StatusStrip()
        Me.lblStState = New ToolStripStatusLabel()
        Me.lblStLine = New ToolStripStatusLabel()
        Me.lblStCol = New ToolStripStatusLabel()
        Me.lblStSel = New ToolStripStatusLabel()
        Me.stProgress = New ToolStripProgressBar()
        Me.toolbarHandler.ContentPanel.Controls.Add(Me.dockPanel)
        Me.toolbarHandler.Dock = DockStyle.Fill
        Me.dockPanel.Dock = DockStyle.Fill
        Me.statusBar.Items.AddRange(New ToolStripItem() {Me.lblStState, Me.lblStLine, Me.lblStCol, Me.lblStSel, Me.stProgress})
        Me.lblStState.Spring = True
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
    Friend WithEvents lblStState As ToolStripStatusLabel
    Friend WithEvents lblStLine As ToolStripStatusLabel
    Friend WithEvents lblStCol As ToolStripStatusLabel
    Friend WithEvents lblStSel As ToolStripStatusLabel
    Friend WithEvents stProgress As ToolStripProgressBar
End Class
