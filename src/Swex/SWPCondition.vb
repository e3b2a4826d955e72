''' <summary>
''' Holds a plugin name that is set through the constructor and can later be read or replaced
''' through PluginName; the class has no other state or behaviour.
''' </summary>
Public Class SWPCondition

#Region "Constructors"

    Public Sub New(ByVal new_PluginName As String)
        pty_PluginName = new_PluginName
    End Sub

#End Region

#Region "Properties"

    Private pty_PluginName As String
    Public Property PluginName() As String
        Get
            Return pty_PluginName
        End Get
        Set(ByVal value As String)
            pty_PluginName = value
        End Set
    End Property

#End Region

End Class
