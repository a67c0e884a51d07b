' Stand-in for the chart control (System.Windows.Forms.DataVisualization.Charting), whose Mono 6.8 build is hollow
' (BeginInit/ChartAreas.Add/Series.Add throw, BorderSkin/Legends are Nothing): the members the code calls, with working
' collections; it draws each series' points as plain text lines ("Bezeichnung: Wert") and SaveImage saves that picture.
' Being source, it takes the place of the framework's types of the same name.
Imports System.Drawing
Imports System.Drawing.Imaging

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    Public Enum SeriesChartType
        Bar = 7
        Column = 10
    End Enum
    Public Enum ChartImageFormat
        Jpeg = 0
        Png = 1
        Bmp = 2
        Gif = 4
    End Enum
    Public Enum DateTimeIntervalType
        Months = 6
    End Enum
    Public Enum ChartDashStyle
        NotSet = 0
        Dot = 4
    End Enum
    Public Enum Docking
        Bottom = 2
    End Enum

    Public Class ChartElement
        Public Property Name As String = ""
    End Class

    ' Sammlung mit Zugriff über Index oder Name; Elemente ohne Namen bekommen beim Hinzufügen Präfix & Nummer (wie das Original)
    Public Class ChartElementCollection(Of T As {ChartElement, New})
        Implements IEnumerable(Of T)
        Private ReadOnly Liste As New List(Of T)
        Private ReadOnly Praefix As String
        Friend Sub New(praefix As String)
            Me.Praefix = praefix
        End Sub
        Default Public ReadOnly Property Item(index As Integer) As T
            Get
                Return Liste(index)
            End Get
        End Property
        Default Public ReadOnly Property Item(name As String) As T
            Get
                Dim e = Liste.Find(Function(x) x.Name = name)
                If e Is Nothing Then Throw New ArgumentException("Element '" & name & "' nicht gefunden")
                Return e
            End Get
        End Property
        Public ReadOnly Property Count As Integer
            Get
                Return Liste.Count
            End Get
        End Property
        Public Sub Add(element As T)
            If element.Name = "" Then
                Dim n = 1
                While Liste.Exists(Function(x) x.Name = Praefix & n) : n += 1 : End While
                element.Name = Praefix & n
            End If
            Liste.Add(element)
        End Sub
        Public Function Add(name As String) As T
            Dim e As New T With {.Name = name}
            Add(e)
            Return e
        End Function
        Public Sub Clear()
            Liste.Clear()
        End Sub
        Public Function GetEnumerator() As IEnumerator(Of T) Implements IEnumerable(Of T).GetEnumerator
            Return Liste.GetEnumerator()
        End Function
        Private Function GetEnumerator1() As IEnumerator Implements IEnumerable.GetEnumerator
            Return Liste.GetEnumerator()
        End Function
    End Class

    Public Class Grid
        Public Property LineColor As Color
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property LineDashStyle As ChartDashStyle
    End Class
    Public Class TickMark
        Public Property LineDashStyle As ChartDashStyle
    End Class
    Public Class Axis
        Public ReadOnly Property MajorGrid As New Grid
        Public ReadOnly Property MajorTickMark As New TickMark
        Public Property Interval As Double
        Public Property Maximum As Double = Double.NaN
    End Class
    Public Class ChartArea
        Inherits ChartElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
    End Class

    Public Class ElementPosition
        Public Property Auto As Boolean = True
        Public Property X As Single
        Public Property Y As Single
        Public Property Width As Single
        Public Property Height As Single
    End Class
    Public Class Legend
        Inherits ChartElement
        Public Property Title As String = ""
        Public Property Font As Font
        Public Property Alignment As StringAlignment
        Public Property Docking As Docking
        Public ReadOnly Property Position As New ElementPosition
    End Class

    Public Class SmartLabelStyle
        Public Property Enabled As Boolean = True
    End Class
    Public Class DataPoint
        Public Property AxisLabel As String
        Public Property YValues As Double()
    End Class
    Public Class DataPointCollection
        Inherits List(Of DataPoint)
        Public Function AddXY(xValue As Object, ParamArray yValue() As Object) As Integer
            Add(New DataPoint With {.AxisLabel = CStr(xValue), .YValues = {CDbl(yValue(0))}})
            Return Count - 1
        End Function
    End Class
    Public Class Series
        Inherits ChartElement
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        Public Property LegendText As String = ""
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property Color As Color
        Public Property BorderColor As Color
        Public Property IsValueShownAsLabel As Boolean
        Public Property LabelToolTip As String = ""
        Public Property LabelBorderWidth As Integer
        Public Property LabelAngle As Integer
        Public Property LabelForeColor As Color = Color.Black
        Public ReadOnly Property SmartLabelStyle As New SmartLabelStyle
        Public ReadOnly Property Points As New DataPointCollection
    End Class

    Public Class BorderSkin
        Public Property BorderColor As Color
    End Class

    Public Class Chart
        Inherits Control
        Implements Global.System.ComponentModel.ISupportInitialize
        Public ReadOnly Property ChartAreas As New ChartElementCollection(Of ChartArea)("ChartArea")
        Public ReadOnly Property Legends As New ChartElementCollection(Of Legend)("Legend")
        Public ReadOnly Property Series As New ChartElementCollection(Of Series)("Series")
        Public ReadOnly Property BorderSkin As New BorderSkin
        Public Property PaletteCustomColors As Color() = {}

        Public Sub New()
            BackColor = Color.White
        End Sub
        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub
        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim y = 2.0F
            For Each s In Series
                For Each p In s.Points
                    e.Graphics.DrawString(p.AxisLabel & ": " & p.YValues(0).ToString, Font, New SolidBrush(s.Color), 2, y)
                    y += Font.Height
                Next
            Next
        End Sub

        Public Sub SaveImage(imageFileName As String, format As ChartImageFormat)
            Using b As New Bitmap(Math.Max(Width, 1), Math.Max(Height, 1))
                DrawToBitmap(b, New Rectangle(0, 0, b.Width, b.Height))
                ' The array is indexed by the enum's value, so Jpeg = 0, Png = 1 and Bmp = 2 take
                ' the first three entries and Gif = 4 takes the fifth. The Png at index 3 only
                ' fills the slot for value 3, which this enum does not define. Any value above 4
                ' would fall outside the array.
                b.Save(imageFileName, {ImageFormat.Jpeg, ImageFormat.Png, ImageFormat.Bmp, ImageFormat.Png, ImageFormat.Gif}(format))
            End Using
        End Sub
    End Class

End Namespace
