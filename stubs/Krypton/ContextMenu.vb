' Stand-in for the Krypton toolkit's context menu. Show builds a Windows Forms ContextMenuStrip
' from the items and pops it up below the control; clicking an entry raises the item's own Click,
' so its handler gets the item, with its Text and Tag, as sender.
Imports System.Collections.ObjectModel
Imports System.ComponentModel

Public MustInherit Class KryptonContextMenuItemBase
    Inherits Component

    Friend MustOverride Sub AddTo(ByVal entries As ToolStripItemCollection)
End Class

Public Class KryptonContextMenuCollection
    Inherits Collection(Of KryptonContextMenuItemBase)

    Public Sub AddRange(ByVal items() As KryptonContextMenuItemBase)
        For Each item As KryptonContextMenuItemBase In items
            Add(item)
        Next
    End Sub
End Class

Public Class KryptonContextMenuItems
    Inherits KryptonContextMenuItemBase

    Public ReadOnly Property Items() As New KryptonContextMenuCollection

    Friend Overrides Sub AddTo(ByVal entries As ToolStripItemCollection)
        For Each item As KryptonContextMenuItemBase In Items
            item.AddTo(entries)
        Next
    End Sub
End Class

Public Class KryptonContextMenuItem
    Inherits KryptonContextMenuItemBase

    Public Event Click As EventHandler

    Public Sub New()
    End Sub

    Public Sub New(ByVal initialText As String, ByVal clickHandler As EventHandler)
        Text = initialText
        AddHandler Click, clickHandler
    End Sub

    Public Property Text() As String
    Public Property Tag() As Object

    Public Sub PerformClick()
        RaiseEvent Click(Me, EventArgs.Empty)
    End Sub

    Friend Overrides Sub AddTo(ByVal entries As ToolStripItemCollection)
        Dim entry As New ToolStripMenuItem(Text)
        AddHandler entry.Click, Sub() PerformClick()
        entries.Add(entry)
    End Sub
End Class

Public Class KryptonContextMenu
    Inherits Component

    Private _strip As ContextMenuStrip

    Public ReadOnly Property Items() As New KryptonContextMenuCollection

    Public Sub Show(ByVal caller As Object, ByVal positionH As KryptonContextMenuPositionH, ByVal positionV As KryptonContextMenuPositionV)
        Dim target As Control = DirectCast(caller, Control)
        If _strip IsNot Nothing Then _strip.Dispose()
        _strip = New ContextMenuStrip
        For Each item As KryptonContextMenuItemBase In Items
            item.AddTo(_strip.Items)
        Next
        ' Below the control, its left edge or, for Right, its right edge lined up with the menu's.
        Dim x As Integer = 0
        If positionH = KryptonContextMenuPositionH.Right Then x = target.Width - _strip.PreferredSize.Width
        _strip.Show(target, New Point(x, target.Height))
    End Sub
End Class
