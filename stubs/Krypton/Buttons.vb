' Stand-in for the Krypton toolkit's buttons: KryptonButton on Button, KryptonCheckBox on
' CheckBox, and KryptonCheckButton on a CheckBox that looks like a button. Values.Image shows
' before the text.

Public Class KryptonButton
    Inherits Button

    Public Sub New()
        TextImageRelation = TextImageRelation.ImageBeforeText
        Values = New ContentValues(Me)
    End Sub

    Public ReadOnly Property Values() As ContentValues
End Class

Public Class KryptonCheckBox
    Inherits CheckBox

    Public Sub New()
        AutoSize = True
        TextImageRelation = TextImageRelation.ImageBeforeText
        Values = New ContentValues(Me)
    End Sub

    Public ReadOnly Property Values() As ContentValues
End Class

Public Class KryptonCheckButton
    Inherits CheckBox

    Public Sub New()
        Appearance = Appearance.Button
        TextImageRelation = TextImageRelation.ImageBeforeText
        Values = New ContentValues(Me)
        StateCommon = New PaletteState(Me)
    End Sub

    Public ReadOnly Property Values() As ContentValues
    Public ReadOnly Property StateCommon() As PaletteState
End Class
