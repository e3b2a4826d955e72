' Holds shared application state and helpers: one LanguageController instance and a LocalSettings
' value whose Language setter also passes the name to that controller. SaveLocalSettings writes
' the three settings as attributes of child elements under an ApplicationSettings root in
' SmartWallpaper.xml, and ReadLocalSettings looks for the same element and attribute names, so the
' two must change together. GetLanguageNames scans a Languages folder and pairs each XML file's
' language name with its path. The rest are standalone helpers for redraw control, bitmap
' cross-fading, reading the desktop wallpaper setting and recursive directory copy and delete.
Imports System.Runtime.InteropServices
Imports Microsoft.Win32
Imports System.IO
Imports System.Xml
Imports System.Text

Module Main

    ' Windows API call to allow us redraw a component
    Private Declare Function SendMessage Lib "user32.dll" Alias "SendMessageA" ( _
    ByVal hwnd As IntPtr, _
    ByVal wMsg As Int32, _
    ByVal wParam As Integer, _
    ByVal lParam As Integer _
    ) As Integer
    ''' <summary>
    ''' Message code for SendMessage; a wParam of 1 turns redrawing on and 0 turns it off.
    ''' </summary>
    Private Const WM_SETREDRAW As Integer = &HB
    ''' <summary>
    ''' The Language setter of LocalSettings and the error text in GetLanguageNames both go through
    ''' this single instance.
    ''' </summary>
    Public MyLanguage As New BellaNor.Swex.LanguageController.LanguageController()

#Region "Public Structures"

    Public Structure LocalSettings
        Private pty_Language As String
        Public Property Language() As String
            Get
                Return pty_Language
            End Get
            Set(ByVal value As String)
                ' The controller is switched before the name is stored, so reading settings from
                ' file also changes the active language as a side effect.
                MyLanguage.ActiveLanguageName = value
                pty_Language = value
            End Set
        End Property

        Private pty_UpdateInterval As Int32
        Public Property UpdateInterval() As Int32
            Get
                Return pty_UpdateInterval
            End Get
            Set(ByVal value As Int32)
                pty_UpdateInterval = value
            End Set
        End Property

        Private pty_ActivePluginName As String
        Public Property ActivePluginName() As String
            Get
                Return pty_ActivePluginName
            End Get
            Set(ByVal value As String)
                pty_ActivePluginName = value
            End Set
        End Property

    End Structure

#End Region

    ''' <summary>
    ''' ReadLocalSettings fills this field and SaveLocalSettings writes it out. LocalSettings is a
    ''' structure, so a copy taken into a local variable is independent and edits to it never reach
    ''' the file.
    ''' </summary>
    Public Locals As New LocalSettings

