Imports System.IO
Imports BellaNor.Swex.LanguageController
Imports Xunit

Public Class LanguageControllerTests
    Implements IDisposable

    ''' <summary>
    ''' Each test gets its own temporary profile, and UseNew also gives both language controllers a
    ''' fresh instance, so language files and entries of other tests cannot leak in.
    ''' </summary>
    Private ReadOnly _profile As String = Profile.UseNew()

    Public Sub Dispose() Implements IDisposable.Dispose
        Profile.Remove(_profile)
    End Sub

    <Fact>
    Public Sub ReadsTheActiveLanguageAndFallsBackToTheAlias()
        Profile.WriteLanguage(_profile, "English", "Menu_Exit", "Exit")
        Dim controller As New LanguageController
        controller.ActiveLanguageName = "English"
        Assert.Equal("English", controller.ActiveLanguageName)
        ' The alias is looked up in other casing than was written (Menu_Exit), so the lookup must
        ' ignore case; an alias with no entry comes back as its own display name.
        Assert.Equal("Exit", controller.Entry("menu_EXIT").DisplayName)
        Assert.Equal("Unknown_Alias", controller.Entry("Unknown_Alias").DisplayName)
        ' A language whose file is missing leaves the active one as it was.
        controller.ActiveLanguageName = "Klingon"
        Assert.Equal("English", controller.ActiveLanguageName)
    End Sub
End Class
