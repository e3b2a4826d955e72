Imports System.IO

''' <summary>
''' The language of the plug-in controls, and the folder for converted wallpapers.
''' </summary>
Public Module Globals

    Public MyLanguage As New BellaNor.Swex.LanguageController.LanguageController()

    ''' <summary>
    ''' Makes the default language the active one when none is.
    ''' </summary>
    Public Sub InitializeLanguage()
        If MyLanguage.ActiveLanguageName = String.Empty Then MyLanguage.ActiveLanguageName = MyLanguage.DefaultLanguageName
    End Sub

    ''' <summary>
    ''' A temporary folder for wallpapers converted to BMP, ending with a separator. It is created
    ''' when missing.
    ''' </summary>
    Public ReadOnly Property TempWallpapersPath() As String
        Get
            Dim folder As String = Path.Combine(Path.GetTempPath(), "SwexWallpapers")
            Directory.CreateDirectory(folder)
            Return folder & Path.DirectorySeparatorChar
        End Get
    End Property

End Module
