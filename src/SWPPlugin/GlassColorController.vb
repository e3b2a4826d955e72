' A user control for picking how the glass color is chosen: a custom color from a dialog, a color
' taken from a wallpaper image, or random colors, plus opacity, saturation and brightness sliders.
' Its properties keep no state of their own beyond the wallpaper path; they read and write the
' check boxes, track bars and color button directly. The custom color lives in the button's Tag
' and is shown as a small swatch image on the button. The check box handlers share one flag so
' that changing one box can flip the others without them reacting in turn, and they keep exactly
' one color mode checked.
Imports ComponentFactory.Krypton.Toolkit
Imports System.Drawing.Imaging
Public Class GlassColorController
    Private pty_Wallpaper As String
#Region "Property gets"
    Public Property Wallpaper() As String
        Get
            Return pty_Wallpaper
        End Get
        Set(ByVal value As String)
            pty_Wallpaper = value
            ' In Visual Basic a Nothing string also equals String.Empty, so a null path takes this
            ' branch too; the custom color is then left as it was.
            If value = String.Empty Then
                pnlColor.BackColor = Color.Transparent
            Else
                ' The Using block disposes the image as soon as its color has been read.
                Using WallpaperImage As Image = Image.FromFile(value)
                    pnlColor.BackColor = [Shared].GetMotiveColor(WallpaperImage)
                End Using
                ' Setting a wallpaper replaces any color the user had picked with the wallpaper's
                ' color, and the swatch on the button is redrawn through the GlassCustomColor
                ' setter.
                GlassCustomColor = pnlColor.BackColor
            End If
        End Set
    End Property
    Public Property UseImageColor() As Boolean
        Get
            Return chkImageColor.Checked
        End Get
        Set(ByVal value As Boolean)
            chkImageColor.Checked = value
        End Set
    End Property
    Public Property UseAeroColorization() As Boolean
        Get
            Return chkUseAero.Checked
        End Get
        Set(ByVal value As Boolean)
            chkUseAero.Checked = value
        End Set
    End Property
    Public Property UseCustomColor() As Boolean
        Get
            Return chkCustomColor.Checked
        End Get
        Set(ByVal value As Boolean)
            chkCustomColor.Checked = value
        End Set
    End Property
    Public Property UseRandomColors() As Boolean
        Get
            Return chkRandom.Checked
        End Get
        Set(ByVal value As Boolean)
            chkRandom.Checked = value
        End Set
    End Property
    Public Property Opacity() As Integer
        Get
            Return trkOpacity.Value
        End Get
        Set(ByVal value As Integer)
            ' Values outside 0 to 100 are rejected here before they reach the track bar; the same
            ' check guards Saturation and Brightness.
            If value < 0 Or value > 100 Then Throw New ArgumentException("Opacity must be between 0 and 100", "value")
            trkOpacity.Value = value
        End Set
    End Property
    Public Property Saturation() As Integer
        Get
            Return trkSaturation.Value
        End Get
        Set(ByVal value As Integer)
            If value < 0 Or value > 100 Then Throw New ArgumentException("Saturation must be between 0 and 100", "value")
            trkSaturation.Value = value
        End Set
    End Property
    Public Property Brightness() As Integer
        Get
            Return trkBrightness.Value
        End Get
        Set(ByVal value As Integer)
            If value < 0 Or value > 100 Then Throw New ArgumentException("Brightness must be between 0 and 100", "value")
            trkBrightness.Value = value
        End Set
    End Property
    Public Property GlassCustomColor() As Color
        Get
            Try
                ' Tag holds the color boxed as an object; when it is unset, or holds something
                ' that is not a Color, the getter returns Color.Empty instead of failing.
                If cmdColor.Tag Is Nothing Then Return Color.Empty
            Catch ex As Exception
                Return Color.Empty
            End Try
            Try
                Return CType(cmdColor.Tag, Color)
            Catch
                Return Color.Empty
            End Try
        End Get
        Set(ByVal value As Color)
            cmdColor.Tag = value
            ' The old swatch is disposed only after the new one is in place, so the button never
            ' shows a disposed image.
            Dim OldBlock As Image = cmdColor.Values.Image
            cmdColor.Values.Image = GetColorBlock(value)
            If OldBlock IsNot Nothing Then OldBlock.Dispose()
        End Set
    End Property
