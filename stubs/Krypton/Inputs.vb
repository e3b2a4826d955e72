' Stand-in for the Krypton toolkit's input controls: KryptonTextBox on TextBox, whose
' ButtonSpecs show as small buttons inside it; KryptonComboBox, KryptonNumericUpDown and
' KryptonTrackBar on the matching Windows Forms controls.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

''' <summary>
''' Stands in for Krypton's input controls with the matching Windows Forms ones; each spec added to
''' a text box's ButtonSpecs is shown as a plain 18-pixel Windows Forms button docked at its right,
''' which raises the spec's Click when pressed.
''' </summary>
Public Class KryptonTextBox
    Inherits TextBox

    Public Sub New()
        ButtonSpecs = New ButtonSpecAnyCollection(Me)
    End Sub

    Public ReadOnly Property ButtonSpecs() As ButtonSpecAnyCollection

    Friend Sub ShowButton(ByVal spec As ButtonSpecAny)
        Dim cmd As New Button
        cmd.Dock = DockStyle.Right
        cmd.Width = 18
        cmd.Cursor = Cursors.Default
        cmd.Image = spec.Image
        cmd.TabStop = False
        AddHandler cmd.Click, Sub() spec.PerformClick()
        Controls.Add(cmd)
    End Sub
End Class

Public Class ButtonSpecAnyCollection
    Inherits Collection(Of ButtonSpecAny)

    Private ReadOnly _owner As KryptonTextBox

    Friend Sub New(ByVal owner As KryptonTextBox)
        _owner = owner
    End Sub

    Public Sub AddRange(ByVal specs() As ButtonSpecAny)
        For Each spec As ButtonSpecAny In specs
            Add(spec)
        Next
    End Sub

    Protected Overrides Sub InsertItem(ByVal index As Integer, ByVal item As ButtonSpecAny)
        MyBase.InsertItem(index, item)
        _owner.ShowButton(item)
    End Sub
End Class

Public Class ButtonSpecAny
    Inherits Component

    Public Event Click As EventHandler

    Public Property Image() As Image
    Public Property ToolTipBody() As String
    Public Property UniqueName() As String

    Public Sub PerformClick()
        RaiseEvent Click(Me, EventArgs.Empty)
    End Sub
End Class

Public Class KryptonComboBox
    Inherits ComboBox
    Implements ISupportInitialize

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

Public Class KryptonNumericUpDown
    Inherits NumericUpDown
End Class

Public Class KryptonTrackBar
    Inherits TrackBar

    Public Sub New()
        ' Keeps the height the designers give instead of the taller Windows Forms default.
        AutoSize = False
        TickStyle = TickStyle.None
    End Sub

    Public Property DrawBackground() As Boolean
    Public Property TrackBarSize() As PaletteTrackBarSize
End Class
