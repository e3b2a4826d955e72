Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' What the program and its plug-ins share: the settings folder, the program's window and the
''' colour of a wallpaper.
''' </summary>
Public Class [Shared]

    ''' <summary>
    ''' The folder of SmartWallpaper.xml and the plug-ins' settings files, ending with a separator.
    ''' It is created when missing.
    ''' </summary>
    Public Shared ReadOnly Property PluginsSettingsPath() As String
        Get
            Dim folder As String = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Swex", "Plugins", "Settings")
            Directory.CreateDirectory(folder)
            Return folder & Path.DirectorySeparatorChar
        End Get
    End Property

    Public Shared Property ApplicationForm() As Form

    ''' <summary>
    ''' The average colour of the image's pixels.
    ''' </summary>
    Public Shared Function GetMotiveColor(ByVal image As Image) As Color
        Using bmp As New Bitmap(image)
            Dim data As Imaging.BitmapData = bmp.LockBits(New Rectangle(0, 0, bmp.Width, bmp.Height), Imaging.ImageLockMode.ReadOnly, Imaging.PixelFormat.Format32bppArgb)
            Dim pixels(data.Stride * data.Height - 1) As Byte
            Marshal.Copy(data.Scan0, pixels, 0, pixels.Length)
            bmp.UnlockBits(data)
            Dim blue, green, red As Long
            For y As Integer = 0 To bmp.Height - 1
                For x As Integer = 0 To bmp.Width - 1
                    Dim i As Integer = y * data.Stride + x * 4
                    blue += pixels(i)
                    green += pixels(i + 1)
                    red += pixels(i + 2)
                Next
            Next
            Dim count As Long = CLng(bmp.Width) * bmp.Height
            Return Color.FromArgb(CInt(red \ count), CInt(green \ count), CInt(blue \ count))
        End Using
    End Function

End Class
