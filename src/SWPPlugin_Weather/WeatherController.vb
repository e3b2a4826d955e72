' Downloads a weather feed from a URL and turns it into a list of name/value pairs. The whole
' response is read into a string and parsed into an XmlDocument with external resolution off, then
' walked with a forward-only reader. Once the first item element is seen, each description
' element's text is split into "Name: value" segments. Temperature, pressure and wind speed lose
' their units and are rounded to whole numbers, humidity loses its percent sign, and other names
' keep their text. Any exception ends the parse, and the pairs gathered so far are returned.
Imports System.Net
Imports System.IO
Imports System.Xml

Public Class WeatherController
    ''' <summary>
    ''' Value holds the unit-stripped number for the four recognised names and the raw segment text
    ''' for any other name.
    ''' </summary>
    Structure WeatherItem
        Public [Property] As String
        Public Value As String
        Public Sub New(ByVal new_Property As String, ByVal new_Value As String)
            [Property] = new_Property
            Value = new_Value
        End Sub
    End Structure

    Public Shared Function GetWeather(ByVal URL As String) As List(Of WeatherItem)
        Dim WeatherList As New List(Of WeatherItem)
        Try
            ' Set at the first item element and never reset, so descriptions before it, such as a
            ' channel's, are skipped and every later one is parsed.
            Dim StartSearch As Boolean = False
            Dim WeatherString As String = String.Empty
            Dim request As WebRequest = WebRequest.Create(URL)
            Dim response As WebResponse = request.GetResponse()
            Dim stream As StreamReader = New StreamReader(response.GetResponseStream())
            Dim xml As String = stream.ReadLine & vbCrLf
            While Not stream.EndOfStream
                xml &= stream.ReadLine & vbCrLf
            End While

            stream.Close()
            response.Close()

            Dim doc As New XmlDocument()
            ' With no resolver, external DTDs and entities referenced by the feed are not fetched
            ' during loading or reading.
            doc.XmlResolver = Nothing
            doc.LoadXml(xml)
            Dim r As New XmlTextReader(New StringReader(doc.OuterXml))
            r.XmlResolver = Nothing

            r.WhitespaceHandling = WhitespaceHandling.None
            While r.Read()
                If r.NodeType = XmlNodeType.Element Then
                    Select Case r.Name
                        Case "item"
                            StartSearch = True
                        Case "description"
                            If StartSearch Then
                                WeatherString = r.ReadElementContentAsString

                                ' For example "Temperature: 21&deg;C | Humidity: 60%" gives
                                ' ("Temperature", "21") and ("Humidity", "60").
                                Dim MyArray As String() = Split(WeatherString, " | ")

                                For Each line As String In MyArray
                                    ' Segments without ": ", such as a bare "Sunny", are dropped.
                                    ' Text after a second ": " is lost, because only pieces 0 and
                                    ' 1 are kept.
                                    If InStr(line, ": ") <= 0 Then Continue For
                                    Dim MyProperty As String = Split(line, ": ")(0)
                                    Dim MyValue As String = Split(line, ": ")(1)

                                    Select Case MyProperty
                                        Case "Temperature"
                                            Try
                                                ' The feed writes a decimal dot, so the number is read
                                                ' culture-invariant and rounded half to even; on
                                                ' failure the dot is swapped for a comma and retried,
                                                ' and a second failure ends the whole parse.
                                                MyValue = CStr(CInt(Double.Parse(Split(MyValue, "&")(0), Globalization.CultureInfo.InvariantCulture)))
                                            Catch
                                                MyValue = CStr(CInt(Replace(Split(MyValue, "&")(0), ".", ",")))
                                            End Try
                                        Case "Humidity"
                                            MyValue = Replace(MyValue, "%", String.Empty)
                                        Case "Pressure"
                                            Try
                                                ' "1013.6hPa" is cut at the unit to "1013.6", parsed
                                                ' as 1013.6 and rounded to "1014".
                                                MyValue = CStr(CInt(Double.Parse(Split(MyValue, "hPa")(0), Globalization.CultureInfo.InvariantCulture)))
                                            Catch
                                                MyValue = CStr(CInt(Replace(Split(MyValue, "hPa")(0), ".", ",")))
                                            End Try
                                        Case "Wind Speed"
                                            Try
                                                ' "12.5km/h" gives 12.5, which rounds half to even
                                                ' to "12".
                                                MyValue = CStr(CInt(Double.Parse(Split(MyValue, "km/h")(0), Globalization.CultureInfo.InvariantCulture)))
                                            Catch
                                                MyValue = CStr(CInt(Replace(Split(MyValue, "km/h")(0), ".", ",")))
                                            End Try
                                    End Select
                                    ' Pairs are appended in feed order, and a name that appears in
                                    ' several segments or items is added again rather than merged.
                                    WeatherList.Add(New WeatherItem(MyProperty, MyValue))
                                Next
                            End If
                    End Select
                End If
            End While
            stream.Close()
        Catch
        End Try
        ' The list is empty if the request or the first load fails, and partial if a later step
        ' throws.
        Return WeatherList
    End Function
End Class
