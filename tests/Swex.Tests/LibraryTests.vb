Imports System.IO
Imports ComponentFactory.Krypton.Toolkit
Imports SWPPlugin
Imports Xunit
Imports CompareAction = SWPPlugin.IPlugin.ICondition.CompareAction

Public Class ConditionControlTests
    Implements IDisposable

    Private ReadOnly _profile As String = Profile.UseNew()
    Private ReadOnly _condition As New ConditionControl
    Private ReadOnly _form As Form = Ui.Host(_condition)

    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
        Profile.Remove(_profile)
    End Sub

    Private Sub Choose(ByVal action As CompareAction)
        Dim menu As KryptonContextMenu = Ui.Member(Of KryptonContextMenu)(_condition, "cmnuActions")
        For Each item As KryptonContextMenuItem In DirectCast(menu.Items(0), KryptonContextMenuItems).Items
            If CType(item.Tag, CompareAction) = action Then item.PerformClick()
        Next
    End Sub

    <Fact>
    Public Sub OnlyTheRangeActionsShowTheSecondValue()
        _condition.Actions = New List(Of CompareAction) From {CompareAction.Equal, CompareAction.MoreThan, CompareAction.Between, CompareAction.NotBetween}
        Dim secondValue As KryptonLinkLabel = Ui.Find(Of KryptonLinkLabel)(_condition, "lnkValue2")
        Dim andLabel As KryptonLabel = Ui.Find(Of KryptonLabel)(_condition, "lblAnd")

        Choose(CompareAction.Between)
        Assert.Equal(CompareAction.Between, _condition.Action)
        Assert.True(secondValue.Visible And andLabel.Visible)
        Choose(CompareAction.MoreThan)
        Assert.Equal(CompareAction.MoreThan, _condition.Action)
        Assert.False(secondValue.Visible Or andLabel.Visible)
        Choose(CompareAction.NotBetween)
        Assert.True(secondValue.Visible And andLabel.Visible)
    End Sub

    <Fact>
    Public Sub InListModeTheValueIsTheChosenItemsEditValue()
        _condition.ListMode = True
        _condition.Values = New List(Of ConditionControl.ConditionValue) From {
            New ConditionControl.ConditionValue("Clear sky", "Clear"), New ConditionControl.ConditionValue("Grey", "Overcast")}
        Dim list As KryptonComboBox = Ui.Find(Of KryptonComboBox)(_condition, "cboValue")

        _condition.Value = "Overcast"
        Assert.Equal("Grey", list.Text)
        Assert.Equal("Overcast", _condition.Value)
        _condition.Value = "Hail"
        Assert.Equal(-1, list.SelectedIndex)
        Assert.Equal(String.Empty, _condition.Value)
    End Sub
End Class

Public Class GlassColorControllerTests
    Implements IDisposable

    Private ReadOnly _profile As String = Profile.UseNew()
    Private ReadOnly _glass As New GlassColorController
    Private ReadOnly _form As Form = Ui.Host(_glass)

    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
        Profile.Remove(_profile)
    End Sub

    <Fact>
    Public Sub OneColourSourceStaysChecked()
        _glass.UseAeroColorization = True
        Assert.True(_glass.UseCustomColor)
        _glass.UseImageColor = True
        Assert.False(_glass.UseCustomColor Or _glass.UseRandomColors)
        _glass.UseRandomColors = True
        Assert.False(_glass.UseCustomColor Or _glass.UseImageColor)
        _glass.UseRandomColors = False
        Assert.True(_glass.UseRandomColors)
    End Sub

    <Fact>
    Public Sub LevelsOutside0To100AreRefused()
        _glass.Opacity = 100
        Assert.Throws(Of ArgumentException)(Sub() _glass.Opacity = 101)
        Assert.Throws(Of ArgumentException)(Sub() _glass.Saturation = -1)
        Assert.Throws(Of ArgumentException)(Sub() _glass.Brightness = 101)
        Assert.Equal(100, _glass.Opacity)
    End Sub

    <Fact>
    Public Sub TheWallpaperGivesItsColour()
        _glass.GlassCustomColor = Color.Black
        _glass.Wallpaper = Ui.SolidImage(Path.Combine(_profile, "wall.bmp"), Color.FromArgb(40, 120, 200), Imaging.ImageFormat.Bmp)
        Assert.Equal(Color.FromArgb(40, 120, 200).ToArgb(), _glass.GlassCustomColor.ToArgb())
    End Sub
