' Wraps a condition editor (cndWeather) and an image item (fileWeather) in one user control and
' exposes their settings as pass-through properties, so the control keeps no state of its own. Its
' height follows its children. On load a 15-pixel bottom strip is added, and each collapse or
' expand of the image item resets the height to both children's heights plus that strip. Removing
' the image item removes the whole control from its parent.
Imports SWPPlugin
Imports SWPPlugin.ConditionControl
Imports GlassColorizationOptions = SWPPlugin.IPlugin.GlassColorizationOptions
Imports CompareAction = SWPPlugin.IPlugin.ICondition.CompareAction
Imports ComponentFactory.Krypton.Toolkit
Public Class WeatherControl
    ''' <summary>
    ''' The height is rebuilt from the children rather than adjusted, so repeated toggles cannot
    ''' drift. The 15 matches the strip added on load; for example, children of 120 and 40 pixels
    ''' give 175.
    ''' </summary>
    Private Sub fileWeather_CollapsedOrExpanded(ByVal sender As ImageItem, ByVal e As System.EventArgs) Handles fileWeather.Collapsed, fileWeather.Expanded
        Me.Height = Me.cndWeather.Height + Me.fileWeather.Height + 15
    End Sub

    ''' <summary>
    ''' Me.Parent must be set when this fires, or the call throws a NullReferenceException.
    ''' </summary>
    Private Sub fileWeather_Removed(ByVal sender As ImageItem, ByVal e As System.EventArgs) Handles fileWeather.Removed
        Me.Parent.Controls.Remove(Me)
    End Sub

    Public Property Options() As GlassColorizationOptions
        Get
            Return Me.fileWeather.Options
        End Get
        Set(ByVal value As GlassColorizationOptions)
            Me.fileWeather.Options = value
        End Set
    End Property

    Public Property Title() As String
        Get
            Return Me.cndWeather.Title
        End Get
        Set(ByVal value As String)
            Me.cndWeather.Title = value
        End Set
    End Property

    ''' <summary>
    ''' Property, EditValue and EditValue2 map onto the condition editor's Property, Value and
    ''' Value2, so a caller reads and writes the editor's fields directly.
    ''' </summary>
    Public Property [Property]() As String
        Get
            Return Me.cndWeather.Property
        End Get
        Set(ByVal value As String)
            Me.cndWeather.Property = value
        End Set
    End Property

    Public Property EditValue() As String
        Get
            Return Me.cndWeather.Value
        End Get
        Set(ByVal value As String)
            Me.cndWeather.Value = value
        End Set
    End Property

    Public Property EditValue2() As String
        Get
            Return Me.cndWeather.Value2
        End Get
        Set(ByVal value As String)
            Me.cndWeather.Value2 = value
        End Set
    End Property

    Public Property ListMode() As Boolean
        Get
            Return Me.cndWeather.ListMode
        End Get
        Set(ByVal value As Boolean)
            Me.cndWeather.ListMode = value
        End Set
    End Property

    ''' <summary>
    ''' Values and Actions hand back whatever the condition editor's own getters return, and setting
    ''' them passes the list straight to the editor.
    ''' </summary>
    Public Property Values() As List(Of ConditionValue)
        Get
            Return Me.cndWeather.Values
        End Get
        Set(ByVal value As List(Of ConditionValue))
            Me.cndWeather.Values = value
        End Set
    End Property

    Public Property Actions() As List(Of CompareAction)
        Get
            Return Me.cndWeather.Actions
        End Get
        Set(ByVal value As List(Of CompareAction))
            Me.cndWeather.Actions = value
        End Set
    End Property

    Public Property Image() As System.Drawing.Image
        Get
            Return Me.cndWeather.Image
        End Get
        Set(ByVal value As System.Drawing.Image)
            Me.cndWeather.Image = value
        End Set
    End Property

    ''' <summary>
    ''' Grows the control by the strip height instead of setting an absolute value, so a 200-pixel
    ''' control becomes 215 and the docked strip does not cover the children above it.
    ''' </summary>
    Private Sub WeatherControl_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Dim pnlBottom As New KryptonPanel
        pnlBottom.Name = "pnlBottom"
        pnlBottom.Height = 15
        pnlBottom.Dock = System.Windows.Forms.DockStyle.Bottom

        pnlBottom.CreateControl()

        Me.Controls.Add(pnlBottom)
        Me.Height += pnlBottom.Height
    End Sub
End Class
