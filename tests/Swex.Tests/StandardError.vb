Imports System.IO
Imports System.Runtime.InteropServices

''' <summary>
''' Catches what is written to the process's standard error (file descriptor 2), where the native
''' Windows stand-ins record the calls they get.
''' </summary>
Public Module StandardError

    <DllImport("libc")>
    Private Function dup(ByVal fd As Integer) As Integer
    End Function

    <DllImport("libc")>
    Private Function dup2(ByVal fd As Integer, ByVal fd2 As Integer) As Integer
    End Function

    <DllImport("libc")>
    Private Function open(ByVal path As String, ByVal flags As Integer, ByVal mode As Integer) As Integer
    End Function

    <DllImport("libc")>
    Private Function close(ByVal fd As Integer) As Integer
    End Function

    ''' <summary>
    ''' Write-only, create and truncate, in the Linux flag values that libc's open expects; the mode
    ''' &amp;O644 gives the owner read and write and everyone else read.
    ''' </summary>
    Private Const O_WRONLY_CREAT_TRUNC As Integer = &H1 Or &H40 Or &H200

    Public Function Capture(ByVal action As Action) As String
        Dim file As String = Path.GetTempFileName()
        Dim fd As Integer = open(file, O_WRONLY_CREAT_TRUNC, &O644)
        ' A copy of descriptor 2 is kept so that Finally can point 2 back at it even when the
        ' action throws; both extra descriptors are then closed.
        Dim saved As Integer = dup(2)
        dup2(fd, 2)
        Try
            action()
        Finally
            dup2(saved, 2)
            close(saved)
            close(fd)
        End Try
        ' The file is read only after descriptor 2 is restored and its descriptor closed, so the
        ' action's writes are all in it.
        Dim written As String = IO.File.ReadAllText(file)
        IO.File.Delete(file)
        Return written
    End Function

End Module
