' The sheet edits the weather plugin's settings: a city code and a stack of WeatherControl rows,
' each pairing a weather condition with a wallpaper and glass-colour options. ReadData rebuilds
' the rows from the plugin's XML settings file into pnlWeather, and SaveData writes them back in
' the same element layout. PropertySheet_Load has to run first, because it fills cboProperty and
' puts the matching internal property names in a List(Of String) in its Tag. ReadData, lnkAdd,
' cboProperty_SelectedIndexChanged and lnkData all index that list by SelectedIndex.
' PrepareWeatherControl sets up a row for one property, and lnkData fetches live weather to show
' the current reading.
Imports System.IO
Imports System.Xml
Public Class PropertySheet
    Inherits SWPPlugin.PropertySheetEnvelope
    Implements SWPPlugin.IPropertySheet
    Public Sub ReadData() Implements SWPPlugin.IPropertySheet.ReadData
        ' With no settings file the sheet keeps whatever PropertySheet_Load set up: no rows and an
        ' empty city code.
        Dim SettingsPath As String = SWPPlugin.Shared.PluginsSettingsPath & "SWPPlugin_Weather.xml"
        If (Not File.Exists(SettingsPath)) Then
            Exit Sub
        End If

        ' Holds the row being built. It joins pnlWeather only when the next Weather element starts
        ' or after the loop, so every Condition, Image and Aero element that follows a Weather
        ' element applies to that row.
        Dim myweatherPrep As WeatherControl
        Dim Reader As XmlTextReader = New XmlTextReader(SettingsPath)
        Reader.WhitespaceHandling = WhitespaceHandling.None
        Do While Reader.Read
            If Reader.NodeType = XmlNodeType.Element Then
                Select Case Reader.Name
                    ' The city code is an attribute of the root element, read before any row.
                    Case "PluginSettings"
                        txtCityCode.Text = Reader.GetAttribute("CityCode")
                    Case "Weather"
                        ' A new Weather element means the previous row is complete. SendToBack
                        ' moves it to the back of the panel's z-order, which with Dock Top decides
                        ' where it stacks among the rows.
                        If Not myweatherPrep Is Nothing Then
                            Me.pnlWeather.Controls.Add(myweatherPrep)
                            myweatherPrep.SendToBack()
                        End If
                        myweatherPrep = New WeatherControl
                    Case "Aero"
                        ' A fresh options object per Aero element. A missing attribute comes back
                        ' as Nothing, which VB's string comparison treats as equal to
                        ' String.Empty, so the whole block is skipped and the defaults stay.
                        Dim myopts As New SWPPlugin.IPlugin.GlassColorizationOptions
                        If Reader.GetAttribute("UseAeroColorization") <> String.Empty Then
                            With myopts
                                ' The attribute strings are "True" or "False" as SaveData writes
                                ' them, and VB converts them implicitly to Boolean.
                                .UseAeroColorization = Reader.GetAttribute("UseAeroColorization")
                                If .UseAeroColorization Then
                                    .UseCustomColor = Reader.GetAttribute("UseCustomColor")
                                    If .UseCustomColor Then
                                        ' The colour is stored as "R;G;B". For example,
                                        ' "30;144;255" splits into three strings, which convert to
                                        ' integers for FromArgb, and the result is opaque because
                                        ' no alpha is stored.
                                        Dim arr() As String = Split(Reader.GetAttribute("GlassCustomColor"), ";")
                                        .GlassCustomColor = Color.FromArgb(arr(0), arr(1), arr(2))
                                    End If
                                    .UseRandomColors = Reader.GetAttribute("UseRandomColors")
                                    .UseImageColor = Reader.GetAttribute("UseImageColor")
                                    .Opacity = Reader.GetAttribute("Opacity")
                                    ' Saturation and Brightness are set only when present, so
                                    ' files without them keep the options' own defaults.
                                    If Reader.GetAttribute("Saturation") <> String.Empty Then .Saturation = Reader.GetAttribute("Saturation")
                                    If Reader.GetAttribute("Brightness") <> String.Empty Then .Brightness = Reader.GetAttribute("Brightness")
                                End If
                            End With
                        End If
                        ' This is assigned even when UseAeroColorization was empty, so the row
                        ' then gets a default options object.
                        myweatherPrep.fileWeather.Options = myopts
                    Case "Condition"
                        With myweatherPrep
                            ' Only the first Condition read decides the combo selection, because
                            ' later ones find SelectedIndex already set. If IndexOf returns -1 the
                            ' combo stays unselected and the next Condition tries again. Setting
                            ' the index raises cboProperty_SelectedIndexChanged over the rows
                            ' already in the panel.
                            If cboProperty.SelectedIndex <= -1 Then cboProperty.SelectedIndex = CType(cboProperty.Tag, List(Of String)).IndexOf(Reader.GetAttribute("Property"))
                            ' The per-property setup runs before Action and the values are
                            ' assigned, so the values read from the file are applied after it.
                            myweatherPrep = PrepareWeatherControl(Reader.GetAttribute("Property"), myweatherPrep)
                            ' CompareAction is stored as its integer value (see SaveData), so
                            ' CType maps it straight back to the enum.
                            .cndWeather.Action = CType(Reader.GetAttribute("CompareAction"), SWPPlugin.IPlugin.ICondition.CompareAction)
                            .cndWeather.Value = Reader.GetAttribute("Value")
                            ' A missing or empty Value2 becomes "0".
                            .cndWeather.Value2 = IIf(Reader.GetAttribute("Value2") = String.Empty, "0", Reader.GetAttribute("Value2"))
                        End With
                    Case "Image"
                        With myweatherPrep
                            .fileWeather.Wallpaper = Reader.GetAttribute("File")
                        End With
                End Select
            End If
        Loop
        ' The last row has no following Weather element to add it, so it is added here.
        If Not myweatherPrep Is Nothing Then Me.pnlWeather.Controls.Add(myweatherPrep) : myweatherPrep.SendToBack()
        Reader.Close()
    End Sub
    Public Sub SaveData() Implements SWPPlugin.IPropertySheet.SaveData
        ' Written in the form ReadData and Plugin.ReadConditions read. The rows go out in the
        ' order of pnlWeather's controls, the order in which ReadData adds them back.
        Dim Writer As New XmlTextWriter(SWPPlugin.Shared.PluginsSettingsPath & "SWPPlugin_Weather.xml", System.Text.Encoding.UTF8)
        Writer.Formatting = Formatting.Indented
        Writer.WriteStartDocument()
        Writer.WriteStartElement("PluginSettings")
        Writer.WriteAttributeString("CityCode", txtCityCode.Text)
        ' Every control in pnlWeather has to be a WeatherControl, because the For Each casts each
        ' one and any other control type would fail the cast.
        For Each myweather As WeatherControl In Me.pnlWeather.Controls
            Writer.WriteStartElement("Weather")
            Writer.WriteStartElement("Condition")
            Writer.WriteAttributeString("Property", myweather.cndWeather.Property)
            ' The action is written as its integer so that ReadData can CType it back.
            Writer.WriteAttributeString("CompareAction", CInt(myweather.cndWeather.Action).ToString)
            Writer.WriteAttributeString("Value", myweather.cndWeather.Value)
            Writer.WriteAttributeString("Value2", myweather.cndWeather.Value2)
            Writer.WriteEndElement()
            ' Image goes before Aero: reading a wallpaper replaces the custom colour with the
            ' image's, and Aero then sets the saved one again.
            Writer.WriteStartElement("Image")
            Writer.WriteAttributeString("File", myweather.fileWeather.Wallpaper)
            Writer.WriteEndElement()
            With myweather.fileWeather.Options
                Writer.WriteStartElement("Aero")
                Writer.WriteAttributeString("UseAeroColorization", .UseAeroColorization.ToString)
                Writer.WriteAttributeString("UseCustomColor", .UseCustomColor.ToString)
                ' Only R, G and B are written, and ReadData rebuilds the colour as opaque.
                Writer.WriteAttributeString("GlassCustomColor", .GlassCustomColor.R & ";" & .GlassCustomColor.G & ";" & .GlassCustomColor.B)
                Writer.WriteAttributeString("UseRandomColors", .UseRandomColors.ToString)
                Writer.WriteAttributeString("UseImageColor", .UseImageColor.ToString)
                Writer.WriteAttributeString("Opacity", .Opacity.ToString)
                Writer.WriteAttributeString("Saturation", .Saturation.ToString)
                Writer.WriteAttributeString("Brightness", .Brightness.ToString)
                Writer.WriteEndElement()
            End With
            ' This closes the Weather element, so each row becomes one Weather element with
            ' Condition, Image and Aero children.
            Writer.WriteEndElement()
        Next
        Writer.WriteEndElement()
        ' Close flushes the writer and releases the settings file.
        Writer.Close()
    End Sub
    ''' <summary>
    ''' Sets up a row for one internal property name and returns the same control it was given.
    ''' Numeric properties get all eight comparisons and a default range in EditValue and
    ''' EditValue2. Conditions and Wind Direction switch to ListMode with only Equal and NotEqual
    ''' plus a list of choices. An unmatched name still gets the name, size and dock.
    ''' </summary>
    Private Function PrepareWeatherControl(ByVal [Property] As String, ByVal itm As WeatherControl) As WeatherControl
        ' & binds looser than +, so the count is added first: with two rows already in the panel
        ' the name is "weather3".
        itm.Name = "weather" & Me.pnlWeather.Controls.Count + 1
        Select Case [Property]
            Case "Temperature"
                itm.Title = MyLanguage.Entry("Temperature").DisplayName
                itm.Property = "Temperature"
                itm.ListMode = False
                Dim actions As New List(Of SWPPlugin.IPlugin.ICondition.CompareAction)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.Equal)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.MoreThan)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.MoreOrEqual)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.LessThan)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.LessOrEqual)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.NotEqual)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.Between)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.NotBetween)
                itm.Actions = actions
                ' The default numbers for each property feed a Between comparison: here 0 to 30,
                ' and 900 to 1000 for Pressure.
                itm.EditValue = 0
                itm.EditValue2 = 30
            Case "Pressure"
                itm.Title = MyLanguage.Entry("Pressure").DisplayName
                itm.Property = "Pressure"
                itm.ListMode = False
                Dim actions As New List(Of SWPPlugin.IPlugin.ICondition.CompareAction)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.Equal)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.MoreThan)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.MoreOrEqual)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.LessThan)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.LessOrEqual)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.NotEqual)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.Between)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.NotBetween)
                itm.Actions = actions
                itm.EditValue = 900
                itm.EditValue2 = 1000
            Case "Humidity"
                itm.Title = MyLanguage.Entry("Humidity").DisplayName
                itm.Property = "Humidity"
                itm.ListMode = False
                Dim actions As New List(Of SWPPlugin.IPlugin.ICondition.CompareAction)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.Equal)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.MoreThan)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.MoreOrEqual)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.LessThan)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.LessOrEqual)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.NotEqual)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.Between)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.NotBetween)
                itm.Actions = actions
                itm.EditValue = 80
                itm.EditValue2 = 100
            Case "Conditions"
                itm.Title = MyLanguage.Entry("Conditions").DisplayName
                itm.Property = "Conditions"
                itm.ListMode = True
                Dim actions As New List(Of SWPPlugin.IPlugin.ICondition.CompareAction)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.Equal)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.NotEqual)
                itm.Actions = actions
                ' Each ConditionValue pairs the translated display name with the fixed value
                ' string that is stored.
                Dim vals As New List(Of SWPPlugin.ConditionControl.ConditionValue)
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("Clear").DisplayName, "Clear"))
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("ScatteredClouds").DisplayName, "Scattered Clouds"))
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("ChanceOfRain").DisplayName, "Chance of Rain"))
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("Overcast").DisplayName, "Overcast"))
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("LightSnow").DisplayName, "Light Snow"))
                itm.Values = vals
                ' The default has to be one of the stored values above ("Clear"), not a translated
                ' name.
                itm.EditValue = "Clear"
            Case "Wind Direction"
                itm.Title = MyLanguage.Entry("WindDirection").DisplayName
                itm.Property = "Wind Direction"
                itm.ListMode = True
                Dim actions As New List(Of SWPPlugin.IPlugin.ICondition.CompareAction)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.Equal)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.NotEqual)
                itm.Actions = actions
                Dim vals As New List(Of SWPPlugin.ConditionControl.ConditionValue)
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("North").DisplayName, "North"))
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("South").DisplayName, "South"))
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("West").DisplayName, "West"))
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("East").DisplayName, "East"))
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("WNW").DisplayName, "WNW"))
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("ENE").DisplayName, "ENE"))
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("ESE").DisplayName, "ESE"))
                vals.Add(New SWPPlugin.ConditionControl.ConditionValue(MyLanguage.Entry("WSW").DisplayName, "WSW"))
                itm.Values = vals
                itm.EditValue = "South"
            Case "Wind Speed"
                itm.Title = MyLanguage.Entry("WindSpeed").DisplayName
                itm.Property = "Wind Speed"
                itm.ListMode = False
                Dim actions As New List(Of SWPPlugin.IPlugin.ICondition.CompareAction)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.Equal)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.MoreThan)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.MoreOrEqual)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.LessThan)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.LessOrEqual)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.NotEqual)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.Between)
                actions.Add(SWPPlugin.IPlugin.ICondition.CompareAction.NotBetween)
                itm.Actions = actions
                itm.EditValue = 5
                itm.EditValue2 = 10
        End Select

        ' With Dock Top the fixed height of 78 stacks the rows vertically, and each one stretches
        ' to the panel's width.
        itm.Size = New Size(200, 78)
        itm.Dock = System.Windows.Forms.DockStyle.Top
        Return itm
    End Function

    Private Sub lnkAdd_LinkClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles lnkAdd.LinkClicked
        ' Uses the current combo selection. cboProperty_SelectedIndexChanged is what enables
        ' lnkAdd, and it runs once an index has been chosen.
        Dim myitem As New WeatherControl
        myitem = PrepareWeatherControl(CType(cboProperty.Tag, List(Of String)).Item(cboProperty.SelectedIndex), myitem)
        Me.pnlWeather.Controls.Add(myitem)
    End Sub
    Private Sub PropertySheet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' In the designer, skipping this keeps the MyLanguage calls from running.
        If Me.DesignMode Then Exit Sub
        ' When no language is active, the default language is used under the plugin's own folder
        ' prefix.
        If MyLanguage.ActiveLanguageName = String.Empty Then MyLanguage.ActiveLanguageName = "SWPPlugin_Weather\" & MyLanguage.DefaultLanguageName

        Me.lblCityCode.Text = MyLanguage.Entry("CityCode").DisplayName
        Me.lnkAdd.Text = MyLanguage.Entry("AddNewCondition").DisplayName
        Me.lnkData.Text = MyLanguage.Entry("GetWeatherData").DisplayName
        With cboProperty
            ' Tag holds a list parallel to Items: index i in both names the same property. Each
            ' Items.Add must stay paired with its Tag.Add, because the handlers map SelectedIndex
            ' through this list. Tag is typed Object, so .Tag.Add is a late-bound call.
            .Tag = New List(Of String)
            .Items.Add(MyLanguage.Entry("Temperature").DisplayName)
            .Tag.Add("Temperature")
            .Items.Add(MyLanguage.Entry("Humidity").DisplayName)
            .Tag.Add("Humidity")
            .Items.Add(MyLanguage.Entry("Pressure").DisplayName)
            .Tag.Add("Pressure")
            .Items.Add(MyLanguage.Entry("Conditions").DisplayName)
            .Tag.Add("Conditions")
            .Items.Add(MyLanguage.Entry("WindDirection").DisplayName)
            .Tag.Add("Wind Direction")
            .Items.Add(MyLanguage.Entry("WindSpeed").DisplayName)
            .Tag.Add("Wind Speed")
        End With

    End Sub

    ''' <summary>
    ''' All rows share the selected property. Changing it resets each row's action to 0, clears its
    ''' value and sets it up again for the new property, which is why ReadData takes only the first
    ''' Condition's property for the combo.
    ''' </summary>
    Private Sub cboProperty_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboProperty.SelectedIndexChanged
        Me.lnkAdd.Enabled = True
        Me.lnkData.Enabled = True
        Dim myitem As WeatherControl
        For Each myitem In Me.pnlWeather.Controls
            myitem.cndWeather.Property = CType(cboProperty.Tag, List(Of String)).Item(cboProperty.SelectedIndex)
            myitem.cndWeather.Action = 0
            myitem.cndWeather.Value = Nothing
            ' PrepareWeatherControl returns the control it was passed, so the row in the panel is
            ' updated in place.
            myitem = PrepareWeatherControl(myitem.cndWeather.Property, myitem)
        Next
    End Sub
    Private Sub lnkData_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkData.LinkClicked
        ' The link is disabled and shows a busy text. Refresh repaints it at once because the
        ' fetch below runs on the UI thread.
        Me.lnkData.Enabled = False
        Me.lnkData.Text = "(" & MyLanguage.Entry("GettingWeather").DisplayName & ")"
        Me.lnkData.Refresh()
        ' The feed address is built from the city code with metric units.
        Dim data As List(Of WeatherController.WeatherItem) = WeatherController.GetWeather("http://rss.wunderground.com/auto/rss_full/global/stations/" & Me.txtCityCode.Text & ".xml?units=metric")
        ' Chooses the reading for the internal property name mapped from the combo selection.
        Dim NewVal As WeatherController.WeatherItem = GetWeather(cboProperty.Tag(cboProperty.SelectedIndex), data)
        Me.lnkData.Enabled = True
        Me.lnkData.Text = MyLanguage.Entry("CurrentValueIs").DisplayName & " " & NewVal.Value
        Me.lnkData.Refresh()
    End Sub

    ''' <summary>
    ''' Linear search that returns the first item whose Property matches. With no match the loop
    ''' ends and the function returns its default value.
    ''' </summary>
    Private Function GetWeather(ByVal prop As String, ByVal arr As List(Of WeatherController.WeatherItem)) As WeatherController.WeatherItem
        For Each itm As WeatherController.WeatherItem In arr
            If itm.Property = prop Then Return itm
        Next
    End Function

    Private Sub imgWunderground_Click(sender As Object, e As System.EventArgs) Handles imgWunderground.Click
        ' Passing a web address to Process.Start opens it in the default browser.
        System.Diagnostics.Process.Start("http://wunderground.com")
    End Sub
End Class
