Imports System.IO
Imports SWP_Plugin
Imports SWPPlugin
Imports Xunit
Imports CompareAction = SWPPlugin.IPlugin.ICondition.CompareAction

''' <summary>
''' The Feed fixture is shared by every test in the "Feed" collection, and xUnit does not run those
''' tests in parallel with each other. That is why the constructor resets the station and drains
''' earlier requests before each test.
''' </summary>
<Collection("Feed")>
Public Class WeatherPluginTests
    Implements IDisposable

    ''' <summary>
    ''' Station text for code 4242. Its Temperature of 21 is the reading the theory cases compare
    ''' against, and Humidity 60 is the one the humidity rules test.
    ''' </summary>
    Private Const Readings As String = "Temperature: 21&deg;C | Humidity: 60% | Pressure: 1012 hPa | Conditions: Clear | Wind Direction: North | Wind Speed: 5 km/h"
    ''' <summary>
    ''' xUnit builds a new instance for each test, so every test gets its own profile folder, which
    ''' Dispose removes again.
    ''' </summary>
    Private ReadOnly _profile As String = Profile.UseNew()
    Private ReadOnly _feed As Feed
    Private ReadOnly _plugin As New Plugin
    ''' <summary>
    ''' Collects the event args of every WallpaperChangeRequested. Tests count them to see how many
    ''' changes Run asked for and read NewWallpaper to see which rule won.
    ''' </summary>
    Private ReadOnly _requested As New List(Of IPlugin.IWallpaperChangeRequestedEventArgs)

    Public Sub New(ByVal feed As Feed)
        _feed = feed
        ' Puts back the full readings, since EachRuleIsComparedWithItsOwnReading leaves the shared
        ' station with only a humidity line.
        _feed.SetStation("4242", Readings)
        ' The result is dropped so that later Assert.Single and Assert.Empty on TakeRequests see
        ' only this test's fetches.
        _feed.TakeRequests()
        AddHandler _plugin.WallpaperChangeRequested, Sub(sender, e) _requested.Add(e)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Profile.Remove(_profile)
    End Sub

    ''' <summary>
    ''' Builds one Weather element for the settings file. The action is written as its integer
    ''' value, Value2 is written even when empty, and the default aero text turns colorization off.
    ''' </summary>
    Private Shared Function Rule(ByVal [property] As String, ByVal action As CompareAction, ByVal value As String, ByVal value2 As String, ByVal wallpaper As String, Optional ByVal aero As String = "UseAeroColorization=""False""") As String
        Return "<Weather><Condition Property=""" & [property] & """ CompareAction=""" & CInt(action) & """ Value=""" & value & """ Value2=""" & value2 & """/>" &
            "<Image File=""" & wallpaper & """/><Aero " & aero & "/></Weather>"
    End Function

    ''' <summary>
    ''' Overwrites the plugin's settings file, with the rules in the given order. With no rules, the
    ''' file holds only the city code. ReadConditions must follow before Run sees the change.
    ''' </summary>
    Private Sub WriteSettings(ByVal cityCode As String, ByVal ParamArray rules() As String)
        File.WriteAllText([Shared].PluginsSettingsPath & "SWPPlugin_Weather.xml",
            "<PluginSettings CityCode=""" & cityCode & """>" & String.Concat(rules) & "</PluginSettings>")
    End Sub

    <Fact>
    Public Sub ReadConditionsReadsTheRules()
        WriteSettings("4242",
            Rule("Temperature", CompareAction.Between, "10", "20", "/walls/warm.bmp",
                 "UseAeroColorization=""True"" UseCustomColor=""True"" GlassCustomColor=""10;20;30"" UseRandomColors=""False"" UseImageColor=""False"" Opacity=""40"" Saturation=""50"" Brightness=""60"""),
            Rule("Conditions", CompareAction.NotEqual, "Clear", "", "/walls/grey.bmp"))
        _plugin.ReadConditions()

        Assert.Equal(2, _plugin.Conditions.Count)
        Dim warm As IPlugin.ICondition = _plugin.Conditions(0)
        Assert.Equal({"Temperature", "10", "20", "/walls/warm.bmp"}, {warm.Property, warm.Value, warm.Value2, warm.Wallpaper})
        Assert.Equal(CompareAction.Between, warm.Action)
        ' And on Booleans evaluates both sides, so this holds only if both flags are True.
        Assert.True(warm.AeroOptions.UseAeroColorization And warm.AeroOptions.UseCustomColor)
        ' Colours are compared through ToArgb, because Color equality also compares names, and a
        ' colour parsed from "10;20;30" need not carry the same name as one from FromArgb.
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), warm.AeroOptions.GlassCustomColor.ToArgb())
        Assert.Equal(New Byte() {40, 50, 60}, New Byte() {warm.AeroOptions.Opacity, warm.AeroOptions.Saturation, warm.AeroOptions.Brightness})
        Dim grey As IPlugin.ICondition = _plugin.Conditions(1)
        ' Value2 is left out because this rule was written with an empty one.
        Assert.Equal({"Conditions", "Clear", "/walls/grey.bmp"}, {grey.Property, grey.Value, grey.Wallpaper})
        Assert.False(grey.AeroOptions.UseAeroColorization)
        Assert.NotEqual(warm.Id, grey.Id)
    End Sub

    ''' <summary>
    ''' The reading is 21. A rule that fails lets the next one, which always holds, win.
    ''' </summary>
    <Theory>
    <InlineData(CompareAction.Equal, "21", "", True)>
    <InlineData(CompareAction.Equal, "20", "", False)>
    <InlineData(CompareAction.NotEqual, "20", "", True)>
    <InlineData(CompareAction.NotEqual, "21", "", False)>
    <InlineData(CompareAction.MoreThan, "20", "", True)>
    <InlineData(CompareAction.MoreThan, "21", "", False)>
    <InlineData(CompareAction.LessThan, "22", "", True)>
    <InlineData(CompareAction.LessThan, "21", "", False)>
    <InlineData(CompareAction.MoreOrEqual, "21", "", True)>
    <InlineData(CompareAction.MoreOrEqual, "22", "", False)>
    <InlineData(CompareAction.LessOrEqual, "21", "", True)>
    <InlineData(CompareAction.LessOrEqual, "20", "", False)>
    <InlineData(CompareAction.Between, "21", "30", True)>
    <InlineData(CompareAction.Between, "10", "21", True)>
    <InlineData(CompareAction.Between, "22", "30", False)>
    <InlineData(CompareAction.NotBetween, "10", "20", True)>
    <InlineData(CompareAction.NotBetween, "21", "30", False)>
    Public Sub RunAsksForTheFirstRuleThatHolds(ByVal action As CompareAction, ByVal value As String, ByVal value2 As String, ByVal holds As Boolean)
        ' The second rule compares 21 with "none" by NotEqual, so it holds whenever the first
        ' fails. The wallpaper paths need not exist.
        WriteSettings("4242",
            Rule("Temperature", action, value, value2, "/walls/rule.bmp"),
            Rule("Temperature", CompareAction.NotEqual, "none", "", "/walls/otherwise.bmp"))
        _plugin.ReadConditions()
        _plugin.Run()

        ' Exactly one request is expected, so a holding first rule must stop the second from also
        ' asking. Between "10","21" is listed as holding, so both bounds count as inside. MoreThan
        ' "21" is listed as failing.
        Assert.Equal(If(holds, "/walls/rule.bmp", "/walls/otherwise.bmp"), Assert.Single(_requested).NewWallpaper)
        ' Each Run is expected to fetch the station feed once, with metric units, and to get 200
        ' OK.
        Assert.EndsWith("/stations/4242.xml?units=metric HTTP/1.1 -> 200 OK", Assert.Single(_feed.TakeRequests()))
    End Sub

    <Fact>
    Public Sub EachRuleIsComparedWithItsOwnReading()
        ' At 21 degrees the cold rule (below 10) fails and the damp rule (60 above 50) wins.
        WriteSettings("4242",
            Rule("Temperature", CompareAction.LessThan, "10", "", "/walls/cold.bmp"),
            Rule("Humidity", CompareAction.MoreThan, "50", "", "/walls/damp.bmp"))
        _plugin.ReadConditions()
        _plugin.Run()
        ' A rule on a reading that the feed does not give holds never.
        _feed.SetStation("4242", "Humidity: 60%")
        ' This time the feed has no Temperature at all, so only the humidity rule can hold.
        _plugin.Run()
        ' Nothing sets GlobalActiveConditionId here, so both runs ask again for the same
        ' wallpaper.
        Assert.Equal({"/walls/damp.bmp", "/walls/damp.bmp"}, _requested.ConvertAll(Function(e) e.NewWallpaper))
    End Sub

    <Fact>
    Public Sub RunAsksNoMoreWhileTheRuleIsActive()
        WriteSettings("4242", Rule("Humidity", CompareAction.MoreThan, "50", "", "/walls/damp.bmp"))
        _plugin.ReadConditions()
        Dim completed As Integer = 0
        AddHandler _plugin.TaskCompleted, Sub(sender, e) completed += 1

        _plugin.Run()
        ' Marks the requested rule as the one in effect, as the program would after applying the
        ' wallpaper.
        _plugin.GlobalActiveConditionId = Assert.Single(_requested).Condition.Id
        _plugin.Run()
        Assert.Single(_requested)
        ' TaskCompleted is expected on both runs, including the one that asks for nothing.
        Assert.Equal(2, completed)
    End Sub

    <Fact>
    Public Sub RunFetchesNothingWithoutACityCodeOrRules()
        ' An empty city code with a rule, then a city code with no rules: neither case may fetch
        ' or ask.
        WriteSettings("", Rule("Humidity", CompareAction.MoreThan, "50", "", "/walls/damp.bmp"))
        _plugin.ReadConditions()
        _plugin.Run()
        WriteSettings("4242")
        _plugin.ReadConditions()
        _plugin.Run()
        Assert.Empty(_requested)
        Assert.Empty(_feed.TakeRequests())
    End Sub

    <Fact>
    Public Sub GetWeatherParsesTheFeedAndKeepsWhatItHasOnBadInput()
        ' The feed is a local file read through its file URI, so no network is used.
        Dim feedFile As String = Path.Combine(_profile, "feed.xml")
        ' Only the item's description carries readings. The channel's description is ignored, and
        ' units such as %, hPa and &deg;C are stripped from the values.
        File.WriteAllText(feedFile, "<rss><channel><description>Station</description><item><description><![CDATA[" & Readings & "]]></description></item></channel></rss>")
        Dim items As List(Of WeatherController.WeatherItem) = WeatherController.GetWeather(New Uri(feedFile).AbsoluteUri)
        Assert.Equal({"Temperature=21", "Humidity=60", "Pressure=1012", "Conditions=Clear", "Wind Direction=North", "Wind Speed=5"},
                     items.ConvertAll(Function(item) item.Property & "=" & item.Value))

        ' "warm" is not a number. The expected result keeps Humidity, read before it, and drops
        ' Pressure, which follows it.
        File.WriteAllText(feedFile, "<rss><item><description>Humidity: 60% | Temperature: warm&amp;deg;C | Pressure: 1000 hPa</description></item></rss>")
        Assert.Equal({"Humidity=60"}, WeatherController.GetWeather(New Uri(feedFile).AbsoluteUri).ConvertAll(Function(item) item.Property & "=" & item.Value))
        ' XML that never closes yields an empty list instead of an exception.
        File.WriteAllText(feedFile, "<rss><item><description>Humidity: 60%</description>")
        Assert.Empty(WeatherController.GetWeather(New Uri(feedFile).AbsoluteUri))

        ' The feed's decimal dot, where the culture takes the dot for thousands.
        File.WriteAllText(feedFile, "<rss><item><description>Temperature: 21.5&amp;deg;C | Pressure: 1012.4 hPa</description></item></rss>")
        Dim culture As Globalization.CultureInfo = Threading.Thread.CurrentThread.CurrentCulture
        ' de-DE reads "." as a thousands separator, so "21.5" parsed with that culture would give
        ' 215. The expected 22 and 1012 show the value is parsed with the feed's dot and then
        ' rounded.
        Threading.Thread.CurrentThread.CurrentCulture = New Globalization.CultureInfo("de-DE")
        Try
            Assert.Equal({"Temperature=22", "Pressure=1012"}, WeatherController.GetWeather(New Uri(feedFile).AbsoluteUri).ConvertAll(Function(item) item.Property & "=" & item.Value))
        Finally
            ' Restores the thread's culture so that later tests on this thread are not affected.
            Threading.Thread.CurrentThread.CurrentCulture = culture
        End Try
    End Sub
