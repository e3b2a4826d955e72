<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAbout
    Inherits System.Windows.Forms.Form

    'Форма переопределяет dispose для очистки списка компонентов.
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

    'Является обязательной для конструктора форм Windows Forms
    Private components As System.ComponentModel.IContainer

    'Примечание: следующая процедура является обязательной для конструктора форм Windows Forms
    'Для ее изменения используйте конструктор форм Windows Form.  
    'Не изменяйте ее в редакторе исходного кода.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmAbout))
        Me.lblVersion = New ComponentFactory.Krypton.Toolkit.KryptonLabel()
        Me.KryptonWrapLabel1 = New ComponentFactory.Krypton.Toolkit.KryptonWrapLabel()
        Me.KryptonHeader1 = New ComponentFactory.Krypton.Toolkit.KryptonHeader()
        Me.lblDisclaimer = New ComponentFactory.Krypton.Toolkit.KryptonWrapLabel()
        Me.cmdClose = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.cmdWebpage = New ComponentFactory.Krypton.Toolkit.KryptonButton()
        Me.lblOtherProducts = New ComponentFactory.Krypton.Toolkit.KryptonWrapLabel()
        Me.lnkFI = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.lnkIW = New ComponentFactory.Krypton.Toolkit.KryptonLinkLabel()
        Me.ttpLinks = New System.Windows.Forms.ToolTip(Me.components)
        Me.imgIcon = New System.Windows.Forms.PictureBox()
        CType(Me.imgIcon, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(2, 33)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(32, 13)
        Me.lblVersion.StateCommon.ShortText.Font = New System.Drawing.Font("Microsoft Sans Serif", 6.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblVersion.TabIndex = 1
        Me.lblVersion.Values.Text = "v. 1***"
        '
        'KryptonWrapLabel1
        '
        Me.KryptonWrapLabel1.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.KryptonWrapLabel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.KryptonWrapLabel1.Location = New System.Drawing.Point(40, 272)
        Me.KryptonWrapLabel1.Name = "KryptonWrapLabel1"
        Me.KryptonWrapLabel1.Size = New System.Drawing.Size(221, 15)
        Me.KryptonWrapLabel1.Text = "Copyright John ""Jdev"" Doe 2010"
        '
        'KryptonHeader1
        '
        Me.KryptonHeader1.Dock = System.Windows.Forms.DockStyle.Top
        Me.KryptonHeader1.Location = New System.Drawing.Point(0, 0)
        Me.KryptonHeader1.Name = "KryptonHeader1"
        Me.KryptonHeader1.Size = New System.Drawing.Size(306, 31)
        Me.KryptonHeader1.TabIndex = 3
        Me.KryptonHeader1.Values.Description = "Smart Wallpaper Extended"
        Me.KryptonHeader1.Values.Heading = "Swex"
        Me.KryptonHeader1.Values.Image = CType(resources.GetObject("KryptonHeader1.Values.Image"), System.Drawing.Image)
        '
        'lblDisclaimer
        '
        Me.lblDisclaimer.AutoSize = False
        Me.lblDisclaimer.Font = New System.Drawing.Font("Segoe UI", 9.0!)
        Me.lblDisclaimer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.lblDisclaimer.Location = New System.Drawing.Point(111, 52)
        Me.lblDisclaimer.Name = "lblDisclaimer"
        Me.lblDisclaimer.Size = New System.Drawing.Size(195, 96)
        Me.lblDisclaimer.Text = "Program author does not take any responsibility for" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "third-party code (a" & _
            "dditional and unofficial plug-ins)"
        Me.lblDisclaimer.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'cmdClose
        '
        Me.cmdClose.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cmdClose.Location = New System.Drawing.Point(166, 309)
        Me.cmdClose.Name = "cmdClose"
        Me.cmdClose.Size = New System.Drawing.Size(128, 27)
        Me.cmdClose.TabIndex = 6
        Me.cmdClose.Values.Text = "Close"
        '
        'cmdWebpage
        '
        Me.cmdWebpage.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.cmdWebpage.Location = New System.Drawing.Point(12, 309)
        Me.cmdWebpage.Name = "cmdWebpage"
        Me.cmdWebpage.Size = New System.Drawing.Size(128, 27)
        Me.cmdWebpage.TabIndex = 7
        Me.ttpLinks.SetToolTip(Me.cmdWebpage, "Go to http:\\www.vendor.example\swex\")
        Me.cmdWebpage.Values.Text = "Visit Webpage"
        '
        'lblOtherProducts
        '
        Me.lblOtherProducts.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblOtherProducts.ForeColor = System.Drawing.Color.FromArgb(CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer), CType(CType(59, Byte), Integer))
        Me.lblOtherProducts.Location = New System.Drawing.Point(35, 168)
        Me.lblOtherProducts.Name = "lblOtherProducts"
        Me.lblOtherProducts.Size = New System.Drawing.Size(179, 13)
        Me.lblOtherProducts.StateCommon.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(204, Byte))
        Me.lblOtherProducts.Text = "Our other Products (freeware):"
        '
        'lnkFI
        '
        Me.lnkFI.Location = New System.Drawing.Point(67, 186)
        Me.lnkFI.Name = "lnkFI"
        Me.lnkFI.Size = New System.Drawing.Size(74, 20)
        Me.lnkFI.TabIndex = 10
        Me.ttpLinks.SetToolTip(Me.lnkFI, "Go to http:\\www.vendor.example\fi\")
        Me.lnkFI.Values.Text = "FileImaging"
        '
        'lnkIW
        '
        Me.lnkIW.Location = New System.Drawing.Point(67, 212)
        Me.lnkIW.Name = "lnkIW"
        Me.lnkIW.Size = New System.Drawing.Size(209, 20)
        Me.lnkIW.TabIndex = 11
        Me.ttpLinks.SetToolTip(Me.lnkIW, "Go to http:\\www.vendor.example\inwatch\")
        Me.lnkIW.Values.Text = "InWatch (for Windows and MacOSX)"
        '
        'imgIcon
        '
        Me.imgIcon.Image = CType(resources.GetObject("imgIcon.Image"), System.Drawing.Image)
        Me.imgIcon.Location = New System.Drawing.Point(2, 52)
        Me.imgIcon.Name = "imgIcon"
        Me.imgIcon.Size = New System.Drawing.Size(103, 96)
        Me.imgIcon.SizeMode = System.Windows.Forms.PictureBoxSizeMode.Zoom
        Me.imgIcon.TabIndex = 15
        Me.imgIcon.TabStop = False
        '
        'frmAbout
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(306, 348)
        Me.ControlBox = False
        Me.Controls.Add(Me.imgIcon)
        Me.Controls.Add(Me.lnkIW)
        Me.Controls.Add(Me.lnkFI)
        Me.Controls.Add(Me.lblOtherProducts)
        Me.Controls.Add(Me.cmdWebpage)
        Me.Controls.Add(Me.cmdClose)
        Me.Controls.Add(Me.lblDisclaimer)
        Me.Controls.Add(Me.KryptonHeader1)
        Me.Controls.Add(Me.KryptonWrapLabel1)
        Me.Controls.Add(Me.lblVersion)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Name = "frmAbout"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "About Swex"
        CType(Me.imgIcon, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblVersion As ComponentFactory.Krypton.Toolkit.KryptonLabel
    Friend WithEvents KryptonWrapLabel1 As ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
    Friend WithEvents KryptonHeader1 As ComponentFactory.Krypton.Toolkit.KryptonHeader
    Friend WithEvents lblDisclaimer As ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
    Friend WithEvents cmdClose As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents cmdWebpage As ComponentFactory.Krypton.Toolkit.KryptonButton
    Friend WithEvents lblOtherProducts As ComponentFactory.Krypton.Toolkit.KryptonWrapLabel
    Friend WithEvents lnkFI As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents lnkIW As ComponentFactory.Krypton.Toolkit.KryptonLinkLabel
    Friend WithEvents ttpLinks As System.Windows.Forms.ToolTip
    Friend WithEvents imgIcon As System.Windows.Forms.PictureBox
End Class
