Imports System.IO

''' <summary>
''' Points the local application data folder (XDG_DATA_HOME under Mono) at a new temporary folder,
''' so tests never touch the real profile, and starts the program's and the plug-ins' languages
''' anew.
''' </summary>
Public Module Profile

    Public Function UseNew() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "swex-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", folder)
        SWPPlugin.Globals.MyLanguage = New BellaNor.Swex.LanguageController.LanguageController()
        Swex.Main.MyLanguage = New BellaNor.Swex.LanguageController.LanguageController()
        Return folder
    End Function

    ''' <summary>
    ''' The program's language files in the profile, and English as the chosen language, as the
    ''' program's first start leaves them.
    ''' </summary>
    Public Sub UseEnglish(ByVal folder As String)
        Swex.Main.CopyDirectory(Path.Combine(Application.StartupPath, "Languages"), LanguagesFolder(folder))
        File.WriteAllText(SWPPlugin.Shared.PluginsSettingsPath & "SmartWallpaper.xml", "<ApplicationSettings><Language Name=""English""/></ApplicationSettings>")
    End Sub

    Public Sub Remove(ByVal folder As String)
        Directory.Delete(folder, True)
    End Sub

    Public Function LanguagesFolder(ByVal folder As String) As String
        Return Path.Combine(folder, "Swex", "Plugins", "Languages")
    End Function

    Public Sub WriteLanguage(ByVal folder As String, ByVal name As String, ByVal aliasName As String, ByVal displayName As String)
        Directory.CreateDirectory(LanguagesFolder(folder))
        File.WriteAllText(Path.Combine(LanguagesFolder(folder), name & ".xml"),
            "<Language Name=""" & name & """><Entry AliasName=""" & aliasName & """ DisplayName=""" & displayName & """/></Language>")
    End Sub

End Module
