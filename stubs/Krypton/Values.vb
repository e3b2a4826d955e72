' Stand-in for the Krypton toolkit's Values and StateCommon objects. Values.Text is the owning
' control's own Text, Values.Image is shown by the owning control, and the StateCommon fonts and
' alignments are applied to the owning control.

Public Class ContentValues
    Private ReadOnly _owner As Control

    Friend Sub New(ByVal owner As Control)
        _owner = owner
    End Sub

    Public Property Text() As String
        Get
            Return _owner.Text
        End Get
        Set(ByVal value As String)
            _owner.Text = value
        End Set
    End Property

    ''' <summary>
    ''' The owner's own Image: owners are labels or buttons.
    ''' </summary>
    Public Property Image() As Image
        Get
            If TypeOf _owner Is Label Then Return DirectCast(_owner, Label).Image
            Return DirectCast(_owner, ButtonBase).Image
        End Get
        Set(ByVal value As Image)
            If TypeOf _owner Is Label Then
                DirectCast(_owner, Label).Image = value
            Else
                DirectCast(_owner, ButtonBase).Image = value
            End If
        End Set
    End Property
End Class

Public Class PaletteState
    Private ReadOnly _owner As Control

    Friend Sub New(ByVal owner As Control)
        _owner = owner
        ShortText = New PaletteText(owner)
        Content = New PaletteContent(owner)
    End Sub

    Public Property Font() As Font
        Get
            Return _owner.Font
        End Get
        Set(ByVal value As Font)
            _owner.Font = value
        End Set
    End Property

    Public ReadOnly Property ShortText() As PaletteText
    Public ReadOnly Property Content() As PaletteContent

    ''' <summary>
    ''' Only Near and Far get a side of their own in this stub, and every other value, Inherit
    ''' included, becomes MiddleCenter, whereas the toolkit resolves Inherit from the palette; every
    ''' result sits in the middle row, so vertical alignment is never set here.
    ''' </summary>
    Friend Shared Function ToAlignment(ByVal value As PaletteRelativeAlign) As ContentAlignment
        Select Case value
            Case PaletteRelativeAlign.Near
                Return ContentAlignment.MiddleLeft
            Case PaletteRelativeAlign.Far
                Return ContentAlignment.MiddleRight
            Case Else
                Return ContentAlignment.MiddleCenter
        End Select
    End Function
End Class

Public Class PaletteContent
    Friend Sub New(ByVal owner As Control)
        ShortText = New PaletteText(owner)
        Image = New PaletteImage(owner)
    End Sub

    Public ReadOnly Property ShortText() As PaletteText
    Public ReadOnly Property Image() As PaletteImage
End Class

Public Class PaletteText
    Private ReadOnly _owner As Control
    Private _textH As PaletteRelativeAlign = PaletteRelativeAlign.Center

    Friend Sub New(ByVal owner As Control)
        _owner = owner
    End Sub

    Public Property Font() As Font
        Get
            Return _owner.Font
        End Get
        Set(ByVal value As Font)
            _owner.Font = value
        End Set
    End Property

    Public Property TextH() As PaletteRelativeAlign
        Get
            Return _textH
        End Get
        Set(ByVal value As PaletteRelativeAlign)
            _textH = value
            DirectCast(_owner, ButtonBase).TextAlign = PaletteState.ToAlignment(value)
        End Set
    End Property
End Class

Public Class PaletteImage
    Private ReadOnly _owner As Control
    Private _imageH As PaletteRelativeAlign = PaletteRelativeAlign.Center

    Friend Sub New(ByVal owner As Control)
        _owner = owner
    End Sub

    Public Property ImageH() As PaletteRelativeAlign
        Get
            Return _imageH
        End Get
        Set(ByVal value As PaletteRelativeAlign)
            _imageH = value
            DirectCast(_owner, ButtonBase).ImageAlign = PaletteState.ToAlignment(value)
        End Set
    End Property
End Class
