Imports System.Runtime.InteropServices

''' <summary>
''' This class is intended to provide an interface to changing the DWM and Windows 7 colorization parameters.
''' </summary>
Public Class DWMColorization

    ''' <summary>
    ''' Fields go to dwmapi in declaration order, so reordering or dropping any, even the two never
    ''' set, changes what the native side reads.
    ''' </summary>
    Private Structure DWM_COLORIZATION_PARAMS

        Public Color1 As Integer
        Public Color2 As Integer
        Public Brightness As UInteger
        Public Saturation As UInteger
        Public Transparency As UInteger
        Public forget1 As UInteger
        Public forget2 As UInteger

    End Structure

    ''' <summary>
    ''' Imports a system function from the dwmapi.dll file to allow access to it.
    ''' </summary>
    <DllImport("dwmapi.dll", EntryPoint:="DwmIsCompositionEnabled")>
    Private Shared Sub DwmIsCompositionEnabled(ByRef enabledptr As Integer)
    End Sub


    ''' <summary>
    ''' Imports a system function from the dwmapi.dll file to allow access to it.
    ''' </summary>
    <DllImport("dwmapi.dll", EntryPoint:="#127", PreserveSig:=False)>
    Private Shared Sub DwmGetColorizationParameters(ByRef p As DWM_COLORIZATION_PARAMS)
    End Sub

    ''' <summary>
    ''' Imports a system function from the dwmapi.dll file to allow access to it.
    ''' </summary>
    <DllImport("dwmapi.dll", EntryPoint:="#131", PreserveSig:=False)>
    Private Shared Sub DwmSetColorizationParameters(ByRef p As DWM_COLORIZATION_PARAMS, ByVal uUnknown As Integer)
    End Sub

    Public Shared Function IsCompositionEnabled() As Boolean
        ' Below major version 6 dwmapi.dll is absent, so calling it would throw instead of
        ' reporting false.
        If Environment.OSVersion.Version.Major < 6 Then
            Return False
        End If
        Dim i As Integer = 0
        DwmIsCompositionEnabled(i)
        If i > 0 Then
            Return True
        Else
            Return False
        End If
    End Function

    Public Shared Sub SetColor(ByVal c As Color, ByVal Saturation As UInt32, ByVal Transparency As UInt32, ByVal Brightness As UInt32)
        ' With composition off the call is skipped and nothing changes.
        If Not IsCompositionEnabled() Then
            Return
        End If
        Dim t As New DWM_COLORIZATION_PARAMS
        t.Color1 = c.ToArgb()
        t.Color2 = c.ToArgb()
        t.Saturation = Saturation
        t.Transparency = Transparency
        t.Brightness = Brightness
        ' PreserveSig is False, so a failing HRESULT raises an exception here rather than being
        ' ignored.
        DwmSetColorizationParameters(t, 0)
    End Sub


End Class
