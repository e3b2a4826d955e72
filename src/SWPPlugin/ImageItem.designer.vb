<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ImageItem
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
		Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ImageItem))
		Me.imgPreview = New System.Windows.Forms.PictureBox
		Me.lnkDelete = New System.Windows.Forms.LinkLabel
		Me.brd2 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
		Me.brd3 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
		Me.brd4 = New ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
		Me.lnkDetails = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
		Me.gccOptions = New SWPPlugin.GlassColorController
		Me.fileFile = New SWPPlugin.FileSelector
		Me.lnkApplyToAll = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
		CType(Me.imgPreview, System.ComponentModel.ISupportInitialize).BeginInit()
		Me.SuspendLayout()
		'
		'imgPreview
		'
		Me.imgPreview.Image = CType(resources.GetObject("imgPreview.Image"), System.Drawing.Image)
		Me.imgPreview.Location = New System.Drawing.Point(6, 8)
		Me.imgPreview.Name = "imgPreview"
		Me.imgPreview.Size = New System.Drawing.Size(41, 37)
		Me.imgPreview.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
		Me.imgPreview.TabIndex = 1
		Me.imgPreview.TabStop = False
		'
		'lnkDelete
		'
		Me.lnkDelete.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lnkDelete.AutoSize = True
		Me.lnkDelete.Location = New System.Drawing.Point(461, 11)
		Me.lnkDelete.Name = "lnkDelete"
		Me.lnkDelete.Size = New System.Drawing.Size(47, 13)
		Me.lnkDelete.TabIndex = 4
		Me.lnkDelete.TabStop = True
		Me.lnkDelete.Text = "Remove"
		'
		'brd2
		'
		Me.brd2.Dock = System.Windows.Forms.DockStyle.Bottom
		Me.brd2.Location = New System.Drawing.Point(0, 55)
		Me.brd2.Name = "brd2"
		Me.brd2.Size = New System.Drawing.Size(518, 1)
		Me.brd2.Text = "KryptonBorderEdge1"
		'
		'brd3
		'
		Me.brd3.Dock = System.Windows.Forms.DockStyle.Left
		Me.brd3.Location = New System.Drawing.Point(0, 0)
		Me.brd3.Name = "brd3"
		Me.brd3.Orientation = System.Windows.Forms.Orientation.Vertical
		Me.brd3.Size = New System.Drawing.Size(1, 55)
		Me.brd3.Text = "KryptonBorderEdge1"
		'
		'brd4
		'
		Me.brd4.Dock = System.Windows.Forms.DockStyle.Right
		Me.brd4.Location = New System.Drawing.Point(517, 0)
		Me.brd4.Name = "brd4"
		Me.brd4.Orientation = System.Windows.Forms.Orientation.Vertical
		Me.brd4.Size = New System.Drawing.Size(1, 55)
		Me.brd4.Text = "KryptonBorderEdge1"
		'
		'lnkDetails
		'
		Me.lnkDetails.Location = New System.Drawing.Point(53, 32)
		Me.lnkDetails.Name = "lnkDetails"
		Me.lnkDetails.Size = New System.Drawing.Size(119, 20)
		Me.lnkDetails.TabIndex = 6
		Me.lnkDetails.Values.Text = "Show Glass Options"
		'
		'gccOptions
		'
		Me.gccOptions.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.gccOptions.Brightness = 15
		Me.gccOptions.GlassCustomColor = System.Drawing.SystemColors.Control
		Me.gccOptions.Location = New System.Drawing.Point(6, 58)
		Me.gccOptions.Name = "gccOptions"
		Me.gccOptions.Opacity = 15
		Me.gccOptions.Saturation = 15
		Me.gccOptions.Size = New System.Drawing.Size(505, 111)
		Me.gccOptions.TabIndex = 10
		Me.gccOptions.UseAeroColorization = False
		Me.gccOptions.UseCustomColor = False
		Me.gccOptions.UseImageColor = False
		Me.gccOptions.UseRandomColors = False
		Me.gccOptions.Wallpaper = Nothing
		'
		'fileFile
		'
		Me.fileFile.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
					Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.fileFile.FileName = ""
		Me.fileFile.Location = New System.Drawing.Point(53, 8)
		Me.fileFile.MaximumSize = New System.Drawing.Size(100000, 20)
		Me.fileFile.MinimumSize = New System.Drawing.Size(2, 20)
		Me.fileFile.Name = "fileFile"
		Me.fileFile.Size = New System.Drawing.Size(401, 20)
		Me.fileFile.TabIndex = 3
		'
		'lnkApplyToAll
		'
		Me.lnkApplyToAll.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
		Me.lnkApplyToAll.Location = New System.Drawing.Point(380, 32)
		Me.lnkApplyToAll.Name = "lnkApplyToAll"
		Me.lnkApplyToAll.Size = New System.Drawing.Size(74, 20)
		Me.lnkApplyToAll.TabIndex = 14
		Me.lnkApplyToAll.Values.Text = "Apply to All"
		'
		'ImageItem
		'
		Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
		Me.BackColor = System.Drawing.Color.White
		Me.Controls.Add(Me.lnkApplyToAll)
		Me.Controls.Add(Me.gccOptions)
		Me.Controls.Add(Me.lnkDetails)
		Me.Controls.Add(Me.brd4)
		Me.Controls.Add(Me.brd3)
		Me.Controls.Add(Me.brd2)
		Me.Controls.Add(Me.lnkDelete)
		Me.Controls.Add(Me.fileFile)
		Me.Controls.Add(Me.imgPreview)
		Me.Name = "ImageItem"
		Me.Size = New System.Drawing.Size(518, 56)
		CType(Me.imgPreview, System.ComponentModel.ISupportInitialize).EndInit()
		Me.ResumeLayout(False)
		Me.PerformLayout()

	End Sub
	Friend WithEvents brdBottom As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
	Friend WithEvents brdTop As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
	Friend WithEvents lnkRemove As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
	Friend WithEvents brd1 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
	Private WithEvents imgPreview As System.Windows.Forms.PictureBox
	Private WithEvents fileFile As SWPPlugin.FileSelector
	Private WithEvents lnkDelete As System.Windows.Forms.LinkLabel
	Private WithEvents brd2 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
	Private WithEvents brd3 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
	Private WithEvents brd4 As ComponentFactory.Krypton.Toolkit.KryptonBorderEdge
	Private WithEvents lnkDetails As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
	Friend WithEvents gccOptions As SWPPlugin.GlassColorController
	Private WithEvents lnkApplyToAll As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel

End Class
