<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PluginButton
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PluginButton))
        Me.pnlBottom = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkMakeActive = New ComponentFactory.Krypton.Toolkit.KryptonCheckBox()
        Me.pnlFill = New ComponentFactory.Krypton.Toolkit.KryptonPanel()
        Me.chkPlugin = New ComponentFactory.Krypton.Toolkit.KryptonCheckButton()
        Me.brdBottom = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge()
        Me.ilstIcons = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.pnlBottom, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlBottom.SuspendLayout()
        CType(Me.pnlFill, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlFill.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlBottom
        '
        Me.pnlBottom.Controls.Add(Me.chkMakeActive)
        Me.pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.pnlBottom.Location = New System.Drawing.Point(0, 49)
        Me.pnlBottom.Name = "pnlBottom"
        Me.pnlBottom.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.PanelStandalone
        Me.pnlBottom.Size = New System.Drawing.Size(343, 24)
        Me.pnlBottom.TabIndex = 0
        Me.pnlBottom.Visible = False
        '
        'chkMakeActive
        '
        Me.chkMakeActive.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.chkMakeActive.Location = New System.Drawing.Point(230, 2)
        Me.chkMakeActive.Name = "chkMakeActive"
        Me.chkMakeActive.Size = New System.Drawing.Size(109, 20)
        Me.chkMakeActive.TabIndex = 0
        Me.chkMakeActive.Values.Text = "Use this plug-in"
        '
        'pnlFill
        '
        Me.pnlFill.Controls.Add(Me.chkPlugin)
        Me.pnlFill.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlFill.Location = New System.Drawing.Point(0, 0)
        Me.pnlFill.Name = "pnlFill"
        Me.pnlFill.Size = New System.Drawing.Size(343, 49)
        Me.pnlFill.TabIndex = 1
        '
        'chkPlugin
        '
        Me.chkPlugin.Dock = System.Windows.Forms.DockStyle.Fill
        Me.chkPlugin.Location = New System.Drawing.Point(0, 0)
        Me.chkPlugin.Name = "chkPlugin"
        Me.chkPlugin.Size = New System.Drawing.Size(343, 49)
        Me.chkPlugin.StateCommon.Content.Image.ImageH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.chkPlugin.StateCommon.Content.ShortText.TextH = ComponentFactory.Krypton.Toolkit.PaletteRelativeAlign.Near
        Me.chkPlugin.TabIndex = 0
        Me.chkPlugin.Values.Image = CType(resources.GetObject("chkPlugin.Values.Image"), System.Drawing.Image)
        Me.chkPlugin.Values.Text = "<plugin name>"
        '
        'brdBottom
        '
        Me.brdBottom.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.brdBottom.Location = New System.Drawing.Point(0, 73)
        Me.brdBottom.Name = "brdBottom"
        Me.brdBottom.Size = New System.Drawing.Size(343, 1)
        Me.brdBottom.Text = "KryptonBorderEdge1"
        '
        'ilstIcons
        '
        Me.ilstIcons.ImageStream = CType(resources.GetObject("ilstIcons.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ilstIcons.TransparentColor = System.Drawing.Color.Transparent
        Me.ilstIcons.Images.SetKeyName(0, "page_process.png")
        Me.ilstIcons.Images.SetKeyName(1, "plugin_active_24.png")
        '
        'PluginButton
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.pnlFill)
        Me.Controls.Add(Me.pnlBottom)
        Me.Controls.Add(Me.brdBottom)
        Me.Name = "PluginButton"
        Me.Size = New System.Drawing.Size(343, 74)
        CType(Me.pnlBottom, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlBottom.ResumeLayout(False)
        Me.pnlBottom.PerformLayout()
        CType(Me.pnlFill, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlFill.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents pnlBottom As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Private WithEvents pnlFill As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Private WithEvents chkPlugin As ComponentFactory.Krypton.Toolkit.KryptonCheckButton
    Friend WithEvents brdBottom As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents ilstIcons As System.Windows.Forms.ImageList
    Friend WithEvents chkMakeActive As ComponentFactory.Krypton.Toolkit.KryptonCheckBox

End Class
