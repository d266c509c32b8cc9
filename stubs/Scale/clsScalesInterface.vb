' Stand-in for the weighing scale's interface (a device that can't be had here).
' A real scale answers on its serial port with the weight on the pan; here the port is a file
' named by JALRATIX_SCALE_PORT, whose text is the weight in kilograms. No port, an unreadable
' one or no number on it reads as nothing on the pan (0).
Imports System.Globalization
Imports System.IO

Public Class clsScalesInterface

    Public Shared Function readWeight() As Double
        Dim port As String = Environment.GetEnvironmentVariable("JALRATIX_SCALE_PORT")
        If String.IsNullOrEmpty(port) OrElse Not File.Exists(port) Then Return 0
        Dim weight As Double
        If Double.TryParse(File.ReadAllText(port).Trim().Replace("kg", ""), NumberStyles.Float, CultureInfo.InvariantCulture, weight) AndAlso weight > 0 Then
            Return weight
        End If
        Return 0
    End Function

End Class
