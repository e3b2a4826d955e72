<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PropertySheet
    Inherits SWPPlugin.PropertySheetEnvelope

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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(PropertySheet))
        Me.pnlTop = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.KryptonBorderEdge6 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.lnkData = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
        Me.cboProperty = New ComponentFactory.Krypton.Toolkit.KryptonComboBox
        Me.lnkAdd = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
        Me.KryptonBorderEdge2 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.pnlWeather = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.pnlSettings = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.KryptonBorderEdge5 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.txtCityCode = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Me.lblCityCode = New ComponentFactory.Krypton.Toolkit.KryptonLabel
        Me.KryptonBorderEdge1 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.pnlDummy = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.KryptonBorderEdge7 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.KryptonBorderEdge4 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.KryptonBorderEdge3 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.pnlDummy2 = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.brdTop = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
        Me.pnlHolder = New ComponentFactory.Krypton.Toolkit.KryptonPanel
        Me.imgWunderground = New System.Windows.Forms.PictureBox
        Me.ttpWunderground = New System.Windows.Forms.ToolTip(Me.components)
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlTop.SuspendLayout()
        CType(Me.cboProperty, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlWeather, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pnlSettings, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlSettings.SuspendLayout()
        CType(Me.pnlDummy, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDummy.SuspendLayout()
        CType(Me.pnlDummy2, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlDummy2.SuspendLayout()
        CType(Me.pnlHolder, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnlHolder.SuspendLayout()
        CType(Me.imgWunderground, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'pnlTop
        '
        Me.pnlTop.Controls.Add(Me.KryptonBorderEdge6)
        Me.pnlTop.Controls.Add(Me.lnkData)
        Me.pnlTop.Controls.Add(Me.cboProperty)
        Me.pnlTop.Controls.Add(Me.lnkAdd)
        Me.pnlTop.Controls.Add(Me.KryptonBorderEdge2)
        Me.pnlTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlTop.Location = New System.Drawing.Point(0, 32)
        Me.pnlTop.Name = "pnlTop"
        Me.pnlTop.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlToolBar
        Me.pnlTop.Size = New System.Drawing.Size(602, 22)
        Me.pnlTop.TabIndex = 0
        '
        'KryptonBorderEdge6
        '
        Me.KryptonBorderEdge6.Dock = System.Windows.Forms.DockStyle.Right
        Me.KryptonBorderEdge6.Location = New System.Drawing.Point(601, 0)
        Me.KryptonBorderEdge6.Name = "KryptonBorderEdge6"
        Me.KryptonBorderEdge6.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.KryptonBorderEdge6.Size = New System.Drawing.Size(1, 22)
        Me.KryptonBorderEdge6.Text = "KryptonBorderEdge6"
        '
        'lnkData
        '
        Me.lnkData.Dock = System.Windows.Forms.DockStyle.Left
        Me.lnkData.Enabled = False
        Me.lnkData.Location = New System.Drawing.Point(294, 0)
        Me.lnkData.Name = "lnkData"
        Me.lnkData.Size = New System.Drawing.Size(104, 22)
        Me.lnkData.TabIndex = 5
        Me.lnkData.Values.Text = "Get weather data"
        '
        'cboProperty
        '
        Me.cboProperty.Dock = System.Windows.Forms.DockStyle.Left
        Me.cboProperty.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboProperty.DropDownWidth = 159
        Me.cboProperty.Location = New System.Drawing.Point(135, 0)
        Me.cboProperty.Name = "cboProperty"
        Me.cboProperty.Size = New System.Drawing.Size(159, 21)
        Me.cboProperty.TabIndex = 3
        '
        'lnkAdd
        '
        Me.lnkAdd.Dock = System.Windows.Forms.DockStyle.Left
        Me.lnkAdd.Enabled = False
        Me.lnkAdd.Location = New System.Drawing.Point(1, 0)
        Me.lnkAdd.Name = "lnkAdd"
        Me.lnkAdd.Size = New System.Drawing.Size(134, 22)
        Me.lnkAdd.TabIndex = 1
        Me.lnkAdd.Values.Image = CType(resources.GetObject("lnkAdd.Values.Image"), System.Drawing.Image)
        Me.lnkAdd.Values.Text = "Add new condition:"
        '
        'KryptonBorderEdge2
        '
        Me.KryptonBorderEdge2.Dock = System.Windows.Forms.DockStyle.Left
        Me.KryptonBorderEdge2.Location = New System.Drawing.Point(0, 0)
        Me.KryptonBorderEdge2.Name = "KryptonBorderEdge2"
        Me.KryptonBorderEdge2.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.KryptonBorderEdge2.Size = New System.Drawing.Size(1, 22)
        Me.KryptonBorderEdge2.Text = "KryptonBorderEdge2"
        '
        'pnlWeather
        '
        Me.pnlWeather.AutoScroll = True
        Me.pnlWeather.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlWeather.Location = New System.Drawing.Point(0, 63)
        Me.pnlWeather.Name = "pnlWeather"
        Me.pnlWeather.Size = New System.Drawing.Size(602, 175)
        Me.pnlWeather.TabIndex = 1
        '
        'pnlSettings
        '
        Me.pnlSettings.Controls.Add(Me.KryptonBorderEdge5)
        Me.pnlSettings.Controls.Add(Me.txtCityCode)
        Me.pnlSettings.Controls.Add(Me.lblCityCode)
        Me.pnlSettings.Controls.Add(Me.KryptonBorderEdge1)
        Me.pnlSettings.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlSettings.Location = New System.Drawing.Point(0, 10)
        Me.pnlSettings.Name = "pnlSettings"
        Me.pnlSettings.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlToolBar
        Me.pnlSettings.Size = New System.Drawing.Size(602, 22)
        Me.pnlSettings.TabIndex = 2
        '
        'KryptonBorderEdge5
        '
        Me.KryptonBorderEdge5.Dock = System.Windows.Forms.DockStyle.Right
        Me.KryptonBorderEdge5.Location = New System.Drawing.Point(601, 0)
        Me.KryptonBorderEdge5.Name = "KryptonBorderEdge5"
        Me.KryptonBorderEdge5.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.KryptonBorderEdge5.Size = New System.Drawing.Size(1, 22)
        Me.KryptonBorderEdge5.Text = "KryptonBorderEdge5"
        '
        'txtCityCode
        '
        Me.txtCityCode.Dock = System.Windows.Forms.DockStyle.Left
        Me.txtCityCode.Location = New System.Drawing.Point(67, 0)
        Me.txtCityCode.Name = "txtCityCode"
        Me.txtCityCode.Size = New System.Drawing.Size(68, 20)
        Me.txtCityCode.TabIndex = 8
        Me.txtCityCode.Text = "27612"
        '
        'lblCityCode
        '
        Me.lblCityCode.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblCityCode.Location = New System.Drawing.Point(1, 0)
        Me.lblCityCode.Name = "lblCityCode"
        Me.lblCityCode.Size = New System.Drawing.Size(66, 22)
        Me.lblCityCode.TabIndex = 7
        Me.lblCityCode.Values.Text = "City Code:"
        '
        'KryptonBorderEdge1
        '
        Me.KryptonBorderEdge1.Dock = System.Windows.Forms.DockStyle.Left
        Me.KryptonBorderEdge1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonBorderEdge1.Name = "KryptonBorderEdge1"
        Me.KryptonBorderEdge1.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.KryptonBorderEdge1.Size = New System.Drawing.Size(1, 22)
        Me.KryptonBorderEdge1.Text = "KryptonBorderEdge1"
        '
        'pnlDummy
        '
        Me.pnlDummy.Controls.Add(Me.KryptonBorderEdge7)
        Me.pnlDummy.Controls.Add(Me.KryptonBorderEdge4)
        Me.pnlDummy.Controls.Add(Me.KryptonBorderEdge3)
        Me.pnlDummy.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDummy.Location = New System.Drawing.Point(0, 0)
        Me.pnlDummy.Name = "pnlDummy"
        Me.pnlDummy.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlToolBar
        Me.pnlDummy.Size = New System.Drawing.Size(602, 10)
        Me.pnlDummy.TabIndex = 3
        '
        'KryptonBorderEdge7
        '
        Me.KryptonBorderEdge7.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonBorderEdge7.Location = New System.Drawing.Point(1, 0)
        Me.KryptonBorderEdge7.Name = "KryptonBorderEdge7"
        Me.KryptonBorderEdge7.Size = New System.Drawing.Size(600, 1)
        Me.KryptonBorderEdge7.Text = "KryptonBorderEdge1"
        '
        'KryptonBorderEdge4
        '
        Me.KryptonBorderEdge4.Dock = System.Windows.Forms.DockStyle.Right
        Me.KryptonBorderEdge4.Location = New System.Drawing.Point(601, 0)
        Me.KryptonBorderEdge4.Name = "KryptonBorderEdge4"
        Me.KryptonBorderEdge4.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.KryptonBorderEdge4.Size = New System.Drawing.Size(1, 10)
        Me.KryptonBorderEdge4.Text = "KryptonBorderEdge4"
        '
        'KryptonBorderEdge3
        '
        Me.KryptonBorderEdge3.Dock = System.Windows.Forms.DockStyle.Left
        Me.KryptonBorderEdge3.Location = New System.Drawing.Point(0, 0)
        Me.KryptonBorderEdge3.Name = "KryptonBorderEdge3"
        Me.KryptonBorderEdge3.Orientation = System.Windows.Forms.Orientation.Vertical
        Me.KryptonBorderEdge3.Size = New System.Drawing.Size(1, 10)
        Me.KryptonBorderEdge3.Text = "KryptonBorderEdge3"
        '
        'pnlDummy2
        '
        Me.pnlDummy2.Controls.Add(Me.brdTop)
        Me.pnlDummy2.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlDummy2.Location = New System.Drawing.Point(0, 54)
        Me.pnlDummy2.Name = "pnlDummy2"
        Me.pnlDummy2.Size = New System.Drawing.Size(602, 10)
        Me.pnlDummy2.TabIndex = 4
        '
        'brdTop
        '
        Me.brdTop.Dock = System.Windows.Forms.DockStyle.Top
        Me.brdTop.Location = New System.Drawing.Point(0, 0)
        Me.brdTop.Name = "brdTop"
        Me.brdTop.Size = New System.Drawing.Size(602, 1)
        Me.brdTop.Text = "KryptonBorderEdge1"
        '
        'pnlHolder
        '
        Me.pnlHolder.Controls.Add(Me.pnlDummy2)
        Me.pnlHolder.Controls.Add(Me.pnlTop)
        Me.pnlHolder.Controls.Add(Me.pnlSettings)
        Me.pnlHolder.Controls.Add(Me.pnlDummy)
        Me.pnlHolder.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlHolder.Location = New System.Drawing.Point(0, 0)
        Me.pnlHolder.Name = "pnlHolder"
        Me.pnlHolder.PanelBackStyle = ComponentFactory.Krypton.Toolkit.PaletteBackStyle.ControlToolBar
        Me.pnlHolder.Size = New System.Drawing.Size(602, 63)
        Me.pnlHolder.TabIndex = 5
        '
        'imgWunderground
        '
        Me.imgWunderground.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.imgWunderground.BackColor = System.Drawing.Color.White
        Me.imgWunderground.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.imgWunderground.Cursor = System.Windows.Forms.Cursors.Hand
        Me.imgWunderground.Image = CType(resources.GetObject("imgWunderground.Image"), System.Drawing.Image)
        Me.imgWunderground.Location = New System.Drawing.Point(552, 0)
        Me.imgWunderground.Name = "imgWunderground"
        Me.imgWunderground.Size = New System.Drawing.Size(50, 26)
        Me.imgWunderground.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.imgWunderground.TabIndex = 11
        Me.imgWunderground.TabStop = False
        Me.ttpWunderground.SetToolTip(Me.imgWunderground, "Powered by Wunderground.com RSS")
        '
        'PropertySheet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.imgWunderground)
        Me.Controls.Add(Me.pnlWeather)
        Me.Controls.Add(Me.pnlHolder)
        Me.Name = "PropertySheet"
        Me.Size = New System.Drawing.Size(602, 238)
        CType(Me.pnlTop, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlTop.ResumeLayout(False)
        Me.pnlTop.PerformLayout()
        CType(Me.cboProperty, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlWeather, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pnlSettings, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlSettings.ResumeLayout(False)
        Me.pnlSettings.PerformLayout()
        CType(Me.pnlDummy, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDummy.ResumeLayout(False)
        Me.pnlDummy.PerformLayout()
        CType(Me.pnlDummy2, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlDummy2.ResumeLayout(False)
        Me.pnlDummy2.PerformLayout()
        CType(Me.pnlHolder, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnlHolder.ResumeLayout(False)
        CType(Me.imgWunderground, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents pnlTop As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents lnkAdd As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents pnlWeather As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents cboProperty As ComponentFactory.Krypton.Toolkit.KryptonComboBox
    Friend WithEvents lnkData As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents pnlSettings As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents txtCityCode As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents lblCityCode As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents pnlDummy As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents pnlDummy2 As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents brdTop As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents pnlHolder As ComponentFactory.Krypton.Toolkit.KryptonPanel
    Friend WithEvents KryptonBorderEdge6 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonBorderEdge2 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonBorderEdge5 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonBorderEdge1 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonBorderEdge7 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonBorderEdge4 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents KryptonBorderEdge3 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
    Friend WithEvents imgWunderground As System.Windows.Forms.PictureBox
    Friend WithEvents ttpWunderground As System.Windows.Forms.ToolTip
End Class
