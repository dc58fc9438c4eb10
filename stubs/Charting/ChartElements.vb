' Stand-in for the data classes of System.Windows.Forms.DataVisualization.Charting (the MS Chart control; Mono ships
' only an empty shell of it): chart areas with their axes, series with their data points, legends, strip lines and the
' collections holding them. Plain holders of what the program sets and reads; Chart.vb draws them.
Imports System.Collections.ObjectModel

Namespace Global.System.Windows.Forms.DataVisualization.Charting

    ''' <summary>A list that tells the charts to redraw when it changes.</summary>
    Public Class ChartElementCollection(Of T)
        Inherits Collection(Of T)

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            MyBase.InsertItem(index, item)
            Chart.Touch()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            Chart.Touch()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            Chart.Touch()
        End Sub

        Protected Overrides Sub SetItem(index As Integer, item As T)
            MyBase.SetItem(index, item)
            Chart.Touch()
        End Sub
    End Class

    Public MustInherit Class ChartNamedElement
        Public Property Name As String = ""
    End Class

    ''' <summary>ChartAreas, Series, Legends: indexed by position or by name; names are unique.</summary>
    Public Class ChartNamedElementCollection(Of T As ChartNamedElement)
        Inherits ChartElementCollection(Of T)

        Default Public Overloads ReadOnly Property Item(name As String) As T
            Get
                Dim found = FindByName(name)
                If found Is Nothing Then Throw New ArgumentException("A chart element with the name '" & name & "' could not be found.")
                Return found
            End Get
        End Property

        Public Function FindByName(name As String) As T
            For Each e In Me
                If e.Name = name Then Return e
            Next
            Return Nothing
        End Function

        Protected Overrides Sub InsertItem(index As Integer, item As T)
            ' Here an element whose Name is empty is added under that empty name, so a second
            ' unnamed element throws as a duplicate; the library gives an unnamed element a
            ' generated unique name before adding it.
            If FindByName(item.Name) IsNot Nothing Then Throw New ArgumentException("A chart element with the name '" & item.Name & "' already exists.")
            MyBase.InsertItem(index, item)
        End Sub
    End Class

    Public Class ChartArea
        Inherits ChartNamedElement
        Public ReadOnly Property AxisX As New Axis
        Public ReadOnly Property AxisY As New Axis
        Public ReadOnly Property CursorX As New Cursor
        Public ReadOnly Property CursorY As New Cursor
    End Class

    Public Class Axis
        Private _minimum As Double = Double.NaN
        Private _maximum As Double = Double.NaN

        ''' <summary>NaN: the range follows the data.</summary>
        Public Property Minimum As Double
            Get
                Return _minimum
            End Get
            Set(value As Double)
                _minimum = value
                Chart.Touch()
            End Set
        End Property

        Public Property Maximum As Double
            Get
                Return _maximum
            End Get
            Set(value As Double)
                _maximum = value
                Chart.Touch()
            End Set
        End Property

        Public Property IsReversed As Boolean
        Public Property IntervalAutoMode As IntervalAutoMode
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffset As Double
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property IsLabelAutoFit As Boolean = True
        Public Property IsMarksNextToAxis As Boolean = True
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public ReadOnly Property LabelStyle As New LabelStyle
        Public ReadOnly Property MajorGrid As New Grid(True)
        Public ReadOnly Property MinorGrid As New Grid(False)
        Public ReadOnly Property MajorTickMark As New Grid(True)
        Public ReadOnly Property MinorTickMark As New Grid(False)
        Public ReadOnly Property ScaleView As New AxisScaleView
        Public ReadOnly Property StripLines As New ChartElementCollection(Of StripLine)
    End Class

    Public Class LabelStyle
        Public Property Enabled As Boolean = True
        ''' <summary>.NET format string for the axis labels ("ddd dd.MM.yy").</summary>
        Public Property Format As String = ""
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffsetType As DateTimeIntervalType
        ''' <summary>Labels alternate between two rows.</summary>
        Public Property IsStaggered As Boolean
        Public Property TruncatedLabels As Boolean
    End Class

    ''' <summary>Grid lines; also holds the tick mark settings.</summary>
    Public Class Grid
        Friend Sub New(enabled As Boolean)
            Me.Enabled = enabled
        End Sub
        Public Property Enabled As Boolean
        Public Property Interval As Double
        Public Property IntervalOffset As Double
        Public Property IntervalType As DateTimeIntervalType
        Public Property IntervalOffsetType As DateTimeIntervalType
        Public Property LineColor As Color = Color.Black
        Public Property LineWidth As Integer = 1
        Public Property LineDashStyle As ChartDashStyle = ChartDashStyle.Solid
    End Class

    Public Class AxisScaleView
        Public Property Zoomable As Boolean = True
        ''' <summary>The stand-in has no user zoom, so the view is never zoomed.</summary>
        Public ReadOnly Property IsZoomed As Boolean
            Get
                Return False
            End Get
        End Property
    End Class

    Public Class Cursor
        Public Property IsUserSelectionEnabled As Boolean
        Public Property SelectionColor As Color = Color.LightGray
    End Class

    ''' <summary>A band across the chart from IntervalOffset to IntervalOffset + StripWidth (axis values).</summary>
    Public Class StripLine
        Public Property BackColor As Color = Color.Empty
        Public Property StripWidth As Double
        Public Property IntervalOffset As Double
    End Class

    Public Class Legend
        Inherits ChartNamedElement
        Public Property Docking As Docking = Docking.Right
    End Class

    Public Class Series
        Inherits ChartNamedElement

        Private _labelForeColor As Color = Color.Black

        Public ReadOnly Property Points As New DataPointCollection
        Public Property ChartType As SeriesChartType = SeriesChartType.Column
        Public Property ChartArea As String = ""
        Public Property Legend As String = ""
        ''' <summary>Label of every point; "#VAL" stands for the point's Y value.</summary>
        Public Property Label As String = ""
        Public Property IsValueShownAsLabel As Boolean
        Public Property Color As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property BorderWidth As Integer = 1
        Public Property BorderDashStyle As ChartDashStyle = ChartDashStyle.Solid
        Public Property MarkerStyle As MarkerStyle = MarkerStyle.None
        Public Property MarkerSize As Integer = 5
        Public Property MarkerColor As Color = Color.Empty
        Public Property MarkerBorderColor As Color = Color.Empty
        Public Property MarkerBorderWidth As Integer = 1
        Public Property BackImageAlignment As ChartImageAlignmentStyle
        Public Property BackImageWrapMode As ChartImageWrapMode
        Public ReadOnly Property SmartLabelStyle As New SmartLabelStyle

        Public Property LabelForeColor As Color
            Get
                Return _labelForeColor
            End Get
            Set(value As Color)
                _labelForeColor = value
                Chart.Touch()
            End Set
        End Property
    End Class

    Public Class SmartLabelStyle
        Public Property MovingDirection As LabelAlignmentStyles = LabelAlignmentStyles.Top Or LabelAlignmentStyles.Bottom
        Public Property MinMovingDistance As Double
        Public Property MaxMovingDistance As Double = 30
        Public Property CalloutLineColor As Color = Color.Black
    End Class

    Public Class DataPointCollection
        Inherits ChartElementCollection(Of DataPoint)

        ''' <summary>A Date X is kept as its OLE Automation date; returns the new point's index.</summary>
        Public Function AddXY(xValue As Object, ParamArray yValue As Object()) As Integer
            Dim dp As New DataPoint
            If TypeOf xValue Is Date Then
                dp.XValue = CDate(xValue).ToOADate
                dp.XIsDate = True
            Else
                dp.XValue = CDbl(xValue)
            End If
            Dim ys As New List(Of Double)
            For Each y In yValue
                ys.Add(CDbl(y))
            Next
            dp.YValues = ys.ToArray
            Add(dp)
            Return Count - 1
        End Function
    End Class

    ''' <summary>A point; a style left unset here follows its series.</summary>
    Public Class DataPoint
        Private ReadOnly _custom As New List(Of KeyValuePair(Of String, String))

        Public Property XValue As Double
        Public Property YValues As Double() = {0}
        Friend XIsDate As Boolean
        Public Property Label As String = ""
        Public Property Color As Color = Color.Empty
        Public Property BorderColor As Color = Color.Empty
        Public Property MarkerColor As Color = Color.Empty
        Friend MarkerStyleSet As MarkerStyle?
        Friend MarkerSizeSet As Integer?

        Public Property MarkerStyle As MarkerStyle
            Get
                ' When no marker style was set on the point, reading it here gives None, whereas
                ' the library's DataPoint returns its series' marker style.
                Return MarkerStyleSet.GetValueOrDefault(MarkerStyle.None)
            End Get
            Set(value As MarkerStyle)
                MarkerStyleSet = value
            End Set
        End Property

        Public Property MarkerSize As Integer
            Get
                ' When no marker size was set on the point, reading it here gives 5, whereas the
                ' library's DataPoint returns its series' marker size.
                Return MarkerSizeSet.GetValueOrDefault(5)
            End Get
            Set(value As Integer)
                MarkerSizeSet = value
            End Set
        End Property

        ''' <summary>"Name=Value, Name2=Value2"; empty when none is set.</summary>
        Public ReadOnly Property CustomProperties As String
            Get
                Return String.Join(", ", _custom.Select(Function(p) p.Key & "=" & p.Value))
            End Get
        End Property

        Public Sub SetCustomProperty(name As String, propertyValue As String)
            _custom.RemoveAll(Function(p) p.Key = name)
            _custom.Add(New KeyValuePair(Of String, String)(name, propertyValue))
        End Sub

        Public Function GetCustomProperty(name As String) As String
            For Each p In _custom
                If p.Key = name Then Return p.Value
            Next
            Return ""
        End Function
    End Class

    Public Class HitTestResult
        Public Property ChartElementType As ChartElementType = ChartElementType.Nothing
        Public Property ChartArea As ChartArea
        Public Property Series As Series
        Public Property PointIndex As Integer = -1
    End Class

    Public Class ViewEventArgs
        Inherits EventArgs
        Public Sub New(axis As Axis)
            Me.Axis = axis
        End Sub
        Public ReadOnly Property Axis As Axis
    End Class

End Namespace
