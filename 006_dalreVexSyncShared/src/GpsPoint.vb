Imports System.Globalization

''' <summary>
''' One track point as the form service sends it (decimal degrees, invariant culture). Format 0
''' gives the value as sent; any other format gives degrees, minutes and seconds.
''' </summary>
Public Class GpsPoint
    Private ReadOnly _Latitude As String
    Private ReadOnly _Longitude As String

    Public Sub New(Latitude As String, Longitude As String)
        _Latitude = Latitude.Trim
        _Longitude = Longitude.Trim
    End Sub

    Public Function Latitude(Format As Integer) As String
        Return FormatValue(_Latitude, Format, "N", "S")
    End Function

    Public Function Longitude(Format As Integer) As String
        Return FormatValue(_Longitude, Format, "E", "W")
    End Function

    Private Shared Function FormatValue(Value As String, Format As Integer, Positive As String, Negative As String) As String
        Dim d As Double
        If Format = 0 OrElse Not Double.TryParse(Value, NumberStyles.Float, CultureInfo.InvariantCulture, d) Then Return Value
        Dim a As Double = Math.Abs(d)
        Dim deg As Integer = CInt(Math.Floor(a))
        Dim min As Integer = CInt(Math.Floor((a - deg) * 60))
        Dim sec As Double = (a - deg - min / 60) * 3600
        Return String.Format(CultureInfo.InvariantCulture, "{0}°{1}'{2:0.##}""{3}", deg, min, sec, If(d < 0, Negative, Positive))
    End Function
End Class
