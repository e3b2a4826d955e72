''' <summary>
''' About dialog that shows the product version when it loads, passes a web address to the shell
''' from each of three click handlers, and closes itself from the close button.
''' </summary>
Public Class frmAbout

    Private Sub cmdWebpage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdWebpage.Click
        ' Process.Start with an address string lets the shell choose the default handler, usually
        ' the browser.
        System.Diagnostics.Process.Start("http:\\vendor.example\swex\")
    End Sub

    Private Sub cmdClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClose.Click
        Me.Close()
    End Sub

    Private Sub lnkFI_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkFI.LinkClicked
        System.Diagnostics.Process.Start("http:\\vendor.example\fi\")
    End Sub

    Private Sub lnkIW_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkIW.LinkClicked
        System.Diagnostics.Process.Start("http:\\vendor.example\inwatch\")
    End Sub

    Private Sub frmAbout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' ProductVersion is read from the assembly's version attributes, so the label follows the
        ' build, while the status suffix is fixed text.
        lblVersion.Text = "v." & Application.ProductVersion & " (RC-2 status)"
    End Sub
End Class
