' Stand-in for System.Windows.Forms.DataVisualization.Charting (MS Chart Controls). Mono ships the
' assembly only as an empty shell (Chart.BeginInit throws NotImplementedException), so a form holding
' a Chart cannot even be created there. Only the members frm_Auswertungen calls: a Chart control with
' areas, legends, titles and series of X/Y points, drawn as a simple column chart.
Imports System.Collections.ObjectModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Point
        Line
        Column
        Bar
        Pie
    End Enum

    Public Class LabelStyle
        Public Property Font As Font = New Font("Arial", 8)
    End Class

    Public Class Axis
        Public Property LabelStyle As New LabelStyle
        Public Property Interval As Double
    End Class

    Public Class ChartArea
        Public Property Name As String
        Public Property AxisX As New Axis
        Public Property AxisY As New Axis
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class Title
        Public Property Text As String
        Public Sub New(text As String)
            Me.Text = text
        End Sub
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String
        Public Property YValue As Double
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Public Function AddXY(xValue As Object, yValue As Object) As Integer
            Dim y As Double = 0
            If yValue IsNot Nothing AndAlso IsNumeric(yValue) Then y = CDbl(yValue)
            Add(New DataPoint With {.AxisLabel = If(xValue Is Nothing, "", xValue.ToString), .YValue = y})
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property Color As Color = Color.SteelBlue
        Public Property BorderColor As Color = Color.Black
        Public Property BorderWidth As Integer = 1
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public ReadOnly Property Points As New DataPointCollection
        Public Sub New()
        End Sub
        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class TitleCollection
        Inherits Collection(Of Title)
        Public Overloads Function Add(text As String) As Title
            Dim t As New Title(text)
            Add(t)
            Return t
        End Function
    End Class

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New Collection(Of Series)
        Public ReadOnly Property Titles As New TitleCollection

        Public Sub New()
            DoubleBuffered = True
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnVisibleChanged(e As EventArgs)
            MyBase.OnVisibleChanged(e)
            Invalidate()
        End Sub

        ''' <summary>
        ''' Säulen je X-Beschriftung nebeneinander, eine Farbe je Reihe, Legende oben rechts.
        ''' </summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            ' Every series is drawn as side-by-side columns whatever its ChartType, and
            ' Axis.Interval and each series' ChartArea and Legend names are not used. The real
            ' Chart draws each chart type in its own way and applies these settings.
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            g.Clear(BackColor)
            Dim schrift As Font = If(ChartAreas.Count > 0, ChartAreas(0).AxisX.LabelStyle.Font, Font)
            Dim oben As Integer = 10
            For Each t In Titles
                g.DrawString(t.Text, New Font(Font.FontFamily, 12, FontStyle.Bold), Brushes.Black, 10, oben)
                oben += 24
            Next

            Dim labels As New List(Of String)
            Dim maxY As Double = 0
            For Each s In Series
                For Each p In s.Points
                    If Not labels.Contains(p.AxisLabel) Then labels.Add(p.AxisLabel)
                    If p.YValue > maxY Then maxY = p.YValue
                Next
            Next
            If labels.Count = 0 OrElse Series.Count = 0 Then Exit Sub
            If maxY <= 0 Then maxY = 1

            Dim links As Integer = 50, unten As Integer = Height - 40
            Dim breite As Integer = Width - links - 20
            Dim höhe As Integer = unten - oben - 10
            g.DrawLine(Pens.Black, links, unten, links + breite, unten)
            g.DrawLine(Pens.Black, links, oben, links, unten)
            g.DrawString(maxY.ToString, schrift, Brushes.Black, 2, oben)
            g.DrawString("0", schrift, Brushes.Black, 30, unten - 8)

            Dim gruppe As Single = CSng(breite / labels.Count)
            Dim säule As Single = gruppe * 0.8! / Series.Count
            For i As Integer = 0 To labels.Count - 1
                Dim x0 As Single = links + i * gruppe + gruppe * 0.1!
                For si As Integer = 0 To Series.Count - 1
                    Dim s = Series(si)
                    Dim p = s.Points.FirstOrDefault(Function(q) q.AxisLabel = labels(i))
                    ' Points at or below zero are skipped here, while the real Chart draws
                    ' negative columns below the axis.
                    If p Is Nothing OrElse p.YValue <= 0 Then Continue For
                    Dim h As Single = CSng(p.YValue / maxY * höhe)
                    Dim r As New RectangleF(x0 + si * säule, unten - h, säule, h)
                    Using b As New SolidBrush(s.Color)
                        g.FillRectangle(b, r)
                    End Using
                    Using stift As New Pen(s.BorderColor, s.BorderWidth)
                        g.DrawRectangle(stift, r.X, r.Y, r.Width, r.Height)
                    End Using
                Next
                g.DrawString(labels(i), schrift, Brushes.Black, x0, unten + 4)
            Next

            Dim y As Integer = oben
            For Each s In Series
                Using b As New SolidBrush(s.Color)
                    g.FillRectangle(b, Width - 110, y, 12, 12)
                End Using
                g.DrawString(s.Name, schrift, Brushes.Black, Width - 94, y)
                y += 16
            Next
        End Sub
    End Class

End Namespace
