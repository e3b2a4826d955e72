''' <summary>
''' A user control for one wallpaper entry, made of a file selector, a scaled preview thumbnail and
''' a glass colorization options panel that can be shown or hidden. Picking a file converts a PNG to
''' BMP in the temp wallpaper folder, hands the path to the options controller and rebuilds the
''' preview. Option values are copied field by field into and out of the controller. Apply to All
''' pushes this item's values to sibling controls in the parent and grandparent containers, and the
''' host learns of removal, expansion and collapse through events.
''' </summary>
Public Class ImageItem

#Region " Events "

    Public Event Removed(ByVal sender As ImageItem, ByVal e As EventArgs)
    Public Event Expanded(ByVal sender As ImageItem, ByVal e As EventArgs)
    Public Event Collapsed(ByVal sender As ImageItem, ByVal e As EventArgs)

#End Region

#Region " Properties "

    ''' <summary>
    ''' Hiding the link hands its width plus 10 pixels to the file selector; with a 400-pixel
    ''' control and a 50-pixel link the selector is 283 wide when shown and 343 when hidden.
    ''' </summary>
    Public Property ShowRemoveLink() As Boolean
        Get
            Return lnkDelete.Visible
        End Get
        Set(ByVal value As Boolean)
            lnkDelete.Visible = value
            If value Then
                fileFile.Width = Me.Width - 117
            Else
                fileFile.Width = Me.Width - 117 + lnkDelete.Width + 10
            End If
        End Set
    End Property

    ''' <summary>
    ''' An empty value is ignored and keeps the current file; otherwise the selector and the
    ''' controller get the path directly and the preview is rebuilt.
    ''' </summary>
    Public Overloads Property Wallpaper() As String
        Get
            Return fileFile.FileName
        End Get
        Set(ByVal value As String)
            If value = String.Empty Then Return
            fileFile.FileName = value
            gccOptions.Wallpaper = value
            GeneratePreview()
        End Set
    End Property

    Private _fExpanded As Boolean = False
    ''' <summary>
    ''' The setter only acts on a real change, and ExpandCollapse flips the backing field itself.
    ''' </summary>
    Private Property IsExpanded() As Boolean
        Get
            Return _fExpanded
        End Get
        Set(ByVal value As Boolean)
            If Me._fExpanded = value Then Return
            ExpandCollapse()
        End Set
    End Property

    Public Property Options() As IPlugin.GlassColorizationOptions
        Get
            ' Returns a new instance filled from the controller, so a result kept by a caller is
            ' not changed by a later read, of this item or of another after Apply to All.
            Options = New IPlugin.GlassColorizationOptions
            With Options
                .UseAeroColorization = gccOptions.UseAeroColorization
                .UseCustomColor = gccOptions.UseCustomColor
                .UseImageColor = gccOptions.UseImageColor
                .UseRandomColors = gccOptions.UseRandomColors
                .GlassCustomColor = gccOptions.GlassCustomColor
                .Opacity = gccOptions.Opacity
                .Saturation = gccOptions.Saturation
                .Brightness = gccOptions.Brightness
            End With
        End Get
        Set(ByVal value As IPlugin.GlassColorizationOptions)
            ' A missing value is rejected before any controller field is touched, so the
            ' controller is never left half updated.
            If value Is Nothing Then
                Throw New ArgumentException("GlassColorizationOptions cannot be null", "Options")
            End If

            'Push the new values to the glass color controller
            With gccOptions
                ' The wallpaper path is not copied, so each item keeps its own image when options
                ' are shared.
                .UseAeroColorization = value.UseAeroColorization
                .UseCustomColor = value.UseCustomColor
                .UseImageColor = value.UseImageColor
                .UseRandomColors = value.UseRandomColors
                .GlassCustomColor = value.GlassCustomColor
                .Opacity = value.Opacity
                .Saturation = value.Saturation
                .Brightness = value.Brightness
            End With
        End Set
    End Property

#End Region

#Region " Private "

    Private Sub fileFile_FileChanged(ByVal sender As FileSelector, ByVal e As System.EventArgs) Handles fileFile.FileChanged
        Try
            'If the image is a PNG file, convert it to bmp, so that the glass colorizer can work with it
            If LCase(IO.Path.GetExtension(sender.FileName)) = ".png" Then
                Using bm As Image = Bitmap.FromFile(sender.FileName)
                    Dim NewFilePath As String = TempWallpapersPath & IO.Path.GetFileNameWithoutExtension(sender.FileName) & ".bmp"
                    bm.Save(NewFilePath, Drawing.Imaging.ImageFormat.Bmp)
                    sender.FileName = NewFilePath
                End Using
            End If

            ' An empty selection leaves the controller's previous wallpaper in place.
            If Not sender.FileName = String.Empty Then gccOptions.Wallpaper = sender.FileName
            GeneratePreview()
        Catch ex As Exception
            ' A failure in conversion or in setting the controller ends up here; preview errors
            ' are handled inside GeneratePreview.
            MessageBox.Show(MyLanguage.Entry("II_Message_CannotConvertPNG").DisplayName & ": " & ex.Message, "Smart Wallpaper", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
        End Try
    End Sub

    Private Sub GeneratePreview()
        Try
            ' An empty path leaves the previous thumbnail in place; a load failure clears it.
            If Wallpaper = String.Empty Then Return

            Using bm As Bitmap = Bitmap.FromFile(Wallpaper)
                Dim newSize As Drawing.Size
                ' The thumbnail keeps the image's aspect ratio inside the preview box; with a
                ' 160x120 box, a 1600x1200 image gives 160x90 and a 1200x1600 portrait gives
                ' 120x120.
                If bm.Width > bm.Height Then
                    newSize = New Drawing.Size(imgPreview.Width, imgPreview.Height * (bm.Height / bm.Width))
                Else
                    newSize = New Drawing.Size(imgPreview.Width * (bm.Width / bm.Height), imgPreview.Height)
                End If
                imgPreview.SizeMode = PictureBoxSizeMode.CenterImage
                ' The old thumbnail is disposed only after the new one is assigned, so the picture
                ' box never shows a disposed image.
                Dim OldPreview As Image = imgPreview.Image
                imgPreview.Image = ResizeImage(bm, newSize)
                If OldPreview IsNot Nothing Then OldPreview.Dispose()
                imgPreview.Refresh()
                bm.Dispose()
            End Using
        Catch ex As Exception
            ' Any load or resize error leaves an empty preview rather than a stale one.
            imgPreview.Image = Nothing
        End Try
    End Sub

    Private Function ResizeImage(ByVal bm As Bitmap, ByVal bmSize As Size) As Bitmap
        Dim nWidth As Integer = bmSize.Width
        Dim nHeight As Integer = bmSize.Height

        ' The whole source is drawn into the new size with bicubic filtering; the caller owns the
        ' returned bitmap.
        Dim bResize As New Bitmap(nWidth, nHeight)
        Using g As Graphics = Graphics.FromImage(bResize)
            g.InterpolationMode = Drawing2D.InterpolationMode.HighQualityBicubic
            g.DrawImage(bm, New Rectangle(0, 0, nWidth, nHeight), New Rectangle(0, 0, bm.Width, bm.Height), GraphicsUnit.Pixel)
            g.Dispose()
        End Using
        ResizeImage = bResize
    End Function

    Private Sub lnkRemove_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkDelete.LinkClicked, lnkRemove.LinkClicked
        RaiseEvent Removed(Me, New EventArgs)
    End Sub

    Private Sub lnkDetails_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkDetails.LinkClicked
        ExpandCollapse()
    End Sub

    ''' <summary>
    ''' Toggles between the 56-pixel collapsed height and the 180-pixel expanded height, and the
    ''' link text names the action the next click will perform.
    ''' </summary>
    Private Sub ExpandCollapse()
        If _fExpanded Then
            _fExpanded = Not _fExpanded 'must toggle this, not the property!!
            Me.Height = 56
            lnkDetails.Text = MyLanguage.Entry("II_ShowGlassOptions").DisplayName & " " & Chr(187)
            gccOptions.Visible = False
            RaiseEvent Collapsed(Me, New EventArgs)
        Else
            _fExpanded = Not _fExpanded 'must toggle this, not the property!!
            Me.Height = 180
            lnkDetails.Text = MyLanguage.Entry("II_HideGlassOptions").DisplayName & " " & Chr(171)
            gccOptions.Visible = True
            RaiseEvent Expanded(Me, New EventArgs)
        End If
    End Sub

    Private Sub ImageItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' In the designer the language entries are not loaded, so the design-time link text stays.
        If Me.DesignMode Then Return
        InitializeLanguage()
        lnkDelete.Text = MyLanguage.Entry("II_Remove").DisplayName
        lnkDetails.Text = MyLanguage.Entry("II_ShowGlassOptions").DisplayName & " " & Chr(187)
        lnkApplyToAll.Text = MyLanguage.Entry("II_ApplyToAll").DisplayName
    End Sub

    Private Sub lnkApplyToAll_LinkClicked(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lnkApplyToAll.LinkClicked
        ' Options builds a fresh copy on each read, so every target gets its own instance; this
        ' item is in the loop too. Controls other than ImageItem are tried through late binding,
        ' and any without a usable Options property throw and are skipped by the empty Catch.
        For Each ctl As Object In Me.Parent.Controls
            Try
                If TypeOf ctl Is ImageItem Then
                    DirectCast(ctl, ImageItem).Options = Options
                Else
                    ctl.Options = Options
                End If
            Catch ex As Exception
            End Try
        Next
        Try
            ' The outer Try also covers a control with no grandparent, in which case the second
            ' pass is simply skipped.
            For Each ctl As Object In Me.Parent.Parent.Controls
                Try
                    If TypeOf ctl Is ImageItem Then
                        DirectCast(ctl, ImageItem).Options = Options
                    Else
                        ctl.Options = Options
                    End If
                Catch ex As Exception
                End Try
            Next
        Catch ex As Exception
        End Try
    End Sub

#End Region

End Class
