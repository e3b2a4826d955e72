' Keeps one wallpaper plugin running from the tray and serves as its preferences window. On load
' it copies the language files to the user's local application data folder, reads the settings,
' loads the active plugin named there, builds one button per plugin folder and starts a timer that
' calls the active plugin's Run on each tick. Plugin buttons raise selection and activation
' events. Selection swaps the settings sheet shown in the contents panel, and activation replaces
' ActivePlugin; the handlers share ActivePlugin, the settings in Locals and the timer interval.
' Plugins answer with WallpaperChangeRequested, which may apply a glass colour and then sets the
' desktop wallpaper through SystemParametersInfo. Closing the window only hides it, and only the
' Exit menu item lets the form close.
Imports SWPPlugin
Imports ComponentFactory.Krypton.Toolkit
Imports System.Runtime.InteropServices
Imports System.IO
Imports System.Runtime.CompilerServices

''' <summary>
''' SmartWallpaper Preferences
''' </summary>
''' <remarks></remarks>
Public Class frmMain

    ''' <summary>
    ''' Declared Auto so the path string is marshalled in the platform's native character set;
    ''' lpvParam carries the wallpaper file path.
    ''' </summary>
    Private Declare Auto Function SystemParametersInfo Lib "user32" (ByVal uAction As Int32, ByVal uParam As Int32, ByVal lpvParam As String, ByVal fuWinIni As Int32) As Int32
    ''' <summary>
    ''' Action code that tells SystemParametersInfo to set the desktop wallpaper from the file path
    ''' in lpvParam.
    ''' </summary>
    Private Const SPI_SETDESKTOPWALLPAPER = 20
    ''' <summary>
    ''' Used together with SPIF_SENDWININICHANGE: the change is written to the user profile and
    ''' broadcast to running windows.
    ''' </summary>
    Private Const SPIF_UPDATEINIFILE = &H1
    Private Const SPIF_SENDWININICHANGE = &H2

    ''' <summary>
    ''' Plugin instance the timer drives; Nothing when no plugin is active or when loading it
    ''' failed.
    ''' </summary>
    Dim ActivePlugin As IPlugin             'Besturingsplugin
    ''' <summary>
    ''' Id from the last wallpaper request that carried a condition; it is handed back to the plugin
    ''' as GlobalActiveConditionId.
    ''' </summary>
    Dim CurrentConditionId As Guid          'Actieve conditie
    ''' <summary>
    ''' Filled by FillPluginsButtons and cleared together with pnlButtons.
    ''' </summary>
    Private PluginButtons As New List(Of PluginButton)
    ''' <summary>
    ''' Sheet created for the selected button; it is Nothing until a button is selected, and cmdSave
    ''' saves through it.
    ''' </summary>
    Private SheetControl As IPropertySheet  'Versturingssheet-control
    ''' <summary>
    ''' Set only by the Exit menu item; while it is False, FormClosing cancels the close and hides
    ''' the form instead.
    ''' </summary>
    Private fCanExit As Boolean = False     'Is het toegestaan om het programma skados te verlaten?
    ''' <summary>
    ''' Raised while MadeActive turns the other buttons off, so any MadeActive or MadeDisabled
    ''' events those changes raise return at once.
    ''' </summary>
    Private _fIgnorePluginStateChange As Boolean = False

#Region "EventHandling"

    ''' <summary>
    ''' Runs the active plugin once per tick; the interval is UpdateInterval seconds, set at load
    ''' and again whenever a plugin is made active.
    ''' </summary>
    Private Sub tmrTick_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles tmrTick.Tick

        CheckConditions()

    End Sub

    Private Sub frmMain_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing

        ' Any close request other than the one from Exit, such as the title bar's close button, is
        ' cancelled and the window is minimised and hidden.
        If fCanExit Then

        Else
            e.Cancel = True
            Me.WindowState = FormWindowState.Minimized
            Me.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Settings are read before the language and interval are applied, plugins are read before the
    ''' buttons are filled, and the timer starts last, so the first tick finds ActivePlugin already
    ''' set.
    ''' </summary>
    Private Sub frmMain_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

        'Kopieer talen

        Try
            ' The old copy is deleted first so that languages removed from the install folder do
            ' not linger in the user's copy.
            If Directory.Exists(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Swex\Plugins\Languages\") Then
                DeleteDirectory(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Swex\Plugins\Languages\")
            End If
            CopyDirectory(Application.StartupPath + "\Languages\", Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Swex\Plugins\Languages\")
        Catch ex As Exception
            ' A failed copy is reported, but loading continues with whatever language files are
            ' present.
            MessageBox.Show("Failed to copy languages: " + ex.Message, "SmartWallpaper")
        End Try


        'Voeg talen toe aan contextmenu:
        For Each l As List(Of String) In GetLanguageNames()
            ' Index 0 of each entry becomes the menu text and index 1 the tag that
            ' LanguageItem_Click reads back.
            cmnuLanguage.Items.Add(l(0), Nothing, AddressOf LanguageItem_Click).Tag = l(1)
        Next

        'Lees instellingen
        Me.Visible = False 'Verberg dit formulier tijdelijk
        [Shared].ApplicationForm = Me
        ReadLocalSettings()

        'Is er een taal ingesteld
        If Locals.Language = String.Empty Then
            ' An empty stored language falls back to English and is saved at once, so the next
            ' start reads it.
            Locals.Language = "English"
            SaveLocalSettings()
        End If

        'Stel standaard kantoortaal in
        lnkLanguage.Text = MyLanguage.DefaultLanguageName

        'Pas taal toe
        Me.ApplyLanguage()

        ' A stored 0 would give the timer a zero interval, so it defaults to 10 seconds, which
        ' becomes 10000 ms below.
        If Locals.UpdateInterval = 0 Then
            'Interval staat op nul, dit is ongeldig, dit moet dan de eerste keer
            'ingesteld worden.
            Locals.UpdateInterval = 10
        End If

        lnkActivePlugin.Enabled = (Locals.ActivePluginName <> String.Empty)
        udInterval.Value = Locals.UpdateInterval

        'Lees de plugins, en zet de enige enabled plugin in command
        ReadPlugins()

        'Vul de pluginknoppen
        FillPluginsButtons()

        'Controleer de condities
        CheckConditions()

        'Simuleer het op-click van de actieve plugin
        lnkActivePlugin_LinkClicked(lnkActivePlugin, New System.EventArgs)

        ' The timer counts milliseconds: an UpdateInterval of 10 gives 10000.
        tmrTick.Interval = 1000 * Locals.UpdateInterval
        tmrTick.Enabled = True
        tmrTick.Start()

    End Sub

    Private Sub LanguageItem_Click(ByVal sender As Object, ByVal e As EventArgs)

        ' Only the file name without extension is kept from the tag; for example, a tag of
        ' "Languages\Deutsch.xml" gives "Deutsch".
        MyLanguage.ActiveLanguageName = Path.GetFileNameWithoutExtension(sender.Tag)
        Locals.Language = MyLanguage.ActiveLanguageName
        Me.ApplyLanguage()
        SaveLocalSettings()
        ' sender is typed Object, so Tag and Text are late-bound and resolve to the clicked menu
        ' item's properties at run time.
        Me.lnkLanguage.Text = sender.Text

    End Sub

#End Region
#Region "PluginHandling"

    ''' <summary>
    ''' A button is made for each folder under Plugins whose plugin FindPlugin can load; a folder
    ''' that fails still advances i, so button names can skip numbers.
    ''' </summary>
    Private Sub FillPluginsButtons()

        Dim i As Int16 = 0

        pnlButtons.Controls.Clear()
        PluginButtons.Clear()

        Dim AllDirectories() As String = _
            Directory.GetDirectories(Application.StartupPath & "\Plugins\")
        For Each SingleDirectory As String In AllDirectories

            i += 1

            Dim NewButton As New PluginButton
            With NewButton
                .Name = "plb" & i
                .Location = New Point(0, 0)
                .Size = New Size(20, 60)
                .Dock = DockStyle.Top
                .CreateControl()

                'Vertaal knoppen

                .chkMakeActive.Text = MyLanguage.Entry("Preferences_Plugin_UseThisPlugIn").DisplayName

                Dim plgPlugin As IPlugin = FindPlugin(Path.GetFileNameWithoutExtension(SingleDirectory))
                ' The skipped button was created but is never added to the panel or the list.
                If IsNothing(plgPlugin) = True Then Continue For

                ' The handlers are attached before Active is set below, so any MadeActive event
                ' that setting raises reaches PluginButton_MadeActive.
                AddHandler .Selected, AddressOf PluginButton_Selected
                AddHandler .Unselected, AddressOf PluginButton_UnSelected
                AddHandler .MadeActive, AddressOf PluginButton_MadeActive
                AddHandler .MadeDisabled, AddressOf PluginButton_MadeDisabled

                ' Folder names serve as plugin names, so the button whose folder matches the saved
                ' ActivePluginName is marked active.
                .Active = (Path.GetFileNameWithoutExtension(SingleDirectory) = Locals.ActivePluginName)
                If .Active Then lnkActivePlugin.Text = plgPlugin.PluginDescription
                If .Active Then lnkActivePlugin.Enabled = True
                .PluginDescription = plgPlugin.PluginDescription

                .PluginName = Path.GetFileNameWithoutExtension(SingleDirectory)

                'Dispose Plugin
                plgPlugin = Nothing

                pnlButtons.Controls.Add(NewButton)
                PluginButtons.Add(NewButton)

            End With




        Next

    End Sub

    ''' <summary>
    ''' This function will check if the control is supported. If this is the case,
    ''' it will apply the settings.
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub cmdSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdSave.Click

        ' With no button selected yet there is no sheet to save.
        If IsNothing(SheetControl) Then Exit Sub

        SheetControl.SaveData()

        'Reload application
        If IsNothing(ActivePlugin) = False Then
            ' Re-reading lets the running plugin pick up conditions the sheet just saved; it is
            ' done whichever plugin's sheet is shown.
            ActivePlugin.ReadConditions()
        End If

    End Sub

    ''' <summary>
    ''' Verander naar actieve plugin
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub lnkActivePlugin_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkActivePlugin.LinkClicked

        ' No button is selected when none matches ActivePluginName, for example when that name is
        ' empty.
        For Each Plb As PluginButton In pnlButtons.Controls

            If (Plb.PluginName = Locals.ActivePluginName) Then Plb.IsSelected = True

        Next

    End Sub

    Private Sub udInterval_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles udInterval.ValueChanged

        ' The timer only receives the new interval the next time a plugin is made active.
        Locals.UpdateInterval = Convert.ToInt32(udInterval.Value)

    End Sub

    ''' <summary>
    ''' Each selection loads a fresh plugin instance just to create its sheet; ActivePlugin is left
    ''' untouched.
    ''' </summary>
    Private Sub PluginButton_Selected(ByVal sender As PluginButton, ByVal e As EventArgs)

        'Verberg huidige contents
        pnlContents.Visible = False

        'Toon loading
        pnlLoading.Visible = True
        ' Refresh repaints at once, because the sheet is built on the UI thread below and the
        ' loading panel would otherwise not draw until the build had finished.
        pnlLoading.Refresh()
        pnlLoading.Invalidate()
        imgLoading.Refresh()
        imgLoading.Invalidate()
        lblLoading.Refresh()
        lblLoading.Invalidate()

        'De-select alle buttons behalve die van de aangeklikte button
        For Each ctl As PluginButton In pnlButtons.Controls
            ' Leaves only the clicked button selected.
            If ctl IsNot sender Then ctl.IsSelected = False
        Next

        'Toon instellingen van plugin
        hdrSettings.Values.Heading = sender.PluginDescription

        'Vind plugin
        Dim plgPlugin As IPlugin = FindPlugin(sender.PluginName)
        ' If loading fails, the loading panel stays visible and the old contents stay hidden.
        If plgPlugin Is Nothing Then Exit Sub

        ' Redraw is held off while the old sheet is swapped for the new one, and turned back on
        ' before the panel is shown.
        Main.SetRedraw(pnlContents, False)

        'Creëer pageControl
        SheetControl = plgPlugin.CreatePropertySheet
        DirectCast(SheetControl, System.Windows.Forms.UserControl).Dock = System.Windows.Forms.DockStyle.Fill
        SheetControl.ReadData()

        'Verberg huidige contents
        ' The previous sheet is disposed once it is taken out, so its controls and handles go.
        Dim OldSheets(pnlContents.Controls.Count - 1) As Control
        ' The controls are copied to an array first because Clear empties the collection they
        ' would otherwise be read from.
        pnlContents.Controls.CopyTo(OldSheets, 0)
        pnlContents.Controls.Clear()
        For Each OldSheet As Control In OldSheets
            OldSheet.Dispose()
        Next
        pnlContents.Controls.Add(DirectCast(SheetControl, System.Windows.Forms.UserControl))


        Main.SetRedraw(pnlContents, True)
        pnlContents.Invalidate()
        pnlContents.Refresh()
        pnlContents.Visible = True
        pnlLoading.Visible = False

    End Sub

    ''' <summary>
    ''' Keeps at least one button selected: if none is left selected, the sender is selected again.
    ''' </summary>
    Private Sub PluginButton_UnSelected(ByVal sender As PluginButton, ByVal e As EventArgs)

        'Controleer op selectie
        Dim AnySelected As Boolean = False

        For Each Plb As PluginButton In pnlButtons.Controls
            If Plb.IsSelected Then
                AnySelected = True
            End If
        Next

        If AnySelected = False Then
            sender.IsSelected = True
        End If

    End Sub

    Private Sub PluginButton_MadeActive(ByVal sender As PluginButton, ByVal e As EventArgs)

        'Exit bij geen actievemodus
        If _fIgnorePluginStateChange Then Exit Sub

        ' A button with no plugin name cannot be matched to a plugin folder, so it is ignored.
        If sender.PluginName = String.Empty Then
            'Fout in plugin-geladen-code
            Exit Sub
        End If

        _fIgnorePluginStateChange = True
        'Het kan zijn dat een andere plugin actief is. Deze plugin moet uitgeschakeld worden
        For Each Plb As PluginButton In pnlButtons.Controls
            ' Only one plugin may be active, so every other active button is turned off.
            If Plb.Active And (Plb IsNot sender) Then Plb.Active = False
        Next
        _fIgnorePluginStateChange = False

        'Disable active plugin
        If Not IsNothing(ActivePlugin) Then
            ActivePlugin.Enabled = False
            ActivePlugin.Conditions.Clear()
            ActivePlugin = Nothing
        End If

        Locals.ActivePluginName = sender.PluginName

        'Enable new plugin
        ActivePlugin = FindPlugin(Locals.ActivePluginName)
        ActivePlugin.Enabled = True
        ActivePlugin.ReadConditions()
        ' Run is called at once so the new plugin's conditions take effect without waiting for the
        ' next tick.
        ActivePlugin.Run()

        lnkActivePlugin.Enabled = (Locals.ActivePluginName <> String.Empty)

        'Toon plugin
        lnkActivePlugin.Text = ActivePlugin.PluginDescription

        ' Restarting applies any interval changed since the last start and begins a full new
        ' interval from now.
        tmrTick.Stop()
        tmrTick.Interval = (Locals.UpdateInterval * 1000)
        tmrTick.Start()

    End Sub

    ''' <summary>
    ''' The timer keeps running, but CheckConditions returns at once while ActivePlugin is Nothing.
    ''' </summary>
    Private Sub PluginButton_MadeDisabled(ByVal sender As PluginButton, ByVal e As EventArgs)

        'Exit bij geen actievemodus
        If _fIgnorePluginStateChange Then Exit Sub

        If Not IsNothing(ActivePlugin) Then
            ActivePlugin.Enabled = False
            ActivePlugin.Conditions.Clear()
        End If

        ' With an empty name, ReadPlugins matches no folder at the next start, so no plugin runs.
        Locals.ActivePluginName = String.Empty
        ActivePlugin = Nothing

        lnkActivePlugin.Enabled = (Locals.ActivePluginName <> String.Empty)

        'Toon plugin
        lnkActivePlugin.Text = MyLanguage.Entry("Preferences_NoActivePlugIns").DisplayName

    End Sub

    ''' <summary>
    ''' Find extension, load it and return instance
    ''' </summary>
    Private Function FindPlugin(ByVal PluginName As String) As IPlugin

        ' Each call loads and creates a new instance, so every caller gets its own object.
        Dim plgPlugin As IPlugin = LoadPlugin(PluginName)
        If plgPlugin Is Nothing Then Return Nothing

        AddHandler plgPlugin.WallpaperChangeRequested, AddressOf Plugin_WallpaperChangeRequested
        AddHandler plgPlugin.TaskCompleted, AddressOf Plugin_TaskCompleted

        Return plgPlugin

    End Function

    Private Sub ReadPlugins()

        Dim strPlugins As String = Application.StartupPath & "\Plugins\"

        Dim AllDirectories() As String = _
            Directory.GetDirectories(strPlugins)

        For Each SingleDirectory As String In AllDirectories

            If Path.GetFileNameWithoutExtension(SingleDirectory) = Locals.ActivePluginName Then

                ' Loaded through LoadPlugin directly, so the event handlers are added below by
                ' hand, as FindPlugin would add them.
                ActivePlugin = LoadPlugin(Path.GetFileNameWithoutExtension(SingleDirectory))
                ' A DLL that fails to load, or has no plugin type, leaves no active plugin.
                If ActivePlugin Is Nothing Then Exit For
                ActivePlugin.Enabled = True

                'Voeg handlers toe
                AddHandler ActivePlugin.WallpaperChangeRequested, AddressOf Plugin_WallpaperChangeRequested
                AddHandler ActivePlugin.TaskCompleted, AddressOf Plugin_TaskCompleted

                'Lees condities van deze plugin
                ActivePlugin.ReadConditions()

            End If

        Next

    End Sub

    Private Function LoadPlugin(ByVal PluginName As String) As IPlugin

        Try

            ' For example, the name "Clock" gives Plugins\Clock\Clock.dll under the startup path.
            Dim strPath As String = _
                Application.StartupPath & "\Plugins\" & PluginName & "\" & PluginName & ".dll"

            Dim fileAssembly As System.Reflection.Assembly = _
                System.Reflection.Assembly.LoadFile(strPath)


            ' The assembly must contain a type named SWP_Plugin.Plugin that implements IPlugin; if
            ' that type is absent, CreateInstance returns Nothing and Nothing is returned without
            ' a message.
            LoadPlugin = DirectCast( _
                fileAssembly.CreateInstance("SWP_Plugin.Plugin"), IPlugin)

        Catch ex As Exception

            Dim strError As String = MyLanguage.Entry("Preferences_Message_CannotLoadPlugIn").DisplayName
            ' The "%s" in the translated message is replaced by the plugin name in double quotes;
            ' Chr(34) is the quote character.
            MessageBox.Show(Replace(strError, "%s", Chr(34) & PluginName & Chr(34)), "SmartWallpaper", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            Return Nothing
        End Try

    End Function

    Private Sub CheckConditions()

        Try

            ' Any exception from Run is caught and ignored, so a failing check does not stop the
            ' timer.
            If IsNothing(ActivePlugin) Then Exit Sub

            If ActivePlugin.Enabled Then ActivePlugin.Run()

        Catch ex As Exception

        End Try

    End Sub

#End Region
#Region "PluginProgressHandling"

    Private Sub Plugin_WallpaperChangeRequested(ByVal sender As IPlugin, ByVal e As IPlugin.IWallpaperChangeRequestedEventArgs)

        ' If the event carries no condition, the last known condition id is kept and the glass
        ' colour is left as it is.
        If Not IsNothing(e.Condition) Then
            CurrentConditionId = e.Condition.Id
        End If

        ' The id is written back to the plugin on every request, even when it has not changed.
        ActivePlugin.GlobalActiveConditionId = CurrentConditionId

        If Not IsNothing(e.Condition) AndAlso Not IsNothing(e.Condition.AeroOptions) Then
            If e.Condition.AeroOptions.UseAeroColorization Then
                'Aero is actief
                Dim MotiveColor As Color

                'Haal de kleur op
                If e.Condition.AeroOptions.UseAeroColorization Then
                    ' Precedence is custom colour, then image colour, then random colour; if none
                    ' of these is set, MotiveColor keeps its default empty value.
                    If e.Condition.AeroOptions.UseCustomColor Then
                        MotiveColor = e.Condition.AeroOptions.GlassCustomColor
                    ElseIf e.Condition.AeroOptions.UseImageColor Then
                        ' Using disposes the bitmap at once, so the file is not held locked while
                        ' the same path is set as the wallpaper below.
                        Using WallpaperImage As Image = Bitmap.FromFile(e.NewWallpaper)
                            MotiveColor = [Shared].GetMotiveColor(WallpaperImage)
                        End Using
                    ElseIf e.Condition.AeroOptions.UseRandomColors Then
                        Dim ColorRandomGen As New Random
                        ' The array holds four bytes, but only the first three are used, as red,
                        ' green and blue; the three-argument FromArgb makes the colour fully
                        ' opaque.
                        Dim byteHexValue(3) As Byte
                        Randomize()
                        ColorRandomGen.NextBytes(byteHexValue)
                        MotiveColor = Color.FromArgb( _
                            byteHexValue(0), _
                            byteHexValue(1), _
                            byteHexValue(2))
                    End If
                End If

                ' Percentages are scaled to 0–255; for example, Saturation 50 gives 127.5, which
                ' CUInt rounds to the even value 128.
                DWMColorization.SetColor( _
                    MotiveColor, _
                    CUInt(255 * (e.Condition.AeroOptions.Saturation / 100)), _
                    CUInt(255 * (e.Condition.AeroOptions.Opacity / 100)), _
                    CUInt(255 * (e.Condition.AeroOptions.Brightness / 100)))

            End If

        End If

        ' The wallpaper is set whether or not a glass colour was applied.
        If SystemParametersInfo(SPI_SETDESKTOPWALLPAPER, 0, e.NewWallpaper, _
                            SPIF_UPDATEINIFILE Or SPIF_SENDWININICHANGE) <> 1 Then

        End If

    End Sub

    Private Sub Plugin_TaskCompleted(ByVal sender As IPlugin, ByVal e As System.EventArgs)

    End Sub

#End Region
#Region "TaskbarHandling"

    Private Sub mnuSettings_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuSettings.Click

        'Toon
        Me.Visible = True
        ' Restores the window that FormClosing minimised and hid.
        Me.WindowState = FormWindowState.Normal

    End Sub

    Private Sub mnuExit_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuExit.Click

        ' Set first so that FormClosing, which Application.Exit raises, does not cancel the close.
        fCanExit = True
        ' The interval chosen in udInterval and the active plugin name reach the stored settings
        ' on this save.
        SaveLocalSettings()
        ' Mono's NotifyIcon is not disposed with the form's components; left to its finalizer,
        ' it hangs or crashes the shutdown trying to leave the tray after the message loop has ended.
        ntfMain.Dispose()
        Application.Exit()

    End Sub

    Private Sub mnuPause_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuPause.Click

        ' Pausing only stops the timer; the active plugin stays enabled.
        If tmrTick.Enabled Then
            mnuPause.Text = MyLanguage.Entry("Menu_Resume").DisplayName
            tmrTick.Enabled = False
        Else
            mnuPause.Text = MyLanguage.Entry("Menu_Pause").DisplayName
            tmrTick.Enabled = True
        End If

    End Sub

    Private Sub mnuAbout_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles mnuAbout.Click

        ' A new, non-modal About window opens on each click.
        Dim frmAbout As New frmAbout
        frmAbout.Show()

    End Sub

#End Region
#Region "LanguageHandling"

    ''' <summary>
    ''' Resets lnkActivePlugin to the no-active-plugin text; at load, FillPluginsButtons runs
    ''' afterwards and puts the active plugin's description back.
    ''' </summary>
    Private Sub ApplyLanguage()

        Me.Text = MyLanguage.Entry("Preferences_Caption").DisplayName

        lblActivePlugin.Text = MyLanguage.Entry("Preferences_ActivePlugIn").DisplayName
        lblCheckConditionsEvery.Text = MyLanguage.Entry("Preferences_CheckConditionsEvery").DisplayName
        lblLoading.Text = MyLanguage.Entry("Preferences_Loading").DisplayName
        lblSeconds.Text = MyLanguage.Entry("Preferences_Seconds").DisplayName
        lnkActivePlugin.Text = MyLanguage.Entry("Preferences_NoActivePlugIns").DisplayName

        hdrPlugins.Values.Heading = MyLanguage.Entry("Preferences_PlugIns").DisplayName
        hdrSettings.Values.Description = MyLanguage.Entry("Preferences_PlugInSettings").DisplayName

        cmdSave.Text = MyLanguage.Entry("Preferences_SaveSettings").DisplayName

        mnuAbout.Text = MyLanguage.Entry("Menu_About").DisplayName
        mnuExit.Text = MyLanguage.Entry("Menu_Exit").DisplayName
        mnuPause.Text = MyLanguage.Entry("Menu_Pause").DisplayName
        mnuSettings.Text = MyLanguage.Entry("Menu_Settings").DisplayName

    End Sub

    Public Sub DoEvents()

        System.Windows.Forms.Application.DoEvents()

    End Sub

    Private Sub lnkLanguage_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lnkLanguage.MouseClick

        ' Opens the language menu just below the link, aligned with its left edge.
        Me.cmnuLanguage.Show(Me.lnkLanguage, New Point(0, Me.lnkLanguage.Height))

    End Sub

#End Region

#Region "Buffering"
    Private GraphicManager As BufferedGraphicsContext
    Private ManagedBackBuffer As BufferedGraphics
#End Region

End Class