#Region "LocalSettings"

    Public Sub SaveLocalSettings()
        Dim FileName As String = SWPPlugin.Shared.PluginsSettingsPath & "SmartWallpaper.xml"
        If (Not File.Exists(FileName)) Then
            File.CreateText(FileName).Close()
        End If
        ' The writer replaces the file's contents, so every setting is rewritten on each save,
        ' giving for example <ApplicationSettings><ActivePlugin Name="..."/><UpdateInterval
        ' Value="30"/><Language Name="English"/></ApplicationSettings>.
        Dim objXmlTextWriter As New XmlTextWriter(FileName, Encoding.UTF8)
        objXmlTextWriter.Formatting = Formatting.Indented
        objXmlTextWriter.WriteStartDocument()
        objXmlTextWriter.WriteStartElement("ApplicationSettings")

        objXmlTextWriter.WriteStartElement("ActivePlugin")
        objXmlTextWriter.WriteAttributeString("Name", Locals.ActivePluginName)
        objXmlTextWriter.WriteEndElement()

        objXmlTextWriter.WriteStartElement("UpdateInterval")
        objXmlTextWriter.WriteAttributeString("Value", CStr(Locals.UpdateInterval))
        objXmlTextWriter.WriteEndElement()

        objXmlTextWriter.WriteStartElement("Language")
        objXmlTextWriter.WriteAttributeString("Name", Locals.Language)
        objXmlTextWriter.WriteEndElement()

        objXmlTextWriter.WriteEndElement()
        ' Close ends the document, flushes the output and releases the file.
        objXmlTextWriter.Close()
    End Sub

    Public Sub ReadLocalSettings()
        Dim FileName As String = SWPPlugin.Shared.PluginsSettingsPath & "SmartWallpaper.xml"
        ' With no file, Locals is left as it was and the English fallback below is not applied.
        If (Not File.Exists(FileName)) Then
            Exit Sub
        End If
        Dim objXmlTextReader As XmlTextReader
        objXmlTextReader = New XmlTextReader(FileName)
        ' With no resolver, DTDs and external entities are not fetched.
        objXmlTextReader.XmlResolver = Nothing
        objXmlTextReader.WhitespaceHandling = WhitespaceHandling.None
        ' Elements match by name wherever they sit in the tree, so a later element with the same
        ' name overwrites the value from an earlier one.
        While objXmlTextReader.Read()
            If objXmlTextReader.NodeType = XmlNodeType.Element Then
                Select Case objXmlTextReader.Name
                    Case "ActivePlugin"
                        Locals.ActivePluginName = objXmlTextReader.GetAttribute("Name")
                    Case "UpdateInterval"
                        ' The attribute text must convert to an Int32 for CInt to succeed.
                        Locals.UpdateInterval = CInt(objXmlTextReader.GetAttribute("Value"))
                    Case "Language"
                        Locals.Language = objXmlTextReader.GetAttribute("Name")
                End Select
            End If
        End While
        ' A missing Name attribute gives Nothing, and in Visual Basic Nothing = String.Empty is
        ' True, so a missing or empty language both fall back to English.
        If (Locals.Language = String.Empty) Then
            Locals.Language = "English"
        End If
        objXmlTextReader.Close()
    End Sub

    Public Function GetLanguageNames() As List(Of List(Of String))
        ' This call is outside the Try, so a missing Languages folder throws to the caller instead
        ' of showing a message.
        Dim LanguageFiles() As String = Directory.GetFileSystemEntries(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) & "\Swex\Plugins\Languages\")
        Dim LanguageList As New List(Of List(Of String))
        For Each s As String In LanguageFiles
            ' LCase makes the test case-insensitive, so "Dutch.XML" is accepted as well as
            ' "dutch.xml".
            If LCase(Path.GetExtension(s)) = ".xml" Then
                Dim objXmlTextReader As XmlTextReader
                Try
                    objXmlTextReader = New XmlTextReader(s)
                    objXmlTextReader.XmlResolver = Nothing
                    objXmlTextReader.WhitespaceHandling = WhitespaceHandling.None
                    ' Reading stops at the first Language element; a file without one adds nothing
                    ' and shows no message.
                    Do While objXmlTextReader.Read()


                        If objXmlTextReader.NodeType = XmlNodeType.Element Then
                            Select Case objXmlTextReader.Name
                                Case "Language"
                                    ' Each inner list has the Name attribute (Nothing if absent)
                                    ' at index 0 and the file's full path at index 1.
                                    Dim LanguageData As New List(Of String)
                                    LanguageData.Add(objXmlTextReader.GetAttribute("Name"))
                                    LanguageData.Add(s)
                                    LanguageList.Add(LanguageData)
                                    Exit Do
                            End Select
                        End If

                    Loop

                Catch ex As Exception
                    ' The %s placeholder in the localized text is replaced with the file path, and
                    ' the loop goes on to the next file.
                    MessageBox.Show(Replace(MyLanguage.Entry("Preferences_Message_CannotReadLanguage").DisplayName, "%s", s))
                Finally
                    ' The check covers the case where the reader was never created because its
                    ' constructor threw.
                    If (Not objXmlTextReader Is Nothing) Then objXmlTextReader.Close()
                    objXmlTextReader = Nothing
                End Try
            End If
        Next

        Return LanguageList
    End Function
#End Region

