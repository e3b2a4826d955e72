' Picks a wallpaper from the current weather for one city. ReadConditions loads the city code and
' an ordered list of rules from the plug-in's XML settings file. Run reads the weather feed for
' that city and checks the rules in list order. The first rule whose property reading passes its
' comparison wins, and its wallpaper is requested unless that rule is already the active one.
' ReadConditions must run before Run, because Run returns early while the rule list or city code
' is empty.
Imports SWPPlugin
Imports System.Xml
Public Class Plugin
    Implements IPlugin
    ''' <summary>
    ''' Filled only from the PluginSettings element's CityCode attribute; Run returns without
    ''' fetching anything while it is empty, and otherwise puts it straight into the feed URL.
    ''' </summary>
    Private CityCode As String = String.Empty
    Public Event TaskCompleted As SWPPlugin.IPlugin.TaskCompletedEventHandler Implements SWPPlugin.IPlugin.TaskCompleted
    Public Event WallpaperChangeRequested As SWPPlugin.IPlugin.WallpaperChangeRequestedEventHandler Implements SWPPlugin.IPlugin.WallpaperChangeRequested
    Private pty_Conditions As New List(Of IPlugin.ICondition)
    Public Property Conditions() As System.Collections.Generic.List(Of IPlugin.ICondition) Implements SWPPlugin.IPlugin.Conditions
        Get
            Return pty_Conditions
        End Get
        Set(ByVal value As System.Collections.Generic.List(Of IPlugin.ICondition))
            pty_Conditions = value
        End Set
    End Property
    ''' <summary>
    ''' Run compares the winning rule's Id with this value and skips the wallpaper request when they
    ''' are equal, so an unchanged result does not ask for the same wallpaper again.
    ''' </summary>
    Private pty_GlobalActiveConditionId As Guid
    Public Property GlobalActiveConditionId() As Guid Implements SWPPlugin.IPlugin.GlobalActiveConditionId
        Get
            Return pty_GlobalActiveConditionId
        End Get
        Set(ByVal value As Guid)
            pty_GlobalActiveConditionId = value
        End Set
    End Property
    Private pty_Enabled As Boolean
    Public Property Enabled() As Boolean Implements SWPPlugin.IPlugin.Enabled
        Get
            Return pty_Enabled
        End Get
        Set(ByVal value As Boolean)
            pty_Enabled = value
        End Set
    End Property

    Public ReadOnly Property PluginDescription() As String Implements SWPPlugin.IPlugin.PluginDescription
        Get
            Return "Weather Plug-In"
        End Get
    End Property

    Public ReadOnly Property PluginName() As String Implements SWPPlugin.IPlugin.PluginName
        Get
            Return "SWPPLGWeather"
        End Get
    End Property
    ''' <summary>
    ''' A new list is built on every read, so a caller that changes the returned list does not
    ''' change what later callers get.
    ''' </summary>
    Public ReadOnly Property AvailableProperties() As System.Collections.Generic.List(Of String) Implements SWPPlugin.IPlugin.AvailableProperties
        Get
            Dim arr As New List(Of String)
            arr.Add("Temperature")
            arr.Add("Pressure")
            arr.Add("Humidity")
            arr.Add("Wind Direction")
            arr.Add("Wind Speed")
            arr.Add("Conditions")
            Return arr
        End Get
    End Property
    Public Sub ReadConditions() Implements SWPPlugin.IPlugin.ReadConditions
        ' The file name is appended with no separator inserted, so the settings path has to carry
        ' its own trailing separator.
        Dim path As String = [Shared].PluginsSettingsPath & "SWPPlugin_Weather.xml"
        ' Clearing comes before the existence check, so a missing file leaves an empty rule list
        ' and Run then does nothing.
        Conditions.Clear()
        If Not (IO.File.Exists(path)) Then Return
        Dim reader As New XmlTextReader(path)
        reader.WhitespaceHandling = WhitespaceHandling.None
        Dim condition As IPlugin.Condition = Nothing
        Dim options As IPlugin.GlassColorizationOptions
        ' Each Weather element starts a new rule, and the Aero, Condition and Image elements after
        ' it fill that rule in. A rule is only added when the next Weather element starts, or
        ' after the loop for the last one.
        While reader.Read
            If reader.NodeType = XmlNodeType.Element Then
                Select Case reader.Name
                    Case "PluginSettings"
                        CityCode = reader.GetAttribute("CityCode")
                    Case "Weather"
                        If Not (condition Is Nothing) Then
                            Conditions.Add(condition)
                        End If
                        condition = New IPlugin.Condition
                    Case "Aero"
                        options = New IPlugin.GlassColorizationOptions
                        ' A missing attribute gives Nothing, which VB string comparison treats
                        ' like an empty string, so both cases skip the colour settings and leave
                        ' the options at their defaults.
                        If reader.GetAttribute("UseAeroColorization") <> String.Empty Then
                            With options
                                .UseAeroColorization = reader.GetAttribute("UseAeroColorization")
                                If .UseAeroColorization Then
                                    .UseCustomColor = reader.GetAttribute("UseCustomColor")
                                    If .UseCustomColor Then
                                        ' The colour is stored as "R;G;B", so "255;128;0" splits
                                        ' into three parts that convert to Color.FromArgb(255,
                                        ' 128, 0).
                                        Dim parts() As String = Split(reader.GetAttribute("GlassCustomColor"), ";")
                                        .GlassCustomColor = Color.FromArgb(parts(0), parts(1), parts(2))
                                    End If
                                    .UseRandomColors = reader.GetAttribute("UseRandomColors")
                                    .UseImageColor = reader.GetAttribute("UseImageColor")
                                    .Opacity = reader.GetAttribute("Opacity")
                                    If reader.GetAttribute("Saturation") <> String.Empty Then .Saturation = reader.GetAttribute("Saturation")
                                    If reader.GetAttribute("Brightness") <> String.Empty Then .Brightness = reader.GetAttribute("Brightness")
                                End If
                            End With
                        End If
                        ' Options are assigned even when colorization is not set, so every rule
                        ' with an Aero element gets an options object.
                        condition.AeroOptions = options
                    Case "Condition"
                        With condition
                            ' Property must match one of the item names in the feed for the rule
                            ' to be checked at all in Run.
                            .Property = reader.GetAttribute("Property")
                            .Action = reader.GetAttribute("CompareAction")
                            .Value = reader.GetAttribute("Value")
                            .Value2 = reader.GetAttribute("Value2")
                        End With
                    Case "Image"
                        With condition
                            .Wallpaper = reader.GetAttribute("File")
                        End With
                End Select
            End If
        End While
        ' Adds the final rule, because no later Weather element comes to add it.
        If Not (condition Is Nothing) Then Conditions.Add(condition)
        ' The reader is closed only after the whole file has been read.
        reader.Close()
    End Sub

    ''' <summary>
    ''' Returns the first item whose Property matches, or an empty item (Property Nothing) when none
    ''' does.
    ''' </summary>
    Private Function GetWeather(ByVal prop As String, ByVal arr As List(Of WeatherController.WeatherItem)) As WeatherController.WeatherItem
        For Each element In arr
            If element.Property = prop Then
                Return element
            End If
        Next
    End Function
    Public Sub Run() Implements SWPPlugin.IPlugin.Run
        ' These guards mean nothing is fetched and no event is raised until ReadConditions has
        ' loaded at least one rule and a city code.
        If Conditions Is Nothing Then Return
        If Conditions.Count = 0 Then Return
        If CityCode = String.Empty Then Return
        Dim arr As List(Of WeatherController.WeatherItem)
        ' The units=metric query asks the feed for metric readings, so rule thresholds are
        ' compared as metric numbers.
        arr = WeatherController.GetWeather("http://rss.wunderground.com/auto/rss_full/global/stations/" & CityCode & ".xml?units=metric")
        ' Each rule is compared against the reading of its own Property; a rule whose Property the
        ' feed does not hold is skipped.
        Dim reading As WeatherController.WeatherItem
        Dim winner As IPlugin.Condition = Nothing
        ' Rule order is file order, and the loop stops at the first match, so an earlier rule wins
        ' over a later one that would also match.
        For Each item In Me.Conditions
            reading = GetWeather(item.Property, arr)
            If reading.Property Is Nothing Then Continue For
            Select Case item.Action
                Case IPlugin.ICondition.CompareAction.Equal
                    ' Equal and NotEqual compare the raw strings. All the other comparisons
                    ' convert both sides with CInt, so a reading of "21" against a rule value of
                    ' "18" passes MoreThan as 21 > 18.
                    If reading.Value = item.Value Then
                        winner = item
                        Exit For
                    End If
                Case IPlugin.ICondition.CompareAction.NotEqual
                    If reading.Value <> item.Value Then
                        winner = item
                        Exit For
                    End If
                Case IPlugin.ICondition.CompareAction.LessOrEqual
                    If CInt(reading.Value) <= CInt(item.Value) Then
                        winner = item
                        Exit For
                    End If
                Case IPlugin.ICondition.CompareAction.LessThan
                    If CInt(reading.Value) < CInt(item.Value) Then
                        winner = item
                        Exit For
                    End If
                Case IPlugin.ICondition.CompareAction.MoreOrEqual
                    If CInt(reading.Value) >= CInt(item.Value) Then
                        winner = item
                        Exit For
                    End If
                Case IPlugin.ICondition.CompareAction.MoreThan
                    If CInt(reading.Value) > CInt(item.Value) Then
                        winner = item
                        Exit For
                    End If
                Case IPlugin.ICondition.CompareAction.Between
                    ' Both bounds are inclusive: with Value 10 and Value2 20, a reading of 20
                    ' matches. And does not short-circuit, so both conversions are always
                    ' evaluated.
                    If CInt(reading.Value) >= CInt(item.Value) And _
                    CInt(reading.Value) <= CInt(item.Value2) Then
                        winner = item
                        Exit For
                    End If
                Case IPlugin.ICondition.CompareAction.NotBetween
                    ' NotBetween is the exact opposite of Between, so with bounds 10 and 20 only
                    ' readings below 10 or above 20 match.
                    If Not (CInt(reading.Value) >= CInt(item.Value) And _
                    CInt(reading.Value) <= CInt(item.Value2)) Then
                        winner = item
                        Exit For
                    End If
            End Select
        Next
        ' When no rule matches, neither event is raised.
        If winner Is Nothing Then Return
        If winner.Id <> GlobalActiveConditionId Then
            ' The event carries the winning rule along with its wallpaper file.
            RaiseEvent WallpaperChangeRequested(Me, New IPlugin.WallpaperChangeRequestedEventArgs(winner, winner.Wallpaper))
        End If
        ' TaskCompleted is raised whenever a rule wins, even when the wallpaper request was
        ' skipped because that rule is already active.
        RaiseEvent TaskCompleted(Me, New System.EventArgs)
    End Sub
    ''' <summary>
    ''' Returns a new sheet on each call, placed at the origin, sized 540 by 110 and named "sheet"
    ''' followed by PluginName, with its control created before it is returned.
    ''' </summary>
    Public Function CreatePropertySheet() As SWPPlugin.IPropertySheet Implements SWPPlugin.IPlugin.CreatePropertySheet
        Dim p As New SWP_Plugin.PropertySheet

        With p
            .Location = New Point(0, 0)
            .Size = New Size(540, 110)
            .Name = "sheet" & PluginName
            .Visible = True
            .CreateControl()
        End With
        Return p
    End Function
End Class
