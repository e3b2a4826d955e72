Imports ComponentFactory.Krypton.Toolkit
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class GlassColorController
    Inherits System.Windows.Forms.UserControl

    'UserControl overrides dispose to clean up the component list.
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
        Me.pnlMain = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.pnlOptions = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.lblOpacity = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.trkOpacity = New ComponentFactory.Krypton.Toolkit.KryptonTrackBar()
        Me.lblBrightness = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.trkBrightness = New ComponentFactory.Krypton.Toolkit.KryptonTrackBar()
        Me.lblSaturation = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.trkSaturation = New ComponentFactory.Krypton.Toolkit.KryptonTrackBar()
        Me.pnlColors = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkRandom = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.pnlColor = New System.Windows.Forms.Panel()
        Me.chkImageColor = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkCustomColor = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.chkUseAero = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.KryptonBorderEdge4 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge()
        Me.KryptonBorderEdge3 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge()
        Me.KryptonBorderEdge2 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge()
        Me.KryptonBorderEdge1 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge()
        Me.cmdColor = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlMain.SuspendLayout()
        CType(Me.pnlOptions, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlOptions.SuspendLayout()
        CType(Me.pnlColors, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlColors.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlMain
        '
        Me.pnlMain.Controls.Add(Me.pnlOptions)
        Me.pnlMain.Controls.Add(Me.pnlColors)
        Me.pnlMain.Controls.Add(Me.KryptonBorderEdge4)
        Me.pnlMain.Controls.Add(Me.KryptonBorderEdge3)
        Me.pnlMain.Controls.Add(Me.KryptonBorderEdge2)
        Me.pnlMain.Controls.Add(Me.KryptonBorderEdge1)
        Me.pnlMain.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlMain.Location = New System.Drawing.Point(0, 0)
        Me.pnlMain.Name = "pnlMain"
        Me.pnlMain.Size = New System.Drawing.Size(453, 109)
        Me.pnlMain.TabIndex = 0
        '
        'pnlOptions
        '
        Me.pnlOptions.Controls.Add(Me.lblOpacity)
        Me.pnlOptions.Controls.Add(Me.trkOpacity)
        Me.pnlOptions.Controls.Add(Me.lblBrightness)
        Me.pnlOptions.Controls.Add(Me.trkBrightness)
        Me.pnlOptions.Controls.Add(Me.lblSaturation)
        Me.pnlOptions.Controls.Add(Me.trkSaturation)
        Me.pnlOptions.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlOptions.Location = New System.Drawing.Point(214, 1)
        Me.pnlOptions.Name = "pnlOptions"
        Me.pnlOptions.Size = New System.Drawing.Size(238, 107)
        Me.pnlOptions.TabIndex = 16
        '
        'lblOpacity
        '
        Me.lblOpacity.Enabled = False
        Me.lblOpacity.Location = New System.Drawing.Point(0, 29)
        Me.lblOpacity.Name = "lblOpacity"
        Me.lblOpacity.Size = New System.Drawing.Size(55, 20)
        Me.lblOpacity.TabIndex = 13
        Me.lblOpacity.Values.Text = "Opacity:"
        '
        'trkOpacity
        '
        Me.trkOpacity.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trkOpacity.DrawBackground = True
        Me.trkOpacity.Enabled = False
        Me.trkOpacity.LargeChange = 10
        Me.trkOpacity.Location = New System.Drawing.Point(69, 29)
        Me.trkOpacity.Maximum = 100
        Me.trkOpacity.Name = "trkOpacity"
        Me.trkOpacity.Size = New System.Drawing.Size(159, 20)
        Me.trkOpacity.TabIndex = 12
        Me.trkOpacity.TrackBarSize = ComponentFactory.Krypton.Toolkit.PaletteTrackBarSize.Small
        '
        'lblBrightness
        '
        Me.lblBrightness.Enabled = False
        Me.lblBrightness.Location = New System.Drawing.Point(0, 81)
        Me.lblBrightness.Name = "lblBrightness"
        Me.lblBrightness.Size = New System.Drawing.Size(70, 20)
        Me.lblBrightness.TabIndex = 17
        Me.lblBrightness.Values.Text = "Brightness:"
        '
        'trkBrightness
        '
        Me.trkBrightness.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trkBrightness.DrawBackground = True
        Me.trkBrightness.Enabled = False
        Me.trkBrightness.LargeChange = 10
        Me.trkBrightness.Location = New System.Drawing.Point(69, 81)
        Me.trkBrightness.Maximum = 100
        Me.trkBrightness.Name = "trkBrightness"
        Me.trkBrightness.Size = New System.Drawing.Size(159, 20)
        Me.trkBrightness.TabIndex = 16
        Me.trkBrightness.TrackBarSize = ComponentFactory.Krypton.Toolkit.PaletteTrackBarSize.Small
        '
        'lblSaturation
        '
        Me.lblSaturation.Enabled = False
        Me.lblSaturation.Location = New System.Drawing.Point(0, 55)
        Me.lblSaturation.Name = "lblSaturation"
        Me.lblSaturation.Size = New System.Drawing.Size(69, 20)
        Me.lblSaturation.TabIndex = 15
        Me.lblSaturation.Values.Text = "Saturation:"
        '
        'trkSaturation
        '
        Me.trkSaturation.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.trkSaturation.DrawBackground = True
        Me.trkSaturation.Enabled = False
        Me.trkSaturation.LargeChange = 10
        Me.trkSaturation.Location = New System.Drawing.Point(69, 55)
        Me.trkSaturation.Maximum = 100
        Me.trkSaturation.Name = "trkSaturation"
        Me.trkSaturation.Size = New System.Drawing.Size(159, 20)
        Me.trkSaturation.TabIndex = 14
        Me.trkSaturation.TrackBarSize = ComponentFactory.Krypton.Toolkit.PaletteTrackBarSize.Small
        '
        'pnlColors
        '
        Me.pnlColors.Controls.Add(Me.cmdColor)
        Me.pnlColors.Controls.Add(Me.chkRandom)
        Me.pnlColors.Controls.Add(Me.pnlColor)
        Me.pnlColors.Controls.Add(Me.chkImageColor)
        Me.pnlColors.Controls.Add(Me.chkCustomColor)
        Me.pnlColors.Controls.Add(Me.chkUseAero)
        Me.pnlColors.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnlColors.Location = New System.Drawing.Point(1, 1)
        Me.pnlColors.Name = "pnlColors"
        Me.pnlColors.Size = New System.Drawing.Size(213, 107)
        Me.pnlColors.TabIndex = 17
        '
        'chkRandom
        '
        Me.chkRandom.Enabled = False
        Me.chkRandom.Location = New System.Drawing.Point(24, 81)
        Me.chkRandom.Name = "chkRandom"
        Me.chkRandom.Size = New System.Drawing.Size(131, 20)
        Me.chkRandom.TabIndex = 11
        Me.chkRandom.Values.Text = "Use Random Colors"
        '
        'pnlColor
        '
        Me.pnlColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnlColor.Enabled = False
        Me.pnlColor.Location = New System.Drawing.Point(143, 55)
        Me.pnlColor.Name = "pnlColor"
        Me.pnlColor.Size = New System.Drawing.Size(62, 23)
        Me.pnlColor.TabIndex = 10
        '
        'chkImageColor
        '
        Me.chkImageColor.Enabled = False
        Me.chkImageColor.Location = New System.Drawing.Point(24, 55)
        Me.chkImageColor.Name = "chkImageColor"
        Me.chkImageColor.Size = New System.Drawing.Size(117, 20)
        Me.chkImageColor.TabIndex = 9
        Me.chkImageColor.Values.Text = "Use Image Color:"
        '
        'chkCustomColor
        '
        Me.chkCustomColor.Enabled = False
        Me.chkCustomColor.Location = New System.Drawing.Point(24, 29)
        Me.chkCustomColor.Name = "chkCustomColor"
        Me.chkCustomColor.Size = New System.Drawing.Size(125, 20)
        Me.chkCustomColor.TabIndex = 7
        Me.chkCustomColor.Values.Text = "Use Custom Color:"
        '
        'chkUseAero
        '
        Me.chkUseAero.Location = New System.Drawing.Point(3, 3)
        Me.chkUseAero.Name = "chkUseAero"
        Me.chkUseAero.Size = New System.Drawing.Size(142, 20)
        Me.chkUseAero.TabIndex = 6
        Me.chkUseAero.Values.Text = "Use Aero Colorization"
        '
        'KryptonBorderEdge4
        '
        Me.KryptonBorderEdge4.Dock = System.Windows.Forms.DockStyle.Right
        Me.KryptonBorderEdge4.Location = New System.Drawing.Point(452, 1)
        Me.KryptonBorderEdge4.Name = "KryptonBorderEdge4"
        Me.KryptonBorderEdge4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.KryptonBorderEdge4.Size = New System.Drawing.Size(1, 107)
        Me.KryptonBorderEdge4.Text = "KryptonBorderEdge4"
        '
        'KryptonBorderEdge3
        '
        Me.KryptonBorderEdge3.Dock = System.Windows.Forms.DockStyle.Left
        Me.KryptonBorderEdge3.Location = New System.Drawing.Point(0, 1)
        Me.KryptonBorderEdge3.Name = "KryptonBorderEdge3"
        Me.KryptonBorderEdge3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.KryptonBorderEdge3.Size = New System.Drawing.Size(1, 107)
        Me.KryptonBorderEdge3.Text = "KryptonBorderEdge3"
        '
        'KryptonBorderEdge2
        '
        Me.KryptonBorderEdge2.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.KryptonBorderEdge2.Location = New System.Drawing.Point(0, 108)
        Me.KryptonBorderEdge2.Name = "KryptonBorderEdge2"
        Me.KryptonBorderEdge2.Size = New System.Drawing.Size(453, 1)
        Me.KryptonBorderEdge2.Text = "KryptonBorderEdge2"
        '
        'KryptonBorderEdge1
        '
        Me.KryptonBorderEdge1.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonBorderEdge1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonBorderEdge1.Name = "KryptonBorderEdge1"
        Me.KryptonBorderEdge1.Size = New System.Drawing.Size(453, 1)
        Me.KryptonBorderEdge1.Text = "KryptonBorderEdge1"
        '
        'cmdColor
        '
        Me.cmdColor.Location = New System.Drawing.Point(143, 29)
        Me.cmdColor.Name = "cmdColor"
        Me.cmdColor.Size = New System.Drawing.Size(62, 23)
        Me.cmdColor.TabIndex = 12
        Me.cmdColor.Values.Text = ""
        '
        'GlassColorController
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlMain)
        Me.Name = "GlassColorController"
        Me.Size = New System.Drawing.Size(453, 109)
        CType(Me.pnlMain, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlMain.PerformLayout()
        CType(Me.pnlOptions, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlOptions.ResumeLayout(False)
        Me.pnlOptions.PerformLayout()
        CType(Me.pnlColors, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlColors.ResumeLayout(False)
        Me.pnlColors.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Private WithEvents pnlMain As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Private WithEvents KryptonBorderEdge4 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Private WithEvents KryptonBorderEdge3 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Private WithEvents KryptonBorderEdge2 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Private WithEvents KryptonBorderEdge1 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents pnlOptions As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Private WithEvents lblOpacity As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Private WithEvents trkOpacity As ComponentFactory.Krypton.Toolkit.KryptonTrackBar
    Private WithEvents lblBrightness As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Private WithEvents trkBrightness As ComponentFactory.Krypton.Toolkit.KryptonTrackBar
    Private WithEvents lblSaturation As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Private WithEvents trkSaturation As ComponentFactory.Krypton.Toolkit.KryptonTrackBar
    Friend WithEvents pnlColors As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Private WithEvents chkRandom As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Friend WithEvents pnlColor As System.Windows.Forms.Panel
    Private WithEvents chkImageColor As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Private WithEvents chkCustomColor As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Private WithEvents chkUseAero As ComponentFactory.Krypton.Toolkit.KryptonCheckBox
    Private WithEvents cmdColor As ComponentFactory.Krypton.Toolkit.KryptonButton

End Class
