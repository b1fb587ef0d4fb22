' Stand-in for the chart control (System.Windows.Forms.DataVisualization.Charting), written for this
' project (called members only): Mono's own library throws NotImplementedException from BeginInit and
' SaveImage and paints nothing. Chart draws its series as columns grouped by X label, each with its
' point labels, over a value axis with grid lines, and a legend at the right in the palette's colours;
' SaveImage writes the same drawing as an image.

Imports System.Collections.Generic
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.Drawing.Imaging
Imports System.Globalization
Imports System.IO

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartColorPalette
        None
        Pastel
    End Enum

    Public Class ChartArea
        Public Property Name As String
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class DataPoint
        Public Property AxisLabel As String = ""
        ''' <summary>
        ''' Nothing until AddXY sets it, so a point made with New and added to Points directly has
        ''' no Y values; a new DataPoint of the real library starts with one Y value of 0.
        ''' </summary>
        Public Property YValues As Double()
        Public Property Label As String = ""
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)
        Friend Chart As Chart

        ''' <summary>Adds a point with X (a category text) and its Y values; returns its index.</summary>
        Public Function AddXY(xValue As Object, ParamArray yValue() As Object) As Integer
            Dim y(yValue.Length - 1) As Double
            For i = 0 To yValue.Length - 1
                y(i) = Convert.ToDouble(yValue(i), CultureInfo.InvariantCulture)
            Next
            Add(New DataPoint With {.AxisLabel = Convert.ToString(xValue, CultureInfo.InvariantCulture), .YValues = y})
            If Chart IsNot Nothing Then Chart.Invalidate()
            Return Count - 1
        End Function
    End Class

    Public Class Series
        Public Property Name As String
        Public ReadOnly Property Points As New DataPointCollection()
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)
        Private ReadOnly _chart As Chart

        Friend Sub New(chart As Chart)
            _chart = chart
        End Sub

        ''' <summary>Adds a series of that name; a name already in the chart is refused.</summary>
        Public Overloads Function Add(name As String) As Series
            If IndexOf(name) >= 0 Then
                Throw New ArgumentException("A chart element with the name '" & name & "' already exists in the 'SeriesCollection'.")
            End If
            Dim serie As New Series With {.Name = name}
            serie.Points.Chart = _chart
            Add(serie)
            _chart.Invalidate()
            Return serie
        End Function

        Default Public Overloads ReadOnly Property Item(name As String) As Series
            Get
                Dim i = IndexOf(name)
                If i < 0 Then Throw New ArgumentException("A chart element with the name '" & name & "' could not be found in the 'SeriesCollection'.")
                Return Me(i)
            End Get
        End Property

        Public Overloads Function IndexOf(name As String) As Integer
            For i = 0 To Count - 1
                If Me(i).Name = name Then Return i
            Next
            Return -1
        End Function
    End Class

    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ' The colours of the Pastel palette, in order.
        Private Shared ReadOnly Pastel As Color() = {Color.SkyBlue, Color.LimeGreen, Color.MediumOrchid,
            Color.LightCoral, Color.SteelBlue, Color.YellowGreen, Color.Turquoise, Color.HotPink, Color.Khaki,
            Color.Tan, Color.DarkSeaGreen, Color.CornflowerBlue, Color.Plum, Color.CadetBlue, Color.PeachPuff,
            Color.LightSalmon}

        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As SeriesCollection
        ''' <summary>
        ''' Stored but never read here: series are always coloured from the Pastel list by their
        ''' index, whereas the real chart takes its default series colours from the palette set in
        ''' this property.
        ''' </summary>
        Public Property Palette As ChartColorPalette

        Public Sub New()
            Series = New SeriesCollection(Me)
            BackColor = Color.White
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        ''' <summary>Writes the chart as drawn on screen, at the control's size, in that format.</summary>
        Public Sub SaveImage(imageStream As Stream, format As ImageFormat)
            Using bmp As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                Using g = Graphics.FromImage(bmp)
                    Dibujar(g, bmp.Width, bmp.Height)
                End Using
                bmp.Save(imageStream, format)
            End Using
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dibujar(e.Graphics, Width, Height)
        End Sub

        Private Sub Dibujar(g As Graphics, ancho As Integer, alto As Integer)
            g.Clear(BackColor)
            g.SmoothingMode = SmoothingMode.AntiAlias
            If ChartAreas.Count = 0 Then Return
            Dim fuente = Font
            ' Legend at the right, one line per series: a colour box and the name.
            Dim anchoLeyenda As Integer = 0
            If Legends.Count > 0 AndAlso Series.Count > 0 Then
                For Each s In Series
                    anchoLeyenda = Math.Max(anchoLeyenda, CInt(g.MeasureString(s.Name, fuente).Width) + 26)
                Next
                anchoLeyenda = Math.Min(anchoLeyenda, ancho \ 2)
                Dim y = 10
                For i = 0 To Series.Count - 1
                    Dim x = ancho - anchoLeyenda - 4
                    Using pincel As New SolidBrush(ColorDe(i))
                        g.FillRectangle(pincel, x, y + 2, 14, 10)
                    End Using
                    g.DrawString(Series(i).Name, fuente, Brushes.Black, New RectangleF(x + 18, y, anchoLeyenda - 18, fuente.Height))
                    y += fuente.Height + 4
                Next
            End If
            ' Plot area, value axis from 0 to a round maximum in about five steps.
            Dim area As New Rectangle(50, 15, ancho - anchoLeyenda - 70, alto - 45)
            If area.Width <= 0 OrElse area.Height <= 0 Then Return
            Dim maximo As Double = 0
            Dim categorias As New List(Of String)
            For Each s In Series
                For Each p In s.Points
                    If p.YValues.Length > 0 Then maximo = Math.Max(maximo, p.YValues(0))
                    If Not categorias.Contains(p.AxisLabel) Then categorias.Add(p.AxisLabel)
                Next
            Next
            Dim paso = PasoRedondo(Math.Max(maximo, 1) / 5)
            Dim tope = Math.Ceiling(Math.Max(maximo, 1) / paso) * paso
            For v As Double = 0 To tope + paso / 2 Step paso
                Dim y = CSng(area.Bottom - v / tope * area.Height)
                g.DrawLine(Pens.LightGray, area.Left, y, area.Right, y)
                Dim texto = v.ToString("0.##", CultureInfo.InvariantCulture)
                g.DrawString(texto, fuente, Brushes.Black, area.Left - g.MeasureString(texto, fuente).Width - 4, y - fuente.Height / 2.0F)
            Next
            g.DrawLine(Pens.Black, area.Left, area.Top, area.Left, area.Bottom)
            g.DrawLine(Pens.Black, area.Left, area.Bottom, area.Right, area.Bottom)
            ' One slot per X label; in it, one column per series that has a point there.
            If categorias.Count = 0 Then Return
            Dim anchoRanura = area.Width / categorias.Count
            Dim anchoColumna = anchoRanura * 0.8 / Series.Count
            For c = 0 To categorias.Count - 1
                Dim izquierda = area.Left + c * anchoRanura + anchoRanura * 0.1
                For i = 0 To Series.Count - 1
                    For Each p In Series(i).Points
                        If p.AxisLabel <> categorias(c) OrElse p.YValues.Length = 0 Then Continue For
                        Dim alturaColumna = CSng(p.YValues(0) / tope * area.Height)
                        Dim columna As New RectangleF(CSng(izquierda + i * anchoColumna), area.Bottom - alturaColumna, CSng(anchoColumna), alturaColumna)
                        Using pincel As New SolidBrush(ColorDe(i))
                            g.FillRectangle(pincel, columna)
                        End Using
                        g.DrawRectangle(Pens.Gray, columna.X, columna.Y, columna.Width, columna.Height)
                        Dim medida = g.MeasureString(p.Label, fuente)
                        g.DrawString(p.Label, fuente, Brushes.Black, columna.X + (columna.Width - medida.Width) / 2, columna.Y - medida.Height)
                    Next
                Next
                Dim etiqueta = g.MeasureString(categorias(c), fuente)
                g.DrawString(categorias(c), fuente, Brushes.Black, CSng(area.Left + c * anchoRanura + (anchoRanura - etiqueta.Width) / 2), area.Bottom + 4)
            Next
        End Sub

        Private Function ColorDe(indice As Integer) As Color
            Return Pastel(indice Mod Pastel.Length)
        End Function

        ''' <summary>1, 2 or 5 times a power of ten, the first not below the value.</summary>
        Private Shared Function PasoRedondo(valor As Double) As Double
            Dim potencia = Math.Pow(10, Math.Floor(Math.Log10(valor)))
            For Each f In {1.0, 2.0, 5.0, 10.0}
                If f * potencia >= valor Then Return f * potencia
            Next
            Return 10 * potencia
        End Function
    End Class

End Namespace