End Class

Public Class FileSelectorTests
    Implements IDisposable

    Private ReadOnly _profile As String = Profile.UseNew()
    Private ReadOnly _selector As New FileSelector
    Private ReadOnly _form As Form = Ui.Host(_selector)

    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
        Profile.Remove(_profile)
    End Sub

    <Fact>
    Public Sub ShowsTheBareNameAndClears()
        Dim changes As Integer = 0
        AddHandler _selector.FileChanged, Sub(sender, e) changes += 1
        Dim shown As KryptonTextBox = Ui.Find(Of KryptonTextBox)(_selector, "txtFileName")

        _selector.FileName = Path.Combine(_profile, "pictures", "sea.png")
        Assert.Equal("sea.png", shown.Text)
        Assert.Equal(1, changes)
        _selector.cmdClear.PerformClick()
        Assert.Equal(String.Empty, _selector.FileName)
        Assert.Equal(String.Empty, shown.Text)
    End Sub
End Class

Public Class ImageItemTests
    Implements IDisposable

    Private ReadOnly _profile As String = Profile.UseNew()
    Private ReadOnly _item As New ImageItem
    Private ReadOnly _form As Form = Ui.Host(_item)

    Public Sub Dispose() Implements IDisposable.Dispose
        _form.Dispose()
        Profile.Remove(_profile)
    End Sub

    <Fact>
    Public Sub OptionsComeBackAsSet()
        Dim options As New IPlugin.GlassColorizationOptions With {
            .UseAeroColorization = True, .UseRandomColors = True, .GlassCustomColor = Color.FromArgb(1, 2, 3),
            .Opacity = 30, .Saturation = 40, .Brightness = 50}
        _item.Options = options
        Dim read As IPlugin.GlassColorizationOptions = _item.Options
        Assert.True(read.UseAeroColorization And read.UseRandomColors)
        Assert.False(read.UseCustomColor Or read.UseImageColor)
        Assert.Equal(Color.FromArgb(1, 2, 3).ToArgb(), read.GlassCustomColor.ToArgb())
        Assert.Equal(New Byte() {30, 40, 50}, New Byte() {read.Opacity, read.Saturation, read.Brightness})
    End Sub

    <Fact>
    Public Sub APngWallpaperBecomesABmpInTheTempFolder()
        Dim name As String = "png" & Guid.NewGuid().ToString("N")
        _item.Wallpaper = Ui.SolidImage(Path.Combine(_profile, name & ".png"), Color.Red, Imaging.ImageFormat.Png)
        Assert.Equal(TempWallpapersPath & name & ".bmp", _item.Wallpaper)
        Using bmp As Image = Image.FromFile(_item.Wallpaper)
            Assert.Equal(Imaging.ImageFormat.Bmp.Guid, bmp.RawFormat.Guid)
        End Using
        File.Delete(_item.Wallpaper)
    End Sub

    <Fact>
    Public Sub ShowsAndHidesTheGlassOptionsAndIsRemoved()
        Dim details As KryptonLinkLabel = Ui.Find(Of KryptonLinkLabel)(_item, "lnkDetails")
        Ui.ClickLink(details)
        Assert.True(_item.gccOptions.Visible)
        Ui.ClickLink(details)
        Assert.False(_item.gccOptions.Visible)

        Dim removed As Boolean = False
        AddHandler _item.Removed, Sub(sender, e) removed = True
        Ui.ClickLink(Ui.Find(Of LinkLabel)(_item, "lnkDelete"))
        Assert.True(removed)
    End Sub
End Class

Public Class SharedTests

    <Fact>
    Public Sub TheMotiveColourIsTheAverageColour()
        Using bmp As New Bitmap(2, 2)
            bmp.SetPixel(0, 0, Color.FromArgb(255, 0, 0))
            bmp.SetPixel(1, 0, Color.FromArgb(0, 0, 255))
            bmp.SetPixel(0, 1, Color.FromArgb(255, 0, 0))
            bmp.SetPixel(1, 1, Color.FromArgb(0, 200, 255))
            Assert.Equal(Color.FromArgb(127, 50, 127).ToArgb(), [Shared].GetMotiveColor(bmp).ToArgb())
        End Using
    End Sub
End Class