End Class

Public Class PropertySheetTests
    Implements IDisposable

    Private ReadOnly _profile As String = Profile.UseNew()
    Private ReadOnly _plugin As New Plugin
    Private ReadOnly _forms As New List(Of Form)

    Public Sub New()
        ' The asserts compare English texts such as "Wind Direction" and "South".
        Profile.UseEnglish(_profile)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing each host form also disposes the sheet it holds.
        _forms.ForEach(Sub(form) form.Dispose())
        Profile.Remove(_profile)
    End Sub

    ''' <summary>
    ''' A sheet as the program makes and shows it.
    ''' </summary>
    Private Function NewSheet() As PropertySheet
        Dim sheet As PropertySheet = DirectCast(_plugin.CreatePropertySheet(), PropertySheet)
        ' Shown in a form so that the sheet's Load runs before the test touches it.
        _forms.Add(Ui.Host(sheet))
        Return sheet
    End Function

    Private Function AddRow(ByVal sheet As PropertySheet) As WeatherControl
        Ui.ClickLink(sheet.lnkAdd)
        ' The new row is taken to be the last control added to pnlWeather.
        Return DirectCast(sheet.pnlWeather.Controls(sheet.pnlWeather.Controls.Count - 1), WeatherControl)
    End Function

    <Fact>
    Public Sub TheAddLinkGivesThePropertysDefaultsAndAnotherPropertyResetsThem()
        Dim sheet As PropertySheet = NewSheet()
        ' The asserts show that index 4 is expected to be Wind Direction, a property whose values
        ' come from a list.
        sheet.cboProperty.SelectedIndex = 4
        Dim row As WeatherControl = AddRow(sheet)
        Assert.Equal("Wind Direction", row.Property)
        Assert.True(row.ListMode)
        Assert.Equal("South", row.EditValue)
        Assert.Contains("North", row.Values.ConvertAll(Function(value) value.EditValue))

        row.cndWeather.Action = CompareAction.NotEqual
        ' Switching to Temperature is expected to reset the action to Equal and the values to the
        ' defaults 0 and 30.
        sheet.cboProperty.SelectedIndex = 0
        Assert.Equal("Temperature", row.Property)
        Assert.False(row.ListMode)
        Assert.Equal(CompareAction.Equal, row.cndWeather.Action)
        Assert.Equal({"0", "30"}, {row.EditValue, row.EditValue2})
    End Sub

    <Fact>
    Public Sub SavedRowsReadBackTheSame()
        Dim sheet As PropertySheet = NewSheet()
        sheet.txtCityCode.Text = "4242"
        sheet.cboProperty.SelectedIndex = 0
        Dim warm As WeatherControl = AddRow(sheet)
        warm.cndWeather.Action = CompareAction.Between
        warm.EditValue = "5"
        warm.EditValue2 = "25"
        ' Real bitmaps are written in the profile, so that the saved wallpaper paths point at
        ' existing files.
        warm.fileWeather.Wallpaper = Ui.SolidImage(Path.Combine(_profile, "warm.bmp"), Color.Orange, Imaging.ImageFormat.Bmp)
        warm.Options = New IPlugin.GlassColorizationOptions With {
            .UseAeroColorization = True, .UseCustomColor = True, .GlassCustomColor = Color.FromArgb(10, 20, 30), .Opacity = 40, .Saturation = 50, .Brightness = 60}
        Dim hot As WeatherControl = AddRow(sheet)
        hot.cndWeather.Action = CompareAction.MoreThan
        hot.EditValue = "30"
        hot.fileWeather.Wallpaper = Ui.SolidImage(Path.Combine(_profile, "hot.bmp"), Color.Red, Imaging.ImageFormat.Bmp)
        sheet.SaveData()

        ' A second sheet on the same plugin reads back the file that SaveData just wrote.
        Dim read As PropertySheet = NewSheet()
        read.ReadData()
        Assert.Equal("4242", read.txtCityCode.Text)
        Assert.Equal(2, read.pnlWeather.Controls.Count)
        For index As Integer = 0 To 1
            ' Rows are compared by index, so saving and reading must keep the row order.
            Dim saved As WeatherControl = DirectCast(sheet.pnlWeather.Controls(index), WeatherControl)
            Dim again As WeatherControl = DirectCast(read.pnlWeather.Controls(index), WeatherControl)
            Assert.Equal({saved.Property, saved.EditValue, saved.EditValue2, saved.fileWeather.Wallpaper}, {again.Property, again.EditValue, again.EditValue2, again.fileWeather.Wallpaper})
            Assert.Equal(saved.cndWeather.Action, again.cndWeather.Action)
            Assert.Equal(saved.Options.UseAeroColorization, again.Options.UseAeroColorization)
        Next
        Dim options As IPlugin.GlassColorizationOptions = DirectCast(read.pnlWeather.Controls(0), WeatherControl).Options
        Assert.True(options.UseCustomColor)
        Assert.Equal(Color.FromArgb(10, 20, 30).ToArgb(), options.GlassCustomColor.ToArgb())
        Assert.Equal(New Byte() {40, 50, 60}, New Byte() {options.Opacity, options.Saturation, options.Brightness})

        _plugin.ReadConditions()
        ' ReadConditions must read the same file the sheet saved. The hot row's Value2 is whatever
        ' default the row kept, since the test never set it.
        Assert.Equal({"Between 5 25", "MoreThan 30 " & hot.EditValue2}, _plugin.Conditions.ConvertAll(Function(rule) rule.Action.ToString() & " " & rule.Value & " " & rule.Value2))
    End Sub
End Class
