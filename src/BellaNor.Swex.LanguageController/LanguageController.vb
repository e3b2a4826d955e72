' Loads user-interface text for a plugin from XML files under the local application data folder
' and serves it by key. DefaultLanguageName reads a language name from a settings file, and
' assigning a name to ActiveLanguageName loads the matching language file into ActiveLanguage
' through ReadLanguage. The default indexer then looks up entries in that loaded language. If
' nothing is loaded or a key is absent, the indexer falls back so that callers still get an
' object.
Imports System.Xml
Imports System.IO

Public Class LanguageController

    Public ReadOnly Property DefaultLanguageName() As String
        Get
            ' The settings file sits at a fixed path, and a missing file yields an empty name
            ' rather than an error.
            Dim settingsFile As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Swex\Plugins\Settings\SmartWallpaper.xml"
            If Not File.Exists(settingsFile) Then Return String.Empty
            Dim reader As New XmlTextReader(settingsFile)
            ' With no resolver, external DTDs or entities named in the file are not fetched.
            reader.XmlResolver = Nothing
            reader.WhitespaceHandling = WhitespaceHandling.None
            Dim langName As String = String.Empty
            While reader.Read()
                If reader.NodeType = XmlNodeType.Element Then
                    Select Case reader.Name
                        Case "Language"
                            ' Only the first Language element counts; GetAttribute gives Nothing
                            ' when the element lacks a Name attribute.
                            langName = reader.GetAttribute("Name")
                            Exit While
                    End Select
                End If
            End While
            reader.Close()
            Return langName
        End Get
    End Property
    Public Property ActiveLanguage() As Language

    Public Property ActiveLanguageName() As String
        Get
            If ActiveLanguage Is Nothing Then Return String.Empty
            Return ActiveLanguage.Name
        End Get
        Set(ByVal value As String)
            ' Setting the name that is already loaded skips re-reading the file.
            If Not ActiveLanguage Is Nothing AndAlso ActiveLanguage.Name = value Then Return
            'Read language
            ReadLanguage(value)
        End Set
    End Property

    Default Public ReadOnly Property Entry(ByVal EntryName As String) As Language.LanguageString
        Get
            ' With no language loaded, the result is a fresh LanguageString whose names are unset.
            If ActiveLanguage Is Nothing Then Return New Language.LanguageString
            For Each languageEntry As Language.LanguageString In ActiveLanguage.Strings

                ' Matching ignores case, so "OK" finds alias "ok"; with duplicate aliases the
                ' first in file order wins.
                If LCase(languageEntry.AliasName) = LCase(EntryName) Then
                    Return languageEntry
                End If

            Next
            ' An unknown key comes back as its own display text, e.g. "SaveButton" shows as
            ' "SaveButton".
            Dim ls As New Language.LanguageString
            ls.AliasName = EntryName
            ls.DisplayName = EntryName
            Return ls
        End Get
    End Property

    Private Sub ReadLanguage(ByVal languageName As String)
        Dim languageFileName As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Swex\Plugins\Languages\" & languageName & ".xml"
        ' A missing file leaves the previously active language in place.
        If Not File.Exists(languageFileName) Then Return
        Dim reader As New XmlTextReader(languageFileName)
        reader.XmlResolver = Nothing
        reader.WhitespaceHandling = WhitespaceHandling.None
        Dim entries As New List(Of Language.LanguageString)
        While reader.Read()
            If reader.NodeType = XmlNodeType.Element Then
                Select Case reader.Name
                    Case "Language"
                        ' Each Language element replaces ActiveLanguage, so the last one in the
                        ' file is kept.
                        ActiveLanguage = New Language
                        ActiveLanguage.Name = reader.GetAttribute("Name")
                    Case "Entry"
                        Dim entry As New Language.LanguageString
                        entry.AliasName = reader.GetAttribute("AliasName")
                        entry.DisplayName = reader.GetAttribute("DisplayName")
                        entries.Add(entry)
                End Select
            End If
        End While
        ' Entries from anywhere in the file are attached only after the whole file is read.
        ActiveLanguage.Strings = entries
        reader.Close()
    End Sub

    Public Class Language

        Public Property Name() As String
        Public Property Strings() As New List(Of LanguageString)

        Public Class LanguageString
            Public Property AliasName() As String
            Public Property DisplayName() As String
        End Class

    End Class

End Class