#Region "Functions"

    ''' <summary>
    ''' Enables, or disables the redraw of a winform component
    ''' </summary>
    ''' <param name="ctl">winform component</param>
    ''' <param name="Value">True=redraw component, False=Not redraw</param>
    Public Sub SetRedraw(ByVal ctl As System.Windows.Forms.Control, ByVal Value As Boolean)
        If Value Then
            ' Reading ctl.Handle creates the window handle if the control does not have one yet.
            SendMessage(ctl.Handle, WM_SETREDRAW, 1, 0)
        Else
            SendMessage(ctl.Handle, WM_SETREDRAW, 0, 0)
        End If
    End Sub

    Public Function FadeImages(ByVal bm1 As Bitmap, ByVal bm2 As Bitmap, ByVal Alpha As Int16) As Bitmap
        Dim ImageAttr As New Imaging.ImageAttributes
        Dim AlphaVal As Single
        ' Alpha is a percentage; for example Alpha = 30 gives AlphaVal = 0.3.
        AlphaVal = CSng(Alpha / 100)

        ' The output has bm1's size; bm2 is scaled into the same rectangle.
        Dim bm3 As New Bitmap(bm1.Width, bm1.Height)
        Dim GrfxObj As Graphics = Graphics.FromImage(bm3)

        ' Red, green and blue pass through unchanged, the source alpha row is zeroed and the last
        ' row adds AlphaVal, so every pixel of bm1 gets the same opacity whatever its own
        ' transparency.
        Dim CM As Imaging.ColorMatrix = New Imaging.ColorMatrix(New Single()() _
                                                                {New Single() {1, 0, 0, 0, 0}, _
                                                                 New Single() {0, 1, 0, 0, 0}, _
                                                                 New Single() {0, 0, 1, 0, 0}, _
                                                                 New Single() {0, 0, 0, 0, 0}, _
                                                                 New Single() {0, 0, 0, AlphaVal, 1}})

        ImageAttr.SetColorMatrix(CM)


        GrfxObj.DrawImage(bm1, _
                          Rectangle.Round(bm1.GetBounds(GraphicsUnit.Pixel)), _
                          0, 0, bm1.Width, bm1.Height, GraphicsUnit.Pixel, ImageAttr)


        ' bm2 is drawn over bm1 at opacity 1 - AlphaVal. At Alpha = 30 that is 0.3 for bm1 and 0.7
        ' for bm2; at 100 only bm1 shows and at 0 only bm2 shows.
        CM = New Imaging.ColorMatrix(New Single()() _
                                      {New Single() {1, 0, 0, 0, 0}, _
                                       New Single() {0, 1, 0, 0, 0}, _
                                       New Single() {0, 0, 1, 0, 0}, _
                                       New Single() {0, 0, 0, 0, 0}, _
                                       New Single() {0, 0, 0, 1 - AlphaVal, 1}})

        ImageAttr.SetColorMatrix(CM)
        GrfxObj.DrawImage(bm2, _
                          Rectangle.Round(bm1.GetBounds(GraphicsUnit.Pixel)), _
                          0, 0, bm2.Width, bm2.Height, GraphicsUnit.Pixel, ImageAttr)
        ' Only the objects made here are disposed; bm1 and bm2 stay with the caller, who also owns
        ' bm3.
        GrfxObj.Dispose()
        ImageAttr.Dispose()

        Return bm3
    End Function

    Public Function GetWallpaper() As String
        Try
            ' The key is opened read-only. A missing key or value causes a NullReferenceException,
            ' which the Catch turns into an empty string.
            Dim rkUserControl As RegistryKey = Registry.CurrentUser.OpenSubKey("Control Panel\Desktop", False)
            Return rkUserControl.GetValue("Wallpaper").ToString()
        Catch
            Return String.Empty
        End Try
    End Function

    Public Sub CopyDirectory(ByVal Src As String, ByVal Dst As String)
        Try
            Dim Fils() As String
            ' Child names are appended by concatenation, so Dst needs a trailing separator. An
            ' empty Dst makes this index throw, and the Catch passes that on to the caller.
            If (Dst(Dst.Length - 1) <> Path.DirectorySeparatorChar) Then Dst &= Path.DirectorySeparatorChar
            ' CreateDirectory also creates any missing parent folders of Dst.
            If (Not Directory.Exists(Dst)) Then Directory.CreateDirectory(Dst)
            Fils = Directory.GetFileSystemEntries(Src)
            For Each FileAndFolder As String In Fils
                If Directory.Exists(FileAndFolder) Then
                    ' A failure in a subfolder is passed on and stops the whole copy.
                    CopyDirectory(FileAndFolder, Dst & Path.GetFileName(FileAndFolder))
                Else
                    ' Passing True overwrites same-named files in Dst. Files already in Dst that
                    ' are not in Src are left alone.
                    File.Copy(FileAndFolder, Dst & Path.GetFileName(FileAndFolder), True)
                End If
            Next
        Catch ex As Exception
            Throw
        End Try
    End Sub

    Public Sub DeleteDirectory(ByVal Src As String)
        Try
            ' The files and subfolders go first, then Src itself; a failure is passed on.
            Dim Fils As String() = Directory.GetFileSystemEntries(Src)
            For Each FileAndFolder As String In Fils
                If Directory.Exists(FileAndFolder) Then
                    ' Recursion empties each subfolder before that subfolder is removed.
                    DeleteDirectory(FileAndFolder)
                Else
                    File.Delete(FileAndFolder)
                End If
            Next
            ' Directory.Delete without the recursive flag needs the folder to be empty, which the
            ' loop above has ensured.
            Directory.Delete(Src)
        Catch ex As Exception
            Throw
        End Try
    End Sub

#End Region

End Module
