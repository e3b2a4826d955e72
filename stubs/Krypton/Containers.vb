' Stand-in for the Krypton toolkit's panels, split container, border edge, header and manager,
' each built on the matching Windows Forms control or component.
Imports System.ComponentModel

Public Class KryptonPanel
    Inherits Panel
    Implements ISupportInitialize

    Public Property PanelBackStyle() As PaletteBackStyle

    Public Sub BeginInit() Implements ISupportInitialize.BeginInit
    End Sub

    Public Sub EndInit() Implements ISupportInitialize.EndInit
    End Sub
End Class

Public Class KryptonSplitContainer
    Inherits SplitContainer

    Public Property SeparatorStyle() As SeparatorStyle
End Class

''' <summary>
''' A thin line; the designers give it its length and a thickness of one pixel.
''' </summary>
Public Class KryptonBorderEdge
    Inherits Control

    Public Sub New()
        BackColor = SystemColors.ControlDark
        TabStop = False
    End Sub

    Public Property Orientation() As Orientation = Orientation.Horizontal
End Class

Public Class KryptonManager
    Inherits Component

    Public Sub New()
    End Sub

    Public Sub New(ByVal container As IContainer)
        container.Add(Me)
    End Sub

    Public Property GlobalPaletteMode() As PaletteModeManager
End Class

Public Class HeaderValues
    Private ReadOnly _header As KryptonHeader

    Friend Sub New(ByVal header As KryptonHeader)
        _header = header
    End Sub

    Public Property Heading() As String
        Get
            Return _header.lblHeading.Text
        End Get
        Set(ByVal value As String)
            _header.lblHeading.Text = value
        End Set
    End Property

    Public Property Description() As String
        Get
            Return _header.lblDescription.Text
        End Get
        Set(ByVal value As String)
            _header.lblDescription.Text = value
        End Set
    End Property

    Public Property Image() As Image
        Get
            Return _header.imgHeader.Image
        End Get
        Set(ByVal value As Image)
            _header.imgHeader.Image = value
        End Set
    End Property
End Class

''' <summary>
''' Shows its image, then the heading in bold, then the description.
''' </summary>
Public Class KryptonHeader
    Inherits Panel

    Friend ReadOnly imgHeader As New PictureBox
    Friend ReadOnly lblHeading As New Label
    Friend ReadOnly lblDescription As New Label

    Public Sub New()
        BackColor = SystemColors.InactiveCaption
        imgHeader.Dock = DockStyle.Left
        imgHeader.Width = 28
        imgHeader.SizeMode = PictureBoxSizeMode.CenterImage
        lblHeading.Dock = DockStyle.Left
        lblHeading.AutoSize = True
        lblHeading.TextAlign = ContentAlignment.MiddleLeft
        lblHeading.Font = New Font(Font, FontStyle.Bold)
        lblDescription.Dock = DockStyle.Fill
        lblDescription.TextAlign = ContentAlignment.MiddleLeft
        ' Docking lays out the last added first: image, heading, then the description fills.
        Controls.Add(lblDescription)
        Controls.Add(lblHeading)
        Controls.Add(imgHeader)
        Values = New HeaderValues(Me)
    End Sub

    Public ReadOnly Property Values() As HeaderValues
End Class
