Imports System.Reflection

''' <summary>
''' Drives controls as a user would: shows them in a form, so that their Load runs, and clicks
''' links and menu items.
''' </summary>
Public Module Ui

    Public Function Host(ByVal control As Control) As Form
        Dim form As New Form
        form.Size = New Size(900, 600)
        control.Dock = DockStyle.Fill
        form.Controls.Add(control)
        form.Show()
        Return form
    End Function

    Public Function Find(Of T As Control)(ByVal parent As Control, ByVal name As String) As T
        Return DirectCast(parent.Controls.Find(name, True)(0), T)
    End Function

    ''' <summary>
    ''' Raises LinkClicked, as a click on the link's text does.
    ''' </summary>
    Public Sub ClickLink(ByVal link As LinkLabel)
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.Instance Or BindingFlags.NonPublic).
            Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
    End Sub

    ''' <summary>
    ''' A private component of a control, such as its context menu.
    ''' </summary>
    Public Function Member(Of T)(ByVal owner As Object, ByVal name As String) As T
        Return DirectCast(owner.GetType().GetProperty(name, BindingFlags.Instance Or BindingFlags.NonPublic).GetValue(owner), T)
    End Function

    Public Function SolidImage(ByVal path As String, ByVal colour As Color, ByVal format As Imaging.ImageFormat) As String
        Using bmp As New Bitmap(8, 6)
            Using g As Graphics = Graphics.FromImage(bmp)
                g.Clear(colour)
            End Using
            bmp.Save(path, format)
        End Using
        Return path
    End Function

End Module