#End Region
#Region "Events"
    ''' <summary>
    ''' While True, the three mode check box handlers skip their cross-updates, so one handler's
    ''' changes do not set off the others.
    ''' </summary>
    Private _fIgnoreCheckedChanged As Boolean = False
    Private Sub chkUseAero_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUseAero.CheckedChanged
        _fIgnoreCheckedChanged = True
        chkCustomColor.Enabled = sender.Checked
        chkImageColor.Enabled = sender.Checked
        chkRandom.Enabled = sender.Checked
        lblOpacity.Enabled = sender.Checked
        trkOpacity.Enabled = sender.Checked
        cmdColor.Enabled = sender.Checked
        lblSaturation.Enabled = sender.Checked
        trkSaturation.Enabled = sender.Checked
        lblBrightness.Enabled = sender.Checked
        trkBrightness.Enabled = sender.Checked
        ' The wallpaper color panel is enabled only when Aero colorization is on and a wallpaper
        ' path is set.
        pnlColor.Enabled = sender.Checked And Wallpaper IsNot Nothing
        _fIgnoreCheckedChanged = False
        ' The flag is already cleared, so forcing the custom box on runs its handler in full.
        If chkCustomColor.Checked = False And chkImageColor.Checked = False And chkRandom.Checked = False Then chkCustomColor.Checked = True
    End Sub
    Private Sub chkCustomColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCustomColor.CheckedChanged
        ' This runs before the flag check, so the color button follows its box even when another
        ' handler changes it.
        cmdColor.Enabled = sender.Checked
        If _fIgnoreCheckedChanged Then Return
        _fIgnoreCheckedChanged = True
        If sender.Checked Then
            ' Example: ticking the image box unchecks the custom box; the custom handler disables
            ' the color button and then returns early because the flag is set.
            chkImageColor.Checked = Not sender.Checked
            chkRandom.Checked = Not sender.Checked
        End If
        ' Unchecking the only checked box ticks it again, so one mode always stays selected; the
        ' handler this fires returns early.
        If chkCustomColor.Checked = False And chkImageColor.Checked = False And chkRandom.Checked = False Then sender.Checked = True
        _fIgnoreCheckedChanged = False
    End Sub
    Private Sub chkImageColor_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkImageColor.CheckedChanged
        pnlColor.Enabled = sender.Checked
        If _fIgnoreCheckedChanged Then Return
        _fIgnoreCheckedChanged = True
        If sender.Checked Then
            chkCustomColor.Checked = Not sender.Checked
            chkRandom.Checked = Not sender.Checked
        End If
        If chkCustomColor.Checked = False And chkImageColor.Checked = False And chkRandom.Checked = False Then sender.Checked = True
        _fIgnoreCheckedChanged = False
    End Sub
    Private Sub chkRandom_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkRandom.CheckedChanged
        If _fIgnoreCheckedChanged Then Return
        _fIgnoreCheckedChanged = True
        If sender.Checked Then
            chkCustomColor.Checked = Not sender.Checked
            chkImageColor.Checked = Not sender.Checked
        End If
        If chkCustomColor.Checked = False And chkImageColor.Checked = False And chkRandom.Checked = False Then sender.Checked = True
        _fIgnoreCheckedChanged = False
    End Sub
    Private Sub GlassColorController_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In the designer the language entries are not loaded and the labels keep their
        ' design-time text.
        If DesignMode Then Return
        InitializeLanguage()
        chkCustomColor.Text = MyLanguage.Entry("GCC_UseCustomColor").DisplayName
        chkImageColor.Text = MyLanguage.Entry("GCC_UseImageColor").DisplayName
        chkRandom.Text = MyLanguage.Entry("GCC_UseRandomColors").DisplayName
        chkUseAero.Text = MyLanguage.Entry("GCC_UseAeroColorization").DisplayName
        lblBrightness.Text = MyLanguage.Entry("GCC_Brightness").DisplayName
        lblOpacity.Text = MyLanguage.Entry("GCC_Opacity").DisplayName
        lblSaturation.Text = MyLanguage.Entry("GCC_Saturation").DisplayName
    End Sub

    ''' <summary>
    ''' Fills a 25 by 12 bitmap one pixel at a time, which is 300 SetPixel calls; the caller owns
    ''' the result, and the GlassCustomColor setter disposes the previous one.
    ''' </summary>
    Private Function GetColorBlock(ByVal clr As Color) As Bitmap
        Dim intX As Int16
        Dim intY As Int16
        intX = 25
        intY = 12
        Dim retBmp As Bitmap = New Bitmap(intX, intY)
        For currX As Int16 = 0 To intX - 1
            For currY As Int16 = 0 To intY - 1
                retBmp.SetPixel(currX, currY, clr)
            Next
        Next
        Return retBmp
    End Function

    Private Sub cmdColor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdColor.Click
        Using dlgColor As New ColorDialog()
            dlgColor.Color = GlassCustomColor
            ' Any result other than Cancel applies the chosen color, which also replaces the
            ' swatch.
            If (dlgColor.ShowDialog() <> System.Windows.Forms.DialogResult.Cancel) Then _
                GlassCustomColor = dlgColor.Color
        End Using
    End Sub
#End Region
End Class
