Imports System.IO

''' <summary>
''' Points the local application data folder (XDG_DATA_HOME under Mono) at a new temporary folder,
''' so tests never touch the real profile.
''' </summary>
Public Module Profile

    Public Function UseNew() As String
        Dim folder As String = Path.Combine(Path.GetTempPath(), "swex-tests-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(folder)
        Environment.SetEnvironmentVariable("XDG_DATA_HOME", folder)
        Return folder
    End Function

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
