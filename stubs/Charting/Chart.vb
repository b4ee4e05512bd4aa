' Stands in for System.Windows.Forms.DataVisualization's chart control, whose Mono build throws
' NotImplementedException: a plain column chart with only the members the program calls.
Imports System.Collections.ObjectModel
Imports System.ComponentModel
Imports System.Drawing
Imports System.Windows.Forms

Namespace System.Windows.Forms.DataVisualization.Charting

    Public Enum ChartDashStyle
        NotSet
        Solid
    End Enum

    Public Enum ChartColorPalette
        None
        SemiTransparent
    End Enum

    Public Class ChartArea
        Public Property Name As String
    End Class

    Public Class Legend
        Public Property Name As String
    End Class

    Public Class Title
        Public Property Text As String
    End Class

    Public Class DataPoint
        Public Property YValues As Double()
    End Class

    Public Class DataPointCollection
        Inherits Collection(Of DataPoint)

        Public Overloads Function Add(ParamArray y As Double()) As DataPoint
            Dim p As New DataPoint With {.YValues = y}
            MyBase.Add(p)
            Return p
        End Function
    End Class

    Public Class Series
        Public Property Name As String
        Public Property ChartArea As String
        Public Property Legend As String
        Public Property IsValueShownAsLabel As Boolean
        Public Property LabelToolTip As String
        Public Property BorderDashStyle As ChartDashStyle
        Public Property Palette As ChartColorPalette
        Public ReadOnly Property Points As New DataPointCollection

        Public Sub New()
        End Sub

        Public Sub New(name As String)
            Me.Name = name
        End Sub
    End Class

    Public Class SeriesCollection
        Inherits Collection(Of Series)

        Public Overloads Function Add(name As String) As Series
            Dim s As New Series(name)
            Add(s)
            Return s
        End Function
    End Class

    Public Class TitleCollection
        Inherits Collection(Of Title)

        Public Overloads Function Add(text As String) As Title
            Dim t As New Title With {.Text = text}
            Add(t)
            Return t
        End Function
    End Class

    ''' <summary>Draws each series' first value as a column, with its value and name, under the titles.</summary>
    Public Class Chart
        Inherits Control
        Implements ISupportInitialize

        ''' <summary>
        ''' Columns always take these colors in turn by their place among the drawn series, and both
        ''' Palette properties are ignored, whereas the real control colors series from the chosen
        ''' palette.
        ''' </summary>
        Private Shared ReadOnly colors As Color() = {Color.FromArgb(160, 65, 140, 240), Color.FromArgb(160, 252, 180, 65), Color.FromArgb(160, 224, 64, 10), Color.FromArgb(160, 5, 100, 146), Color.FromArgb(160, 191, 191, 191)}

        ''' <summary>
        ''' Chart areas and legends are only kept in these lists and nothing reads them, so no axes,
        ''' grid or legend is drawn, unlike the real control.
        ''' </summary>
        Public ReadOnly Property ChartAreas As New Collection(Of ChartArea)
        Public ReadOnly Property Legends As New Collection(Of Legend)
        Public ReadOnly Property Series As New SeriesCollection
        Public ReadOnly Property Titles As New TitleCollection
        Public Property Palette As ChartColorPalette

        Public Sub New()
            SetStyle(ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.ResizeRedraw, True)
            BackColor = Color.White
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Invalidate()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim g As Graphics = e.Graphics
            Dim top As Single = 4
            For Each t As Title In Titles
                g.DrawString(t.Text, Font, Brushes.Black, (Width - g.MeasureString(t.Text, Font).Width) / 2, top)
                top += Font.Height + 2
            Next
            ' Only the first value of each series' first point becomes a column, and series with
            ' no points are left out, whereas the real chart plots every point of every series.
            Dim shown = Series.Where(Function(s) s.Points.Count > 0).ToList()
            If shown.Count = 0 Then Return
            Dim max As Double = Math.Max(1, shown.Max(Function(s) s.Points(0).YValues(0)))
            Dim bottom As Single = Height - Font.Height - 6
            Dim slot As Single = CSng(Width) / shown.Count
            For i As Integer = 0 To shown.Count - 1
                Dim v As Double = shown(i).Points(0).YValues(0)
                Dim h As Single = CSng((bottom - top - Font.Height) * v / max)
                Dim r As New RectangleF(i * slot + slot / 4, bottom - h, slot / 2, h)
                Using b As New SolidBrush(colors(i Mod colors.Length))
                    g.FillRectangle(b, r)
                End Using
                If shown(i).IsValueShownAsLabel Then g.DrawString(v.ToString(), Font, Brushes.Black, r.X, r.Y - Font.Height)
                g.DrawString(shown(i).Name, Font, Brushes.Black, i * slot + 2, bottom + 2)
            Next
        End Sub
    End Class

End Namespace
