<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.tmrTick = New System.Windows.Forms.Timer(Me.components)
        Me.splMain = New ComponentFactory.Krypton.Toolkit.KryptonSplitContainer()
        Me.pnlButtons = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.hdrPlugins = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.pnlSettings = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.pnlSheet = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.pnlContents = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.pnlLoading = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.lblLoading = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.imgLoading = New System.Windows.Forms.PictureBox()
        Me.pnlActions = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.lnkLanguage = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.brdTop = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge()
        Me.cmdSave = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.hdrSettings = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.lnkActivePlugin = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.lblActivePlugin = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.pnlTop = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.pnlTime = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.lblSeconds = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.udInterval = New ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown()
        Me.lblCheckConditionsEvery = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.ntfMain = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.cmnuTaskbar = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.mnuSettings = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuPause = New System.Windows.Forms.ToolStripMenuItem()
        Me.Sep1 = New System.Windows.Forms.ToolStripSeparator()
        Me.mnuAbout = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuExit = New System.Windows.Forms.ToolStripMenuItem()
        Me.MyManager = New ComponentFactory.Krypton.Toolkit.KryptonManager(Me.components)
        Me.cmnuLanguage = New System.Windows.Forms.ContextMenuStrip(Me.components)
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.splMain.Panel1.SuspendLayout()
        Me.splMain.Panel2.SuspendLayout()
        Me.splMain.SuspendLayout()
        CType(Me.pnlButtons, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSettings.SuspendLayout()
        CType(Me.pnlSheet, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSheet.SuspendLayout()
        CType(Me.pnlContents, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlLoading.SuspendLayout()
        CType(Me.imgLoading, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlActions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlActions.SuspendLayout()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.pnlTime, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTime.SuspendLayout()
        Me.cmnuTaskbar.SuspendLayout()
        Me.SuspendLayout()
        '
        'tmrTick
        '
        '
        'splMain
        '
        Me.splMain.Cursor = System.Windows.Forms.Cursors.Default
        Me.splMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.splMain.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.splMain.Location = New System.Drawing.Point(0, 23)
        Me.splMain.Name = "splMain"
        '
        'splMain.Panel1
        '
        Me.splMain.Panel1.Controls.Add(Me.pnlButtons)
        Me.splMain.Panel1.Controls.Add(Me.hdrPlugins)
        '
        'splMain.Panel2
        '
        Me.splMain.Panel2.Controls.Add(Me.pnlSettings)
        Me.splMain.Panel2.Controls.Add(Me.hdrSettings)
        Me.splMain.SeparatorStyle = ComponentFactory.Krypton.Toolkit.SeparatorStyle.HighProfile
        Me.splMain.Size = New System.Drawing.Size(634, 479)
        Me.splMain.SplitterDistance = 200
        Me.splMain.TabIndex = 3
        '
        'pnlButtons
        '
        Me.pnlButtons.AutoScroll = True
        Me.pnlButtons.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlButtons.Location = New System.Drawing.Point(0, 31)
        Me.pnlButtons.Name = "pnlButtons"
        Me.pnlButtons.Size = New System.Drawing.Size(200, 448)
        Me.pnlButtons.TabIndex = 0
        '
        'hdrPlugins
        '
        Me.hdrPlugins.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdrPlugins.Location = New System.Drawing.Point(0, 0)
        Me.hdrPlugins.Name = "hdrPlugins"
        Me.hdrPlugins.Size = New System.Drawing.Size(200, 31)
        Me.hdrPlugins.TabIndex = 1
        Me.hdrPlugins.Values.Description = ""
        Me.hdrPlugins.Values.Heading = "Plug-Ins"
        Me.hdrPlugins.Values.Image = CType(resources.GetObject("hdrPlugins.Values.Image"), System.Drawing.Image)
        '
        'pnlSettings
        '
        Me.pnlSettings.Controls.Add(Me.pnlSheet)
        Me.pnlSettings.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlSettings.Location = New System.Drawing.Point(0, 31)
        Me.pnlSettings.Name = "pnlSettings"
        Me.pnlSettings.Size = New System.Drawing.Size(429, 448)
        Me.pnlSettings.TabIndex = 0
        '
        'pnlSheet
        '
        Me.pnlSheet.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pnlSheet.Controls.Add(Me.pnlContents)
        Me.pnlSheet.Controls.Add(Me.pnlLoading)
        Me.pnlSheet.Controls.Add(Me.pnlActions)
        Me.pnlSheet.Location = New System.Drawing.Point(4, 6)
        Me.pnlSheet.Name = "pnlSheet"
        Me.pnlSheet.Size = New System.Drawing.Size(421, 437)
        Me.pnlSheet.TabIndex = 0
        '
        'pnlContents
        '
        Me.pnlContents.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlContents.Location = New System.Drawing.Point(0, 0)
        Me.pnlContents.Name = "pnlContents"
        Me.pnlContents.Size = New System.Drawing.Size(421, 395)
        Me.pnlContents.TabIndex = 1
        '
        'pnlLoading
        '
        Me.pnlLoading.Controls.Add(Me.lblLoading)
        Me.pnlLoading.Controls.Add(Me.imgLoading)
        Me.pnlLoading.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlLoading.Location = New System.Drawing.Point(0, 0)
        Me.pnlLoading.Name = "pnlLoading"
        Me.pnlLoading.Size = New System.Drawing.Size(421, 395)
        Me.pnlLoading.TabIndex = 4
        Me.pnlLoading.Visible = False
        '
        'lblLoading
        '
        Me.lblLoading.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.lblLoading.Location = New System.Drawing.Point(35, 241)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(351, 26)
        Me.lblLoading.StateCommon.ShortText.Font = New System.Drawing.Font("Microsoft Sans Serif", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblLoading.TabIndex = 5
        Me.lblLoading.Values.Text = "Loading Plug-In Settings, please wait..."
        '
        'imgLoading
        '
        Me.imgLoading.Anchor = System.Windows.Forms.AnchorStyles.Top
        Me.imgLoading.BackColor = System.Drawing.Color.Transparent
        Me.imgLoading.Image = CType(resources.GetObject("imgLoading.Image"), System.Drawing.Image)
        Me.imgLoading.Location = New System.Drawing.Point(151, 113)
        Me.imgLoading.Name = "imgLoading"
        Me.imgLoading.Size = New System.Drawing.Size(134, 110)
        Me.imgLoading.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgLoading.TabIndex = 4
        Me.imgLoading.TabStop = False
        '
        'pnlActions
        '
        Me.pnlActions.Controls.Add(Me.lnkLanguage)
        Me.pnlActions.Controls.Add(Me.brdTop)
        Me.pnlActions.Controls.Add(Me.cmdSave)
        Me.pnlActions.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlActions.Location = New System.Drawing.Point(0, 395)
        Me.pnlActions.Name = "pnlActions"
        Me.pnlActions.Size = New System.Drawing.Size(421, 42)
        Me.pnlActions.TabIndex = 0
        '
        'lnkLanguage
        '
        Me.lnkLanguage.Location = New System.Drawing.Point(3, 21)
        Me.lnkLanguage.Name = "lnkLanguage"
        Me.lnkLanguage.Size = New System.Drawing.Size(107, 20)
        Me.lnkLanguage.TabIndex = 10
        Me.lnkLanguage.Tag = "0"
        Me.lnkLanguage.Values.Text = "(Language Name)"
        '
        'brdTop
        '
        Me.brdTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.brdTop.Location = New System.Drawing.Point(0, 0)
        Me.brdTop.Name = "brdTop"
        Me.brdTop.Size = New System.Drawing.Size(421, 1)
        Me.brdTop.Text = "KryptonBorderEdge1"
        '
        'cmdSave
        '
        Me.cmdSave.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdSave.Location = New System.Drawing.Point(252, 11)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(168, 30)
        Me.cmdSave.TabIndex = 0
        Me.cmdSave.Values.Image = CType(resources.GetObject("cmdSave.Values.Image"), System.Drawing.Image)
        Me.cmdSave.Values.Text = "Save Settings"
        '
        'hdrSettings
        '
        Me.hdrSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.hdrSettings.Location = New System.Drawing.Point(0, 0)
        Me.hdrSettings.Name = "hdrSettings"
        Me.hdrSettings.Size = New System.Drawing.Size(429, 31)
        Me.hdrSettings.TabIndex = 1
        Me.hdrSettings.Values.Description = "Plug-in Settings"
        Me.hdrSettings.Values.Heading = "No Plug-In Selected"
        Me.hdrSettings.Values.Image = CType(resources.GetObject("hdrSettings.Values.Image"), System.Drawing.Image)
        '
        'lnkActivePlugin
        '
        Me.lnkActivePlugin.Dock = System.Windows.Forms.DockStyle.Left
        Me.lnkActivePlugin.Enabled = False
        Me.lnkActivePlugin.Location = New System.Drawing.Point(89, 0)
        Me.lnkActivePlugin.Name = "lnkActivePlugin"
        Me.lnkActivePlugin.Size = New System.Drawing.Size(115, 23)
        Me.lnkActivePlugin.TabIndex = 9
        Me.lnkActivePlugin.Tag = "0"
        Me.lnkActivePlugin.Values.Text = "(no active plug-ins)"
        '
        'lblActivePlugin
        '
        Me.lblActivePlugin.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblActivePlugin.Location = New System.Drawing.Point(0, 0)
        Me.lblActivePlugin.Name = "lblActivePlugin"
        Me.lblActivePlugin.Size = New System.Drawing.Size(89, 23)
        Me.lblActivePlugin.TabIndex = 7
        Me.lblActivePlugin.Values.Text = "Active Plug-In:"
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.pnlTime)
        Me.pnlTop.Controls.Add(Me.lnkActivePlugin)
        Me.pnlTop.Controls.Add(Me.lblActivePlugin)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 0)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.Size = New System.Drawing.Size(634, 23)
        Me.pnlTop.TabIndex = 4
        '
        'pnlTime
        '
        Me.pnlTime.AutoScroll = True
        Me.pnlTime.Controls.Add(Me.lblSeconds)
        Me.pnlTime.Controls.Add(Me.udInterval)
        Me.pnlTime.Controls.Add(Me.lblCheckConditionsEvery)
        Me.pnlTime.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlTime.Location = New System.Drawing.Point(204, 0)
        Me.pnlTime.Name = "pnlTime"
        Me.pnlTime.Size = New System.Drawing.Size(430, 23)
        Me.pnlTime.TabIndex = 13
        '
        'lblSeconds
        '
        Me.lblSeconds.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSeconds.Location = New System.Drawing.Point(193, 0)
        Me.lblSeconds.Name = "lblSeconds"
        Me.lblSeconds.Size = New System.Drawing.Size(55, 23)
        Me.lblSeconds.TabIndex = 12
        Me.lblSeconds.Values.Text = "seconds"
        '
        'udInterval
        '
        Me.udInterval.Dock = System.Windows.Forms.DockStyle.Left
        Me.udInterval.Location = New System.Drawing.Point(136, 0)
        Me.udInterval.Maximum = New Decimal(New Integer() {86400, 0, 0, 0})
        Me.udInterval.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.udInterval.Name = "udInterval"
        Me.udInterval.Size = New System.Drawing.Size(57, 22)
        Me.udInterval.TabIndex = 11
        Me.udInterval.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        Me.udInterval.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'lblCheckConditionsEvery
        '
        Me.lblCheckConditionsEvery.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCheckConditionsEvery.Location = New System.Drawing.Point(0, 0)
        Me.lblCheckConditionsEvery.Name = "lblCheckConditionsEvery"
        Me.lblCheckConditionsEvery.Size = New System.Drawing.Size(136, 23)
        Me.lblCheckConditionsEvery.TabIndex = 10
        Me.lblCheckConditionsEvery.Values.Text = "Check conditions every"
        '
        'ntfMain
        '
        Me.ntfMain.ContextMenuStrip = Me.cmnuTaskbar
        Me.ntfMain.Icon = CType(resources.GetObject("ntfMain.Icon"), System.Drawing.Icon)
        Me.ntfMain.Text = "Smart Wallpaper Extended"
        Me.ntfMain.Visible = True
        '
        'cmnuTaskbar
        '
        Me.cmnuTaskbar.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmnuTaskbar.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuSettings, Me.mnuPause, Me.Sep1, Me.mnuAbout, Me.mnuExit})
        Me.cmnuTaskbar.Name = "cmnuTaskbar"
        Me.cmnuTaskbar.Size = New System.Drawing.Size(137, 98)
        '
        'mnuSettings
        '
        Me.mnuSettings.Name = "mnuSettings"
        Me.mnuSettings.Size = New System.Drawing.Size(136, 22)
        Me.mnuSettings.Text = "Settings..."
        '
        'mnuPause
        '
        Me.mnuPause.Name = "mnuPause"
        Me.mnuPause.Size = New System.Drawing.Size(136, 22)
        Me.mnuPause.Text = "Pause"
        '
        'Sep1
        '
        Me.Sep1.Name = "Sep1"
        Me.Sep1.Size = New System.Drawing.Size(133, 6)
        '
        'mnuAbout
        '
        Me.mnuAbout.Name = "mnuAbout"
        Me.mnuAbout.Size = New System.Drawing.Size(136, 22)
        Me.mnuAbout.Text = "About Swex"
        '
        'mnuExit
        '
        Me.mnuExit.Name = "mnuExit"
        Me.mnuExit.Size = New System.Drawing.Size(136, 22)
        Me.mnuExit.Text = "Exit"
        '
        'MyManager
        '
        Me.MyManager.GlobalPaletteMode = ComponentFactory.Krypton.Toolkit.PaletteModeManager.Office2010Silver
        '
        'cmnuLanguage
        '
        Me.cmnuLanguage.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.cmnuLanguage.Name = "cmnuLanguage"
        Me.cmnuLanguage.Size = New System.Drawing.Size(61, 4)
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(634, 502)
        Me.Controls.Add(Me.splMain)
        Me.Controls.Add(Me.pnlTop)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MinimumSize = New System.Drawing.Size(650, 540)
        Me.Name = "frmMain"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Swex Settings"
        Me.WindowState = System.Windows.Forms.FormWindowState.Minimized
        Me.splMain.Panel1.ResumeLayout(False)
        Me.splMain.Panel1.PerformLayout()
        Me.splMain.Panel2.ResumeLayout(False)
        Me.splMain.Panel2.PerformLayout()
        CType(Me.splMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.splMain.ResumeLayout(False)
        CType(Me.pnlButtons, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSettings.ResumeLayout(False)
        CType(Me.pnlSheet, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSheet.ResumeLayout(False)
        CType(Me.pnlContents, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlLoading, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlLoading.ResumeLayout(False)
        Me.pnlLoading.PerformLayout()
        CType(Me.imgLoading, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlActions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlActions.ResumeLayout(False)
        Me.pnlActions.PerformLayout()
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.pnlTime, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTime.ResumeLayout(False)
        Me.pnlTime.PerformLayout()
        Me.cmnuTaskbar.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrTick As System.Windows.Forms.Timer
    Friend WithEvents splMain As ComponentFactory.Krypton.Toolkit.KryptonSplitContainer
    Friend WithEvents pnlButtons As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents hdrPlugins As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents hdrSettings As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents pnlSettings As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents lnkActivePlugin As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents pnlSheet As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents pnlActions As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents brdTop As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents cmdSave As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblActivePlugin As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents pnlTop As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents lblSeconds As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents udInterval As ComponentFactory.Krypton.Toolkit.KryptonNumericUpDown
    Friend WithEvents lblCheckConditionsEvery As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents pnlContents As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents ntfMain As System.Windows.Forms.NotifyIcon
    Friend WithEvents cmnuTaskbar As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents mnuSettings As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuPause As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Sep1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents pnlTime As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents MyManager As ComponentFactory.Krypton.Toolkit.KryptonManager
    Friend WithEvents pnlLoading As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents lblLoading As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents imgLoading As System.Windows.Forms.PictureBox
    Friend WithEvents mnuAbout As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lnkLanguage As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents cmnuLanguage As System.Windows.Forms.ContextMenuStrip

End Class
