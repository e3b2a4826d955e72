<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FileSelector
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FileSelector))
        Me.txtFileName = New ComponentFactory.Krypton.Toolkit.KryptonTextBox
        Me.cmdChoose = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny
        Me.cmdClear = New ComponentFactory.Krypton.Toolkit.ButtonSpecAny
        Me.SuspendLayout()
        '
        'txtFileName
        '
        Me.txtFileName.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.txtFileName.ButtonSpecs.AddRange(New ComponentFactory.Krypton.Toolkit.ButtonSpecAny() {Me.cmdChoose, Me.cmdClear})
        Me.txtFileName.Location = New System.Drawing.Point(0, 0)
        Me.txtFileName.Name = "txtFileName"
        Me.txtFileName.ReadOnly = True
        Me.txtFileName.Size = New System.Drawing.Size(516, 20)
        Me.txtFileName.TabIndex = 0
        Me.txtFileName.WordWrap = False
        '
        'cmdChoose
        '
        Me.cmdChoose.Image = CType(resources.GetObject("cmdChoose.Image"), System.Drawing.Image)
        Me.cmdChoose.ToolTipBody = "Choose a File..."
        Me.cmdChoose.UniqueName = "D122F8DAF21A49652B8C042FD013BB28"
        '
        'cmdClear
        '
        Me.cmdClear.Image = CType(resources.GetObject("cmdClear.Image"), System.Drawing.Image)
        Me.cmdClear.UniqueName = "55676E7C114F47DD23AF64B89E9EBC6A"
        '
        'FileSelector
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.Controls.Add(Me.txtFileName)
        Me.MaximumSize = New System.Drawing.Size(100000, 20)
        Me.MinimumSize = New System.Drawing.Size(2, 20)
        Me.Name = "FileSelector"
        Me.Size = New System.Drawing.Size(516, 20)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Private WithEvents txtFileName As ComponentFactory.Krypton.Toolkit.KryptonTextBox
    Friend WithEvents cmdChoose As ComponentFactory.Krypton.Toolkit.ButtonSpecAny
    Friend WithEvents cmdClear As ComponentFactory.Krypton.Toolkit.ButtonSpecAny

End Class
