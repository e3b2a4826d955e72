Imports System.IO
Imports ComponentFactory.Krypton.Toolkit
Imports SWPPlugin
Imports Xunit
Imports CompareAction = SWPPlugin.IPlugin.ICondition.CompareAction

''' <summary>
''' A library control in a shown form, with a profile of its own.
''' </summary>
Public MustInherit Class HostedControlTest(Of T As {Control, New})
    Implements IDisposable

    ''' <summary>
    ''' Fields are set up in declaration order: the profile is switched before the control is built,
    ''' and the form is made only once the control exists.
    ''' </summary>
    Protected ReadOnly _profile As String = Profile.UseNew()
    Protected ReadOnly _control As New T
    Private ReadOnly _form As Form = Ui.Host(_control)

    ''' <summary>
    ''' The form and its control go first, so nothing still shown uses the profile folder when it is
    ''' deleted.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
        Profile.Remove(_profile)
    End Sub
End Class

Public Class ConditionControlTests
    Inherits HostedControlTest(Of ConditionControl)

    ''' <summary>
    ''' Looks up the private context menu by member name and treats its first item as the group of
    ''' action items, whose Tag holds each CompareAction; when no item carries the action, nothing
    ''' is clicked and Action stays as it was.
    ''' </summary>
    Private Sub Choose(ByVal action As CompareAction)
        Dim menu As KryptonContextMenu = Ui.Member(Of KryptonContextMenu)(_control, "cmnuActions")
        For Each item As KryptonContextMenuItem In DirectCast(menu.Items(0), KryptonContextMenuItems).Items
            If CType(item.Tag, CompareAction) = action Then item.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub OnlyTheRangeActionsShowTheSecondValue()
        ' Between and NotBetween are the only range actions offered here, so they alone should
        ' show the second value and the "and" label.
        _control.Actions = New List(Of CompareAction) From {CompareAction.Equal, CompareAction.MoreThan, CompareAction.Between, CompareAction.NotBetween}
        Dim secondValue As KryptonLinkLabel = Ui.Find(Of KryptonLinkLabel)(_control, "lnkValue2")
        Dim andLabel As KryptonLabel = Ui.Find(Of KryptonLabel)(_control, "lblAnd")

        Choose(CompareAction.Between)
        Assert.Equal(CompareAction.Between, _control.Action)
        ' And and Or are not short-circuited, so both labels' visibility is read on every assert.
        Assert.True(secondValue.Visible And andLabel.Visible)
        Choose(CompareAction.MoreThan)
        Assert.Equal(CompareAction.MoreThan, _control.Action)
        Assert.False(secondValue.Visible Or andLabel.Visible)
        Choose(CompareAction.NotBetween)
        Assert.True(secondValue.Visible And andLabel.Visible)
    End Sub

    <Fact>
    Public Sub InListModeTheValueIsTheChosenItemsEditValue()
        ' Each ConditionValue takes the shown text first and the edit value second, so setting
        ' Value to "Overcast" selects the item shown as "Grey".
        _control.ListMode = True
        _control.Values = New List(Of ConditionControl.ConditionValue) From {
            New ConditionControl.ConditionValue("Clear sky", "Clear"), New ConditionControl.ConditionValue("Grey", "Overcast")}
        Dim list As KryptonComboBox = Ui.Find(Of KryptonComboBox)(_control, "cboValue")

        _control.Value = "Overcast"
        Assert.Equal("Grey", list.Text)
        Assert.Equal("Overcast", _control.Value)
        ' A value that matches no item clears the selection, and Value then reads back as empty
        ' rather than as "Hail".
        _control.Value = "Hail"
        Assert.Equal(-1, list.SelectedIndex)
        Assert.Equal(String.Empty, _control.Value)
        _control.Value = String.Empty
        Assert.Equal(-1, list.SelectedIndex)
        _control.Value2 = String.Empty
        Assert.Equal(-1, Ui.Find(Of KryptonComboBox)(_control, "cboValue2").SelectedIndex)
    End Sub
End Class

Public Class GlassColorControllerTests
    Inherits HostedControlTest(Of GlassColorController)

    <Fact>
    Public Sub OneColourSourceStaysChecked()
        ' The colour sources act like radio buttons: right after Aero is switched on, custom
        ' colour is the checked source, each later source unchecks the others, and unchecking the
        ' only checked source leaves it checked.
        _control.UseAeroColorization = True
        Assert.True(_control.UseCustomColor)
        _control.UseImageColor = True
        Assert.False(_control.UseCustomColor Or _control.UseRandomColors)
        _control.UseRandomColors = True
        Assert.False(_control.UseCustomColor Or _control.UseImageColor)
        _control.UseRandomColors = False
        Assert.True(_control.UseRandomColors)
    End Sub

    <Fact>
    Public Sub LevelsOutside0To100AreRefused()
        ' 100 is the top of the allowed range; each refused set throws and leaves the old value,
        ' which is why Opacity still reads 100 at the end.
        _control.Opacity = 100
        Assert.Throws(Of ArgumentException)(Sub() _control.Opacity = 101)
        Assert.Throws(Of ArgumentException)(Sub() _control.Saturation = -1)
        Assert.Throws(Of ArgumentException)(Sub() _control.Brightness = 101)
        Assert.Equal(100, _control.Opacity)
    End Sub

    <Fact>
    Public Sub TheWallpaperGivesItsColour()
        ' Black is set first, so the assert proves the wallpaper replaced it; a one-colour image
        ' averages to that colour, and ToArgb is compared because Color equality also weighs how
        ' the colour was made.
        _control.GlassCustomColor = Color.Black
        _control.Wallpaper = Ui.SolidImage(Path.Combine(_profile, "wall.bmp"), Color.FromArgb(40, 120, 200), Imaging.ImageFormat.Bmp)
        Assert.Equal(Color.FromArgb(40, 120, 200).ToArgb(), _control.GlassCustomColor.ToArgb())
    End Sub
End Class

Public Class FileSelectorTests
    Inherits HostedControlTest(Of FileSelector)

    <Fact>
    Public Sub ShowsTheBareNameAndClears()
        Dim changes As Integer = 0
        ' Counts FileChanged: once when FileName is set, once more when the clear button is
        ' clicked.
        AddHandler _control.FileChanged, Sub(sender, e) changes += 1
        Dim shown As KryptonTextBox = Ui.Find(Of KryptonTextBox)(_control, "txtFileName")

        ' A full path is stored, but the text box shows only the last part, sea.png.
        _control.FileName = Path.Combine(_profile, "pictures", "sea.png")
        Assert.Equal("sea.png", shown.Text)
        Assert.Equal(1, changes)
        _control.cmdClear.PerformClick()
        Assert.Equal(2, changes)
        Assert.Equal(String.Empty, _control.FileName)
        Assert.Equal(String.Empty, shown.Text)
    End Sub
End Class

Public Class ImageItemTests
    Inherits HostedControlTest(Of ImageItem)

    <Fact>
    Public Sub OptionsComeBackAsSet()
        ' Two sources (Aero and random) are set on purpose; the read-back shows that custom and
        ' image colour stay off.
        Dim options As New IPlugin.GlassColorizationOptions With {
            .UseAeroColorization = True, .UseRandomColors = True, .GlassCustomColor = Color.FromArgb(1, 2, 3),
            .Opacity = 30, .Saturation = 40, .Brightness = 50}
        _control.Options = options
        Dim read As IPlugin.GlassColorizationOptions = _control.Options
        Assert.True(read.UseAeroColorization And read.UseRandomColors)
        Assert.False(read.UseCustomColor Or read.UseImageColor)
        Assert.Equal(Color.FromArgb(1, 2, 3).ToArgb(), read.GlassCustomColor.ToArgb())
        ' Comparing two byte arrays checks opacity, saturation and brightness in one assert.
        Assert.Equal(New Byte() {30, 40, 50}, New Byte() {read.Opacity, read.Saturation, read.Brightness})

        ' A result once read is the caller's: a later read leaves it as it was.
        _control.gccOptions.Opacity = 90
        Assert.Equal(90, _control.Options.Opacity)
        Assert.Equal(30, read.Opacity)
    End Sub

    <Fact>
    Public Sub APngWallpaperBecomesABmpInTheTempFolder()
        ' A unique name keeps this run's converted file apart from any other file in the temp
        ' wallpapers folder.
        Dim name As String = "png" & Guid.NewGuid().ToString("N")
        _control.Wallpaper = Ui.SolidImage(Path.Combine(_profile, name & ".png"), Color.Red, Imaging.ImageFormat.Png)
        ' The PNG keeps its base name but gets a .bmp extension under TempWallpapersPath, which is
        ' joined by plain concatenation, so it must end with a separator.
        Assert.Equal(TempWallpapersPath & name & ".bmp", _control.Wallpaper)
        ' Image.FromFile keeps the file open until disposed, so the Using block must end before
        ' the file is deleted below.
        Using bmp As Image = Image.FromFile(_control.Wallpaper)
            Assert.Equal(Imaging.ImageFormat.Bmp.Guid, bmp.RawFormat.Guid)
        End Using
        File.Delete(_control.Wallpaper)
    End Sub

    <Fact>
    Public Sub ShowsAndHidesTheGlassOptionsAndIsRemoved()
        Dim details As KryptonLinkLabel = Ui.Find(Of KryptonLinkLabel)(_control, "lnkDetails")
        ' The same link toggles the glass options: the first click shows them, the second hides
        ' them.
        Ui.ClickLink(details)
        Assert.True(_control.gccOptions.Visible)
        Ui.ClickLink(details)
        Assert.False(_control.gccOptions.Visible)

        Dim removed As Boolean = False
        AddHandler _control.Removed, Sub(sender, e) removed = True
        ' The delete link is looked up as a plain LinkLabel, not a Krypton one.
        Ui.ClickLink(Ui.Find(Of LinkLabel)(_control, "lnkDelete"))
        Assert.True(removed)
    End Sub
End Class

Public Class SharedTests

    <Fact>
    Public Sub TheMotiveColourIsTheAverageColour()
        ' Each channel is averaged over the four pixels and truncated: red (255+0+255+0)/4 = 127.5
        ' gives 127, green 200/4 = 50, blue (0+255+0+255)/4 = 127.5 gives 127.
        Using bmp As New Bitmap(2, 2)
            bmp.SetPixel(0, 0, Color.FromArgb(255, 0, 0))
            bmp.SetPixel(1, 0, Color.FromArgb(0, 0, 255))
            bmp.SetPixel(0, 1, Color.FromArgb(255, 0, 0))
            bmp.SetPixel(1, 1, Color.FromArgb(0, 200, 255))
            Assert.Equal(Color.FromArgb(127, 50, 127).ToArgb(), [Shared].GetMotiveColor(bmp).ToArgb())
        End Using
    End Sub
End Class
