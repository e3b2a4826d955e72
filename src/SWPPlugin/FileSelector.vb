' Lets the user pick an image file through an open dialog or clear the choice. The full path is
' kept in a backing field and in the text box's Tag, while the box shows only the file name. Every
' set through FileName and every clear raises FileChanged.
Imports System.IO

Public Class FileSelector

    Public Delegate Sub FileChangedEventHandler(ByVal sender As FileSelector, ByVal e As EventArgs)
    Public Event FileChanged As FileChangedEventHandler

    Dim pty_FileName As String = String.Empty
    ''' <summary>
    ''' Each assignment raises FileChanged, even when the value is unchanged. For example,
    ''' "C:\img\a.png" shows as "a.png" while Tag keeps the full path.
    ''' </summary>
    Public Property FileName() As String
        Get
            Return pty_FileName
        End Get
        Set(ByVal value As String)
            pty_FileName = value
            txtFileName.Text = Path.GetFileName(value)
            txtFileName.Tag = value
            RaiseEvent FileChanged(Me, New EventArgs)
        End Set
    End Property

    Private Sub cmdChoose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdChoose.Click
        Using ofd As OpenFileDialog = New OpenFileDialog
            ofd.Title = MyLanguage.Entry("FS_ChooseFile").DisplayName
            ofd.Filter = MyLanguage.Entry("FS_ImageFileFormats").DisplayName & " (*.bmp, *.png, *.jpg)|*.bmp;*.png;*.jpg;*.jpe;*.jpeg"
            ' Preselects the current file so the dialog opens on it.
            If pty_FileName <> String.Empty Then ofd.FileName = pty_FileName
            ' Any result other than Cancel is taken as a confirmed choice.
            If ofd.ShowDialog <> Windows.Forms.DialogResult.Cancel Then
                txtFileName.Text = Path.GetFileName(ofd.FileName)
                txtFileName.Tag = ofd.FileName
                ' Going through the property stores the path and raises FileChanged once.
                FileName = CStr(txtFileName.Tag)
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Clears the fields directly instead of through FileName, then raises FileChanged.
    ''' </summary>
    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        pty_FileName = String.Empty
        txtFileName.Text = String.Empty
        txtFileName.Tag = String.Empty
        RaiseEvent FileChanged(Me, New EventArgs)
    End Sub

    Private Sub FileSelector_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Skipped in the designer so language setup runs only at run time.
        If DesignMode Then Exit Sub
        InitializeLanguage()
    End Sub
End Class
