' Stand-in for the Krypton toolkit's labels: KryptonLabel and KryptonWrapLabel on Label,
' KryptonLinkLabel on LinkLabel. They size themselves to their text, as the toolkit's do, and
' show Values.Image after the text (Mono's LinkLabel draws its text over an image placed first).

Public Class KryptonLabel
    Inherits Label

    Public Sub New()
        AutoSize = True
        TextAlign = ContentAlignment.MiddleLeft
        ImageAlign = ContentAlignment.MiddleRight
        Values = New ContentValues(Me)
        StateCommon = New PaletteState(Me)
    End Sub

    Public ReadOnly Property Values() As ContentValues
    Public ReadOnly Property StateCommon() As PaletteState

    Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
        Return WithImage(MyBase.GetPreferredSize(proposedSize), Image)
    End Function

    Friend Shared Function WithImage(ByVal textSize As Size, ByVal image As Image) As Size
        If image IsNot Nothing Then textSize.Width += image.Width + 2
        Return textSize
    End Function
End Class

Public Class KryptonWrapLabel
    Inherits Label

    Public Sub New()
        AutoSize = True
        StateCommon = New PaletteState(Me)
    End Sub

    Public ReadOnly Property StateCommon() As PaletteState
End Class

Public Class KryptonLinkLabel
    Inherits LinkLabel

    Public Sub New()
        AutoSize = True
        TextAlign = ContentAlignment.MiddleLeft
        ImageAlign = ContentAlignment.MiddleRight
        Values = New ContentValues(Me)
    End Sub

    Public ReadOnly Property Values() As ContentValues

    Public Overrides Function GetPreferredSize(ByVal proposedSize As Size) As Size
        Return KryptonLabel.WithImage(MyBase.GetPreferredSize(proposedSize), Image)
    End Function
End Class
