Imports System.Drawing.Printing

''' <summary>
''' Druckhilfen für alle Ausdrucke (global als Start.pr): Schriften, Farben und die Ausgabe von
''' rechtsbündigem / zentriertem Text und Linien. Die Koordinaten sind in der PageUnit des
''' Aufrufers (Millimeter).
''' </summary>
Public Class Drucken

    Private Const Schriftart As String = "Arial"

    Public Font6 As New Font(Schriftart, 6)
    Public Font6B As New Font(Schriftart, 6, FontStyle.Bold)
    Public Font7 As New Font(Schriftart, 7)
    Public Font7B As New Font(Schriftart, 7, FontStyle.Bold)
    Public Font8 As New Font(Schriftart, 8)
    Public Font8B As New Font(Schriftart, 8, FontStyle.Bold)
    Public Font9 As New Font(Schriftart, 9)
    Public Font9B As New Font(Schriftart, 9, FontStyle.Bold)
    Public Font10 As New Font(Schriftart, 10)
    Public Font10B As New Font(Schriftart, 10, FontStyle.Bold)
    Public Font12 As New Font(Schriftart, 12)
    Public Font12B As New Font(Schriftart, 12, FontStyle.Bold)
    Public Font14 As New Font(Schriftart, 14)
    Public Font14B As New Font(Schriftart, 14, FontStyle.Bold)
    Public Font16 As New Font(Schriftart, 16)
    Public Font16B As New Font(Schriftart, 16, FontStyle.Bold)
    Public Font24B As New Font(Schriftart, 24, FontStyle.Bold)

    Public FColor As Brush = Brushes.Black
    Public FColorRed As Brush = Brushes.Red
    Public blackPen As New Pen(Color.Black, 0.2)

    Private ReadOnly fmtRechts As New StringFormat With {.Alignment = StringAlignment.Far}
    Private ReadOnly fmtMitte As New StringFormat With {.Alignment = StringAlignment.Center}

    ''' <summary>Text rechtsbündig: er endet bei x.</summary>
    Public Sub Right(Text As String, x As Single, y As Single, Schrift As Font, e As PrintPageEventArgs)
        e.Graphics.DrawString(Text, Schrift, FColor, x, y, fmtRechts)
    End Sub

    ''' <summary>Text rechtsbündig in Rot.</summary>
    Public Sub Right_Red(Text As String, x As Single, y As Single, Schrift As Font, e As PrintPageEventArgs)
        e.Graphics.DrawString(Text, Schrift, FColorRed, x, y, fmtRechts)
    End Sub

    ''' <summary>Text zentriert auf x.</summary>
    Public Sub Center(Text As String, x As Single, y As Single, Schrift As Font, e As PrintPageEventArgs)
        e.Graphics.DrawString(Text, Schrift, FColor, x, y, fmtMitte)
    End Sub

    ''' <summary>Waagerechte Linie von (x,y) mit der Länge Laenge.</summary>
    Public Sub LineH(x As Single, y As Single, Laenge As Single, e As PrintPageEventArgs)
        e.Graphics.DrawLine(blackPen, x, y, x + Laenge, y)
    End Sub

    ''' <summary>Senkrechte Linie von (x,y) mit der Länge Laenge.</summary>
    Public Sub LineV(x As Single, y As Single, Laenge As Single, e As PrintPageEventArgs)
        e.Graphics.DrawLine(blackPen, x, y, x, y + Laenge)
    End Sub

End Class
