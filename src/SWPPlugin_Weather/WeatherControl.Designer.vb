<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class WeatherControl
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(WeatherControl))
        Dim GlassColorizationOptions1 As SWPPlugin.IPlugin.GlassColorizationOptions = New SWPPlugin.IPlugin.GlassColorizationOptions()
        Me.cndWeather = New SWPPlugin.ConditionControl()
        Me.fileWeather = New SWPPlugin.ImageItem()
        Me.SuspendLayout()
        '
        'cndWeather
        '
        Me.cndWeather.Action = SWPPlugin.IPlugin.ICondition.CompareAction.Equal
        Me.cndWeather.Actions = CType(resources.GetObject("cndWeather.Actions"), System.Collections.Generic.List(Of SWPPlugin.IPlugin.ICondition.CompareAction))
        Me.cndWeather.Dock = System.Windows.Forms.DockStyle.Top
        Me.cndWeather.Image = Nothing
        Me.cndWeather.ListMode = False
        Me.cndWeather.Location = New System.Drawing.Point(0, 0)
        Me.cndWeather.MaximumSize = New System.Drawing.Size(10000, 22)
        Me.cndWeather.MinimumSize = New System.Drawing.Size(300, 22)
        Me.cndWeather.Name = "cndWeather"
        Me.cndWeather.Property = Nothing
        Me.cndWeather.Size = New System.Drawing.Size(573, 22)
        Me.cndWeather.TabIndex = 0
        Me.cndWeather.Title = "<property>"
        Me.cndWeather.Value = ""
        Me.cndWeather.Values = CType(resources.GetObject("cndWeather.Values"), System.Collections.Generic.List(Of SWPPlugin.ConditionControl.ConditionValue))
        '
        'fileWeather
        '
        Me.fileWeather.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.fileWeather.BackColor = System.Drawing.Color.White
        Me.fileWeather.Location = New System.Drawing.Point(0, 22)
        Me.fileWeather.Name = "fileWeather"
        GlassColorizationOptions1.Brightness = CType(15, Byte)
        GlassColorizationOptions1.GlassCustomColor = System.Drawing.SystemColors.Control
        GlassColorizationOptions1.Opacity = CType(15, Byte)
        GlassColorizationOptions1.Saturation = CType(15, Byte)
        GlassColorizationOptions1.UseAeroColorization = False
        GlassColorizationOptions1.UseCustomColor = False
        GlassColorizationOptions1.UseImageColor = False
        GlassColorizationOptions1.UseRandomColors = False
        Me.fileWeather.Options = GlassColorizationOptions1
        Me.fileWeather.ShowRemoveLink = True
        Me.fileWeather.Size = New System.Drawing.Size(573, 56)
        Me.fileWeather.TabIndex = 1
        Me.fileWeather.Wallpaper = ""
        '
        'WeatherControl
        '
        Me.Controls.Add(Me.fileWeather)
        Me.Controls.Add(Me.cndWeather)
        Me.Name = "WeatherControl"
        Me.Size = New System.Drawing.Size(573, 78)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cndWeather As SWPPlugin.ConditionControl
    Friend WithEvents fileWeather As SWPPlugin.ImageItem

End Class
