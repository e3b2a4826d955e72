Imports System.IO
Imports SWPPlugin
Imports Xunit

<Collection("Feed")>
Public Class ProgramTests
    Implements IDisposable

    Private ReadOnly _profile As String = Profile.UseNew()
    Private ReadOnly _feed As Feed
    ''' <summary>
    ''' Paths this test adds inside the program folder, which lies outside the profile and so is not
    ''' removed with it.
    ''' </summary>
    Private ReadOnly _cleanUp As New List(Of String)
    Private _form As frmMain

    ''' <summary>
    ''' Main.Locals is shared state, so it is reset here to keep settings of an earlier test from
    ''' carrying over.
    ''' </summary>
    Public Sub New(ByVal feed As Feed)
        _feed = feed
        Main.Locals = New Main.LocalSettings
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If _form IsNot Nothing Then _form.Dispose()
        For Each item As String In _cleanUp
            ' Folders are removed with everything in them, and anything else is deleted as a file.
            If Directory.Exists(item) Then Directory.Delete(item, True) Else File.Delete(item)
        Next
        Profile.Remove(_profile)
    End Sub

    ''' <summary>
    ''' Starts the program's window as My.MyApplication does, from the runner's folder, which holds
    ''' a copy of the program folder.
    ''' </summary>
    Private Function Start() As frmMain
        ' Kept in _form before Show, so Dispose closes the window even when an assert fails.
        _form = New frmMain
        _form.Show()
        Return _form
    End Function

    ''' <summary>
    ''' The interval of 10 written here comes back as a timer interval of 10000 after Start.
    ''' </summary>
    Private Sub WriteSettings(ByVal activePlugin As String)
        File.WriteAllText([Shared].PluginsSettingsPath & "SmartWallpaper.xml",
            "<ApplicationSettings><ActivePlugin Name=""" & activePlugin & """/><UpdateInterval Value=""10""/><Language Name=""English""/></ApplicationSettings>")
    End Sub

    Private Function Buttons() As List(Of PluginButton)
        ' Cast throws if the panel ever holds a control that is not a PluginButton.
        Return _form.pnlButtons.Controls.Cast(Of PluginButton)().ToList()
    End Function

    <Fact>
    Public Sub LocalSettingsReadBackAsSavedAndTheLanguageFallsBackToEnglish()
        Main.Locals.ActivePluginName = "SWPPlugin_Weather"
        Main.Locals.UpdateInterval = 42
        Main.Locals.Language = "Nederlands"
        Main.SaveLocalSettings()
        Main.Locals = New Main.LocalSettings
        Main.ReadLocalSettings()
        Assert.Equal({"SWPPlugin_Weather", "42", "Nederlands"}, {Main.Locals.ActivePluginName, CStr(Main.Locals.UpdateInterval), Main.Locals.Language})

        ' A settings file with no Language element falls back to English.
        File.WriteAllText([Shared].PluginsSettingsPath & "SmartWallpaper.xml", "<ApplicationSettings><UpdateInterval Value=""5""/></ApplicationSettings>")
        Main.Locals = New Main.LocalSettings
        Main.ReadLocalSettings()
        Assert.Equal("English", Main.Locals.Language)
    End Sub

    <Fact>
    Public Sub GetLanguageNamesListsTheXmlFilesOnly()
        ' Only the .xml file should count; the text file and the plug-in subfolder are ignored,
        ' and each entry holds the name first and the file path second.
        Profile.WriteLanguage(_profile, "Deutsch", "Menu_Exit", "Beenden")
        File.WriteAllText(Path.Combine(Profile.LanguagesFolder(_profile), "notes.txt"), "not a language")
        Directory.CreateDirectory(Path.Combine(Profile.LanguagesFolder(_profile), "SWPPlugin_Weather"))
        Dim names As List(Of List(Of String)) = Main.GetLanguageNames()
        Assert.Equal("Deutsch", Assert.Single(names)(0))
        Assert.Equal("Deutsch.xml", Path.GetFileName(names(0)(1)))
    End Sub

    <Fact>
    Public Sub StartMakesAButtonPerPluginAndLoadsTheActiveOne()
        WriteSettings("SWPPlugin_Weather")
        Start()
        ' The program folder holds only the weather plug-in, so exactly one button is expected.
        Dim button As PluginButton = Assert.Single(Buttons())
        Assert.Equal("SWPPlugin_Weather", button.PluginName)
        Assert.True(button.Active And button.IsSelected)
        Assert.True(_form.lnkActivePlugin.Enabled)
        Assert.Equal("Weather Plug-In", _form.lnkActivePlugin.Text)
        ' The plug-in's page is checked by full type name, since its type is not referenced here.
        Assert.Equal("SWP_Plugin.PropertySheet", Assert.Single(_form.pnlContents.Controls.Cast(Of Control)()).GetType().FullName)
        Assert.Equal("Exit", _form.mnuExit.Text)
        Assert.True(_form.tmrTick.Enabled)
        Assert.Equal(10000, _form.tmrTick.Interval)
        ' Starting leaves the plug-in's English language file in a subfolder of the profile's
        ' Languages folder.
        Assert.True(File.Exists(Path.Combine(Profile.LanguagesFolder(_profile), "SWPPlugin_Weather", "English.xml")))
    End Sub

    <Fact>
    Public Sub AnActivePluginThatDoesNotLoadLeavesTheStartGoingWithNone()
        ' A DLL without the plug-in type: the plug-in library itself.
        Dim broken As String = Path.Combine(Application.StartupPath, "Plugins", "NoPlugin")
        ' Registered before the folder is made, so a failure later in the test still leaves it
        ' cleaned up.
        _cleanUp.Add(broken)
        Directory.CreateDirectory(broken)
        File.Copy(Path.Combine(Application.StartupPath, "SWPPlugin.dll"), Path.Combine(broken, "NoPlugin.dll"))
        WriteSettings("NoPlugin")
        Start()
        ' The folder whose DLL has no plug-in type gets no button, and the start still goes on
        ' with its timer running.
        Assert.Equal("SWPPlugin_Weather", Assert.Single(Buttons()).PluginName)
        Assert.True(_form.tmrTick.Enabled)
    End Sub

    <Fact>
    Public Sub MakingAPluginActiveSwitchesTheOtherOff()
        ' A second plug-in: the weather plug-in again, under another folder name.
        Dim copy As String = Path.Combine(Application.StartupPath, "Plugins", "SWPPlugin_Copy")
        _cleanUp.Add(copy)
        Directory.CreateDirectory(copy)
        File.Copy(Path.Combine(Application.StartupPath, "Plugins", "SWPPlugin_Weather", "SWPPlugin_Weather.dll"), Path.Combine(copy, "SWPPlugin_Copy.dll"))
        ' An empty name starts with no plug-in active, so the test switches them on itself.
        WriteSettings("")
        Start()
        Dim weather As PluginButton = Buttons().Find(Function(b) b.PluginName = "SWPPlugin_Weather")
        Dim other As PluginButton = Buttons().Find(Function(b) b.PluginName = "SWPPlugin_Copy")

        weather.Active = True
        Assert.Equal("SWPPlugin_Weather", Main.Locals.ActivePluginName)
        other.Active = True
        Assert.False(weather.Active)
        Assert.Equal("SWPPlugin_Copy", Main.Locals.ActivePluginName)
        ' Switching off the only active plug-in empties the active name and disables the link.
        other.Active = False
        Assert.Equal(String.Empty, Main.Locals.ActivePluginName)
        Assert.False(_form.lnkActivePlugin.Enabled)
        Assert.Equal("(no active plug-ins)", _form.lnkActivePlugin.Text)
    End Sub

    <Fact>
    Public Sub ChoosingALanguageChangesTheCaptionsAndIsSaved()
        Dim dutch As String = Path.Combine(Application.StartupPath, "Languages", "Nederlands.xml")
        _cleanUp.Add(dutch)
        File.WriteAllText(dutch, "<Language Name=""Nederlands""><Entry AliasName=""Menu_Exit"" DisplayName=""Afsluiten""/></Language>")
        WriteSettings("")
        Start()
        ' The language menu is filled from the program's Languages folder, where the Dutch file
        ' was just written.
        Dim item As ToolStripItem = _form.cmnuLanguage.Items.Cast(Of ToolStripItem)().First(Function(i) i.Text = "Nederlands")

        item.PerformClick()
        Assert.Equal("Afsluiten", _form.mnuExit.Text)
        ' The Dutch file has no Menu_Pause entry, so that caption falls back to the alias itself.
        Assert.Equal("Menu_Pause", _form.mnuPause.Text)
        Assert.Equal("Nederlands", _form.lnkLanguage.Text)
        Assert.Contains("<Language Name=""Nederlands"" />", File.ReadAllText([Shared].PluginsSettingsPath & "SmartWallpaper.xml"))
    End Sub

    <Fact>
    Public Sub PauseStopsTheChecksAndResumeRestartsThem()
        WriteSettings("")
        Start()
        _form.mnuPause.PerformClick()
        Assert.False(_form.tmrTick.Enabled)
        Assert.Equal("Resume", _form.mnuPause.Text)
        _form.mnuPause.PerformClick()
        Assert.True(_form.tmrTick.Enabled)
        Assert.Equal("Pause", _form.mnuPause.Text)
    End Sub

    <Fact>
    Public Sub ExitSavesTheSettings()
        WriteSettings("SWPPlugin_Weather")
        Start()
        ' Exit saves the interval as set on the form, and the active plug-in as loaded.
        _form.udInterval.Value = 40000
        _form.mnuExit.PerformClick()
        Dim saved As String = File.ReadAllText([Shared].PluginsSettingsPath & "SmartWallpaper.xml")
        Assert.Contains("<UpdateInterval Value=""40000"" />", saved)
        Assert.Contains("<ActivePlugin Name=""SWPPlugin_Weather"" />", saved)
        ' After exit the tray icon is gone: its Icon is Nothing.
        Assert.Null(_form.ntfMain.Icon)
    End Sub

    <Fact>
    Public Sub ARuleThatHoldsSetsTheWallpaperAndTheGlassColour()
        _feed.SetStation("4242", "Temperature: 21&deg;C | Humidity: 60%")
        Dim wallpaper As String = Ui.SolidImage(Path.Combine(_profile, "warm.bmp"), Color.Orange, Imaging.ImageFormat.Bmp)
        ' The condition compares Temperature with 10, and the station's reading of 21 must meet it
        ' for the rule to hold.
        File.WriteAllText([Shared].PluginsSettingsPath & "SWPPlugin_Weather.xml",
            "<PluginSettings CityCode=""4242""><Weather><Condition Property=""Temperature"" CompareAction=""2"" Value=""10"" Value2=""""/>" &
            "<Image File=""" & wallpaper & """/><Aero UseAeroColorization=""True"" UseCustomColor=""True"" GlassCustomColor=""10;20;30"" UseRandomColors=""False"" UseImageColor=""False"" Opacity=""40"" Saturation=""50"" Brightness=""60""/>" &
            "</Weather></PluginSettings>")
        WriteSettings("SWPPlugin_Weather")

        Dim recorded As String = StandardError.Capture(Sub() Start())
        ' Each value is traced from the settings: 10;20;30 becomes #0A141E, Saturation 50 gives
        ' 50*255/100 = 127.5, rounded to 128, Opacity 40 gives 102 and Brightness 60 gives 153.
        Assert.Contains("DwmSetColorizationParameters: colour #0A141E saturation 128 transparency 102 brightness 153" & vbLf, recorded)
        Assert.Contains("SystemParametersInfoA: wallpaper " & wallpaper & vbLf, recorded)

        ' A plug-in may ask for a wallpaper without a rule: the wallpaper is set, the glass left.
        Dim handler As Reflection.MethodInfo = GetType(frmMain).GetMethod("Plugin_WallpaperChangeRequested", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
        recorded = StandardError.Capture(Sub() handler.Invoke(_form, {Nothing, New IPlugin.WallpaperChangeRequestedEventArgs(Nothing, wallpaper)}))
        ' Equal rather than Contains: nothing but the wallpaper call may be recorded, so the glass
        ' colour is not touched.
        Assert.Equal("SystemParametersInfoA: wallpaper " & wallpaper & vbLf, recorded)
    End Sub
End Class
