''' <summary>
''' What the program asks of a plug-in: its rules (conditions), reading them, running them, and a
''' settings sheet. A plug-in raises WallpaperChangeRequested when a rule that holds is not the
''' active one, and TaskCompleted after each run that found one.
''' </summary>
Public Interface IPlugin

    Delegate Sub TaskCompletedEventHandler(ByVal sender As IPlugin, ByVal e As EventArgs)
    Delegate Sub WallpaperChangeRequestedEventHandler(ByVal sender As IPlugin, ByVal e As IWallpaperChangeRequestedEventArgs)

    Event TaskCompleted As TaskCompletedEventHandler
    Event WallpaperChangeRequested As WallpaperChangeRequestedEventHandler

    Property Conditions() As List(Of ICondition)
    Property GlobalActiveConditionId() As Guid
    Property Enabled() As Boolean
    ReadOnly Property PluginDescription() As String
    ReadOnly Property PluginName() As String
    ReadOnly Property AvailableProperties() As List(Of String)

    Sub ReadConditions()
    Sub Run()
    Function CreatePropertySheet() As IPropertySheet

    Interface ICondition
        ''' <summary>
        ''' The numbers are the ones the action menu's tags and the settings files hold.
        ''' </summary>
        Enum CompareAction
            Equal = 0
            NotEqual = 1
            MoreThan = 2
            LessThan = 3
            [Like] = 4
            NotLike = 5
            MoreOrEqual = 6
            LessOrEqual = 7
            Between = 8
            NotBetween = 9
        End Enum

        Property Id() As Guid
        Property [Property]() As String
        Property Action() As CompareAction
        Property Value() As String
        Property Value2() As String
        Property Wallpaper() As String
        Property AeroOptions() As GlassColorizationOptions
    End Interface

    ''' <summary>
    ''' One rule. Each new rule gets an Id of its own, which tells the active rule from the others.
    ''' </summary>
    Class Condition
        Implements ICondition

        Public Property Id() As Guid = Guid.NewGuid() Implements ICondition.Id
        Public Property [Property]() As String Implements ICondition.Property
        Public Property Action() As ICondition.CompareAction Implements ICondition.Action
        Public Property Value() As String Implements ICondition.Value
        Public Property Value2() As String Implements ICondition.Value2
        Public Property Wallpaper() As String Implements ICondition.Wallpaper
        Public Property AeroOptions() As GlassColorizationOptions Implements ICondition.AeroOptions
    End Class

    ''' <summary>
    ''' How a rule colours the glass: from a custom colour, the wallpaper's colour or at random,
    ''' with opacity, saturation and brightness from 0 to 100.
    ''' </summary>
    Class GlassColorizationOptions
        Public Property UseAeroColorization() As Boolean
        Public Property UseCustomColor() As Boolean
        Public Property UseImageColor() As Boolean
        Public Property UseRandomColors() As Boolean
        Public Property GlassCustomColor() As Color
        Public Property Opacity() As Byte
        Public Property Saturation() As Byte
        Public Property Brightness() As Byte
    End Class

    Interface IWallpaperChangeRequestedEventArgs
        ReadOnly Property Condition() As ICondition
        ReadOnly Property NewWallpaper() As String
    End Interface

    Class WallpaperChangeRequestedEventArgs
        Inherits EventArgs
        Implements IWallpaperChangeRequestedEventArgs

        Public Sub New(ByVal condition As ICondition, ByVal newWallpaper As String)
            Me.Condition = condition
            Me.NewWallpaper = newWallpaper
        End Sub

        Public ReadOnly Property Condition() As ICondition Implements IWallpaperChangeRequestedEventArgs.Condition
        Public ReadOnly Property NewWallpaper() As String Implements IWallpaperChangeRequestedEventArgs.NewWallpaper
    End Class

End Interface
