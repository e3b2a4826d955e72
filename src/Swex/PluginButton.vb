''' <summary>
''' A plugin entry control built from two check boxes: chkPlugin controls selection and
''' chkMakeActive controls activation, and IsSelected and Active read and write their Checked state
''' directly, so changing either property from code runs the same handlers as a click. Checking
''' chkPlugin raises Selected and clearing it raises Unselected. pnlBottom is shown only while
''' chkPlugin is checked; the visibility change is bracketed by Main.SetRedraw(Me, False) and
''' Main.SetRedraw(Me, True), then the control is invalidated and refreshed. Toggling chkMakeActive
''' raises MadeActive or MadeDisabled and sets chkPlugin's image to ilstIcons entry 1 when active,
''' or entry 0 otherwise. PluginDescription also becomes chkPlugin's caption, while PluginName is
''' only stored.
''' </summary>
Public Class PluginButton

#Region "Events"

    Public Event Selected(ByVal sender As PluginButton, ByVal e As System.EventArgs)

    Public Event Unselected(ByVal sender As PluginButton, ByVal e As System.EventArgs)

    Public Event MadeActive(ByVal sender As PluginButton, ByVal e As System.EventArgs)

    Public Event MadeDisabled(ByVal sender As PluginButton, ByVal e As System.EventArgs)

#End Region

#Region "Properties"

    Public Property IsSelected() As Boolean
        Get
            Return chkPlugin.Checked
        End Get
        Set(ByVal value As Boolean)
            chkPlugin.Checked = value
        End Set
    End Property

    Public Property Active() As Boolean
        Get
            Return chkMakeActive.Checked
        End Get
        Set(ByVal value As Boolean)
            chkMakeActive.Checked = value
        End Set
    End Property

    Private pty_PluginName As String
    Public Property PluginName() As String
        Get
            Return pty_PluginName
        End Get
        Set(ByVal value As String)
            pty_PluginName = value
        End Set
    End Property

    Private pty_PluginDescription As String
    Public Property PluginDescription() As String
        Get
            Return pty_PluginDescription
        End Get
        Set(ByVal value As String)
            pty_PluginDescription = value
            chkPlugin.Text = value
        End Set
    End Property

#End Region

#Region "EventHandlings"

    Private Sub chkPlugin_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkPlugin.CheckedChanged

        If chkPlugin.Checked = True Then
            RaiseEvent Selected(Me, New EventArgs)
        Else
            RaiseEvent Unselected(Me, New EventArgs)
        End If

        Call Main.SetRedraw(Me, False)
        Me.pnlBottom.Visible = sender.Checked
        Call Main.SetRedraw(Me, True)

        Me.Invalidate()
        Me.Refresh()
    End Sub

    Private Sub chkMakeActive_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkMakeActive.CheckedChanged

        If sender.Checked Then
            RaiseEvent MadeActive(Me, New EventArgs)
        Else
            RaiseEvent MadeDisabled(Me, New EventArgs)
        End If
        chkPlugin.Values.Image = ilstIcons.Images.Item(IIf(chkMakeActive.Checked, 1, 0))
    End Sub

#End Region

End Class
