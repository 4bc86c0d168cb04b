' Renders an interactive two-axis line chart on a panel and maps the mouse between pixels, page
' millimetres and graph units. OnPaint refreshes the viewport extents and then runs each draw
' routine inside its own graphics container. Every routine builds the same zoom, Y-flip, border
' and pan matrix, so the page coordinates stored on the data points land in the same place each
' time. Callers set the axis scale first, for example with SetNiceScaleX and SetNiceScaleY, and
' then add points. A point's page coordinates are computed once from that scale and must be
' refreshed with RecalibrateDataPointCoordinates whenever the ranges, tick counts or borders
' change. The mouse handlers pan, zoom, highlight points and move the tracking point, update the
' shared mouse-coordinate fields, and then invalidate so the next paint reads them.
#Region "Option Statements"

Option Explicit On

#End Region

#Region "Imports Statements"

Imports System.Collections.Generic
Imports System.Linq
Imports System.Text
Imports System.Drawing
Imports System.Drawing.Drawing2D
Imports System.ComponentModel
Imports System.Reflection

#End Region

''' <summary>
''' Panel that owns both point lists, the tracking point, the zoom and pan state, and every pen,
''' font and colour the draw routines use; all of this is per instance.
''' </summary>
Public NotInheritable Class CChartGraphicsSurface
    Inherits Panel

#Region " MEMBER CLASS VARIABLES "

    'Private Declarations
    Private _eUnits As mConstants.eUnits

    ''' <summary>
    ''' Scale factor used by every draw matrix and by the mouse back-transforms; 1.0 is unzoomed.
    ''' Wheel zooming keeps it between the two limits below, but the CurrentZoomValue setter writes
    ''' it without any check.
    ''' </summary>
    Private _dblZoom As Double = 1.0
    ''' <summary>
    ''' Fraction of the current zoom added or removed per wheel step, so steps are geometric: 1.0
    ''' becomes 1.2, then 1.44, and zooming out from 1.44 gives 1.152.
    ''' </summary>
    Private Const _dblZOOM_INCREMENT As Double = 0.2
    ''' <summary>
    ''' Upper bound applied by SetZoom_FromCursor, and only when zooming in.
    ''' </summary>
    Private Const _dblMAXIMUM_ZOOM_LEVEL As Double = 15
    ''' <summary>
    ''' Lower bound; zooming out to it or below snaps the zoom to exactly 1.0 and also clears the
    ''' pan.
    ''' </summary>
    Private Const _dblMINIMUM_ZOOM_LEVEL As Double = 1.0

    ''' <summary>
    ''' Tells PanCanvas how to read its point. The NonZoomed modes divide the offset by the current
    ''' zoom, which turns an on-screen distance into an unzoomed page offset. Absolute replaces the
    ''' pan and Relative adds to it.
    ''' </summary>
    Public Enum ePanMode
        Absolute_NonZoomed = 0
        Relative_NonZoomed = 1
        Absolute_Zoomed = 2
        Relative_Zoomed = 3
    End Enum

    ''' <summary>
    ''' Pan offset in unzoomed page units. Every draw matrix subtracts it before adding the borders
    ''' and applying zoom, so a positive X shifts the content left and a positive Y shifts it down.
    ''' </summary>
    Private _pntPanAmount As New PointF(0.0!, 0.0!)
    ''' <summary>
    ''' Drag anchor in the border-relative, Y-up millimetre space that ignores zoom and pan.
    ''' OnMouseDown sets it and each pan step in OnMouseMove moves it to the current point, so each
    ''' move pans only by the distance since the previous event.
    ''' </summary>
    Private _pntMouseStart As PointF

    'Local Page Unit Variables
    Private _Graphics_PageUnit As GraphicsUnit

    'Mouse Location Coords
    Private _pntMouseWorldCoords As PointF
    ''' <summary>
    ''' Raw client pixel position of the mouse; only the debug overlay reads it.
    ''' </summary>
    Private _pntMouseWorldCoords_NonInverted As PointF
    ''' <summary>
    ''' Mouse position in the page space of the data points: origin where the axes cross, Y up, zoom
    ''' and pan removed. It drives highlighting, tracking, the red position ticks and the zoom
    ''' centre.
    ''' </summary>
    Private _pntMousePageCoords As PointF
    ''' <summary>
    ''' The same mouse position in graph units; only the debug overlay reads it.
    ''' </summary>
    Private _pntMousePageCoords_GraphUnits As PointF

    'ViewPort Variables (Scaled - Inverted Y Coords)
    Private _sngViewPort_Scaled_Left As Single = 0.0!
    ''' <summary>
    ''' Written by UpdateViewPortExtents as the client area in page units with the pan included but
    ''' no zoom; the open-circuit line reads the top value.
    ''' </summary>
    Private _sngViewPort_Scaled_Bottom As Single = 0.0!
    Private _sngViewPort_Scaled_Top As Single = 0.0!
    Private _sngViewPort_Scaled_Right As Single = 0.0!

    'Custom Cursor Variables
    Private Cursor_Crosshair_white As Cursor
    ''' <summary>
    ''' Each cursor comes in a white and a black variant. The SetCursor methods choose white when
    ''' the background brightness is 0.5 or less and black otherwise.
    ''' </summary>
    Private Cursor_Crosshair_black As Cursor
    Private Cursor_OpenHand_white As Cursor
    Private Cursor_OpenHand_black As Cursor
    Private Cursor_ClosedHand_white As Cursor
    Private Cursor_ClosedHand_black As Cursor

    'Miscellaneous Declarations

    Private _sngBorder_Left_mm As Single = 22.0!
    ''' <summary>
    ''' Left and bottom margins in page units that hold the tick labels and titles. The draw matrix
    ''' adds them inside the zoom, so at zoom 2 they take twice the screen space. DrawAxis_Y can
    ''' grow the left one during a paint.
    ''' </summary>
    Private _sngBorder_Bottom_mm As Single = 15.0!

    ''' <summary>
    ''' Axis range in graph units. Each minimum maps to page coordinate 0 on its axis, and the tick
    ''' labels count up from it by the tick spacing. The maxima only choose the label number formats
    ''' and feed the collision tests; the drawn axis length comes from the tick count and spacing.
    ''' </summary>
    Private _dblXAxis_RangeMin_GraphUnits As Double 'Keep these doubles
    Private _dblXAxis_RangeMax_GraphUnits As Double 'They are important
    Private _dblYAxis_RangeMin_GraphUnits As Double 'Do Not Change To Single
    Private _dblYAxis_RangeMax_GraphUnits As Double 'Do Not Change To Single

    ''' <summary>
    ''' Graph-unit distance between ticks and the divisor in every graph/page conversion. The fields
    ''' are Double but the properties expose them as Single.
    ''' </summary>
    Private _sngTickSpacingX_GraphUnits As Double
    Private _sngTickSpacingY_GraphUnits As Double

    ''' <summary>
    ''' Number of tick intervals per axis. The draw loops run from 0 to this count, giving count + 1
    ''' ticks, and the usable axis length is divided by it. A new instance starts at 0, which makes
    ''' the page tick spacing 0 until a count is set.
    ''' </summary>
    Private _intTickCountX As Integer
    Private _intTickCountY As Integer

    ''' <summary>
    ''' Tick length in page units. It is also the gap between the X axis and its values, and part of
    ''' the offset that right-aligns the Y values.
    ''' </summary>
    Private _sngTickLength As Single = 2.5!

    Private _blnShowGridLines As Boolean = False

    Private _strXAxisLabelName As String = ""
    Private _strYAxisLabelName As String = ""

    ''' <summary>
    ''' When true, the default, the Y title is turned 270 degrees so it reads upward beside the
    ''' axis.
    ''' </summary>
    Private _blnRotateYAxisLabel As Boolean = True

    Private _blnShowDebugTextRects As Boolean = False

    ''' <summary>
    ''' AddDataPoint_Series1 and the remove methods re-sort these lists. Lines, highlighting and the
    ''' tracking search all walk series 1 in list order.
    ''' </summary>
    Private _dataPointsList_Series1 As New List(Of CChartDataPoint)
    Private _dataPointsList_Series2 As New List(Of CChartDataPoint)

    ''' <summary>
    ''' One reusable marker that follows the series-1 line under the mouse. Its graph and page
    ''' coordinates are rewritten in place rather than replaced.
    ''' </summary>
    Private _dpTrackingDataPoint As New CChartDataPoint
    ''' <summary>
    ''' Turns on the vertical line that OnPaint draws upward from the last series-1 point.
    ''' </summary>
    Private _blnAlt_TDR_Mode As Boolean = False
    Private _blnShowTrackingDataPoint As Boolean = False

    'Graph Properties
    Private _clrBackground As Color = Color.White
    Private _clrAxisText As Color = Color.Black
    Private _clrAxisLine As Color = Color.Black
    Private _clrGridLine As Color = Color.LightGray
    ''' <summary>
    ''' Half-transparent grey (alpha 128) so debug text does not hide the chart underneath.
    ''' </summary>
    Private _clrDebugText As Color = Color.FromArgb(128, 128, 128, 128)
    Private _clrGraphLine As Color = Color.Blue
    Private _clrGraphLine2 As Color = Color.Red
    Private _clrCrosshair As Color = Color.Black

    'Property Declarations
    Private _fntAxisTickValueText As Font = New Font("Arial", 10)
    Private _fntAxisLabelText As Font = New Font("Arial", 10.5)
    Private _fntTrackingDataPointText As Font = New Font("Arial", 8)
    Private _fntDebugText As Font = New Font("Arial", 8, FontStyle.Regular)

    Private _brshAxisText As SolidBrush = New SolidBrush(_clrAxisText)
    ''' <summary>
    ''' Declared without a type, so the overlay's assignment to its Color is resolved at run time.
    ''' </summary>
    Private _brshDebugText = New SolidBrush(_clrDebugText)

    ''' <summary>
    ''' A pen width of 0 draws lines one device pixel wide whatever the transform, so lines stay
    ''' thin at every zoom.
    ''' </summary>
    Private _penAxisLine As Pen = New Pen(_clrAxisLine, 0.0!)
    Private _penMousePositionTick As Pen = New Pen(Color.Red, 0.0!)
    Private _penGridLine As Pen = New Pen(_clrGridLine, 0.0!)
    Private _penRed As Pen = New Pen(Color.Red, 0.0!)
    Private _penGraphLine As Pen = New Pen(_clrGraphLine, 0.0!)
    Private _penGraphLine2 As Pen = New Pen(_clrGraphLine2, 0.0!)
    Private _penCrosshair As Pen = New Pen(_clrCrosshair, 0.0!)

    ''' <summary>
    ''' Starting value for the Y title rotation; DrawAxis_Y replaces it with 270 or 0 according to
    ''' _blnRotateYAxisLabel.
    ''' </summary>
    Public _sngYAxisLabel_RotationAngle As Single = 0.0!
    ''' <summary>
    ''' When positive, each X tick value is anchored at its tick instead of being centred, and it is
    ''' rotated about the tick's end.
    ''' </summary>
    Private _sngXAxisLabel_RotationAngle As Single = 0.0!

    ''' <summary>
    ''' Move makes a left-button drag pan the chart with the hand cursors; Cursor mode leaves the
    ''' left button without panning.
    ''' </summary>
    Enum eToolMode
        Cursor = 0
        Move = 1
    End Enum

    Enum eSeries
        Series1 = 1
        Series2 = 2
    End Enum

    Private _eToolMode As eToolMode = eToolMode.Move
    ''' <summary>
    ''' Loaded by name as the instance is created. The resource manager below reads the localized
    ''' axis titles from it, so both exist before the constructor body asks for a string.
    ''' </summary>
    Private ReadOnly _myResources As Assembly = Assembly.Load("TRCPlus")
    Private _locStringResource As System.Resources.ResourceManager = New System.Resources.ResourceManager("TRCPlus.TRCStrings", _myResources)

    ''' <summary>
    ''' OnMouseMove updates the tracking point only while this is Series1.
    ''' </summary>
    Private _eSeriesSelected As eSeries = eSeries.Series1

    Public _DebugYLabelAngle As Single = 0.0!

    Private _debugShowMouseAndGraphData As Boolean = False

#End Region

#Region " MEMBER PROPERTIES "

    <Browsable(False)>
    Public Property ShowTrackingDataPoint As Boolean
        Get
            Return _blnShowTrackingDataPoint
        End Get
        Set(value As Boolean)
            _blnShowTrackingDataPoint = value
        End Set
    End Property

    <Browsable(False)>
    Public Property XAxis_RangeMin_GraphUnits As Double
        Get
            Return _dblXAxis_RangeMin_GraphUnits
        End Get
        Set(value As Double)
            _dblXAxis_RangeMin_GraphUnits = value
        End Set
    End Property

    <Browsable(False)>
    Public Property XAxis_RangeMax_GraphUnits As Double
        Get
            Return _dblXAxis_RangeMax_GraphUnits
        End Get
        Set(value As Double)
            _dblXAxis_RangeMax_GraphUnits = value
        End Set
    End Property

    <Browsable(False)>
    Public Property YAxis_RangeMin_GraphUnits As Double
        Get
            Return _dblYAxis_RangeMin_GraphUnits
        End Get
        Set(value As Double)
            _dblYAxis_RangeMin_GraphUnits = value
        End Set
    End Property

    <Browsable(False)>
    Public Property YAxis_RangeMax_GraphUnits As Double
        Get
            Return _dblYAxis_RangeMax_GraphUnits
        End Get
        Set(value As Double)
            _dblYAxis_RangeMax_GraphUnits = value
        End Set
    End Property

    <Browsable(False)>
    Public Property TickSpacingX_GraphUnits As Single
        Get
            Return _sngTickSpacingX_GraphUnits
        End Get
        Set(value As Single)
            _sngTickSpacingX_GraphUnits = value
        End Set
    End Property

    <Browsable(False)>
    Public Property TickSpacingY_GraphUnits As Single
        Get
            Return _sngTickSpacingY_GraphUnits
        End Get
        Set(value As Single)
            _sngTickSpacingY_GraphUnits = value
        End Set
    End Property

    <Browsable(False)>
    Public Property ShowGridLines As Boolean
        Get
            Return _blnShowGridLines
        End Get
        Set(value As Boolean)
            _blnShowGridLines = value
        End Set
    End Property

    ''' <summary>
    ''' Exposes the Double zoom as Single. The setter neither clamps to the zoom limits nor
    ''' repaints.
    ''' </summary>
    <Browsable(False)>
    Public Property CurrentZoomValue As Single
        Get
            Return _dblZoom
        End Get
        Set(value As Single)
            _dblZoom = value
        End Set
    End Property

    ''' <summary>
    ''' Changing a border does not move existing points, because page tick spacing depends on the
    ''' borders; call RecalibrateDataPointCoordinates afterwards.
    ''' </summary>
    <Browsable(False)>
    Public Property BorderLeft As Single
        Get
            Return _sngBorder_Left_mm
        End Get
        Set(value As Single)
            _sngBorder_Left_mm = value
        End Set
    End Property

    <Browsable(False)>
    Public Property BorderBottom As Single
        Get
            Return _sngBorder_Bottom_mm
        End Get
        Set(value As Single)
            _sngBorder_Bottom_mm = value
        End Set
    End Property

    <Browsable(False)>
    Public Property ShowDebugTextRects As Boolean
        Get
            Return _blnShowDebugTextRects
        End Get
        Set(value As Boolean)
            _blnShowDebugTextRects = value
        End Set
    End Property

    <Browsable(False)>
    Public Property Units As mConstants.eUnits
        Get
            Return _eUnits
        End Get
        Set(value As mConstants.eUnits)
            _eUnits = value
            'Set X Axis Label
            Dim strX As String = ""
            ' Rebuilds the X title as the localized label, a space and the unit in brackets, so
            ' Millimetre gives the label followed by "(Millimetre)". A unit outside the four cases
            ' leaves only the label and a trailing space.
            Select Case _eUnits
                Case mConstants.eUnits.Inch
                    strX = "(Inch)"
                Case mConstants.eUnits.Micron
                    strX = "(Micron)"
                Case mConstants.eUnits.Millimetre
                    strX = "(Millimetre)"
                Case mConstants.eUnits.Thou_Mils
                    strX = "(Mils)"
            End Select
            _strXAxisLabelName = _locStringResource.GetString("_STR_XAXIS_LABEL") + " " + strX
        End Set
    End Property

    ''' <summary>
    ''' Returns the live list. Points added to it directly skip the page-coordinate calculation and
    ''' the sort that AddDataPoint_Series1 performs.
    ''' </summary>
    <Browsable(False)>
    Public ReadOnly Property DataPointsList_Series1 As List(Of CChartDataPoint)
        Get
            Return _dataPointsList_Series1
        End Get
    End Property

    <Browsable(False)>
    Public Property TickCountX As Integer
        Get
            Return _intTickCountX
        End Get
        Set(value As Integer)
            _intTickCountX = value
        End Set
    End Property

    <Browsable(False)>
    Public Property TickCountY As Integer
        Get
            Return _intTickCountY
        End Get
        Set(value As Integer)
            _intTickCountY = value
        End Set
    End Property

    Public Property DebugShowMouseAndGraphData As Boolean
        Get
            Return _debugShowMouseAndGraphData
        End Get
        Set(value As Boolean)
            _debugShowMouseAndGraphData = value
        End Set
    End Property

    <Browsable(False)>
    Public Property Alt_TDR_Mode As Boolean
        Get
            Return _blnAlt_TDR_Mode
        End Get
        Set(value As Boolean)
            _blnAlt_TDR_Mode = value
        End Set
    End Property

    ''' <summary>
    ''' Set_YLabel_Normal and Set_YLabel_TDR_Mode also write this title.
    ''' </summary>
    <Browsable(False)>
    Public Property YAxisLabelName As String
        Get
            Return _strYAxisLabelName
        End Get
        Set(value As String)
            _strYAxisLabelName = value
        End Set
    End Property

#End Region

#Region " CONSTRUCTOR "

    ''' <summary>
    ''' Turns on owner-drawn, double-buffered painting that repeats on every resize, sets both
    ''' titles, loads the cursors and applies the default scale. The cursors have to load before any
    ''' SetCursor call. The millimetre page unit that GetPageUnitScalingFactor depends on is set
    ''' only in Init_Or_Refresh_Graph_Variables.
    ''' </summary>
    Public Sub New()

        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.ResizeRedraw, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.DoubleBuffer, True)
        Me.UpdateStyles()

        ' The X title starts without a unit suffix; assigning Units adds one.
        _strXAxisLabelName = _locStringResource.GetString("_STR_XAXIS_LABEL")
        Set_YLabel_Normal()

        Init_LoadCustomCursors()
        Init_Or_Refresh_Graph_Variables()

        ' Focus lets the panel receive mouse wheel events, which go to the focused control.
        Me.Focus()

    End Sub

#End Region

#Region " MEMBER METHODS "

    ''' <summary>
    ''' Does nothing of its own in the designer. Otherwise it clears to the background colour,
    ''' refreshes the viewport extents, and draws back to front so later layers sit on top: axes,
    ''' points, connecting lines, the optional open-circuit line, the tracking point, the mouse
    ''' ticks, the ohms label, and last the debug overlay.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)

        If Not Me.DesignMode Then

            'SET THE CLIPPING REGIONS --BEFORE-- EACH OF THE DRAW ROUTINES

            e.Graphics.Clip = New Region(New Rectangle(Me.ClientRectangle.Left, Me.ClientRectangle.Top, Me.ClientRectangle.Width, Me.ClientRectangle.Height))

            ' These settings hold only until each draw routine sets its own inside a container;
            ' EndContainer brings them back for the next routine.
            e.Graphics.InterpolationMode = InterpolationMode.HighQualityBicubic
            e.Graphics.SmoothingMode = SmoothingMode.None
            e.Graphics.PixelOffsetMode = PixelOffsetMode.None
            e.Graphics.CompositingQuality = CompositingQuality.HighSpeed
            e.Graphics.TextRenderingHint = Drawing.Text.TextRenderingHint.AntiAlias

            e.Graphics.Clear(_clrBackground)

            ' Has to run before the draw calls because DrawLineOpenCircuit_Series1 reads the top
            ' extent it writes.
            UpdateViewPortExtents()

            DrawAxis_X(e.Graphics)
            DrawAxis_Y(e.Graphics)

            DrawDataPoints_Series1(e.Graphics)
            DrawLinesBetweenDataPoints_Series1(e.Graphics)

            If _blnAlt_TDR_Mode Then
                DrawLineOpenCircuit_Series1(e.Graphics)
            End If

            If _blnShowTrackingDataPoint Then
                DrawTrackingDataPoint(e.Graphics)
            End If

            DrawMousePositionTicks(e.Graphics)

            DrawOhmsPerDivision(e.Graphics)

            If DebugShowMouseAndGraphData Then
                DrawDebugDataOverlay(e.Graphics)
            End If

        End If
        ' Raises the Paint event after the chart is drawn, in the designer as well.
        MyBase.OnPaint(e)

    End Sub

    ''' <summary>
    ''' Neither title method repaints; the new text appears at the next paint.
    ''' </summary>
    Public Sub Set_YLabel_TDR_Mode()
        _strYAxisLabelName = _locStringResource.GetString("_STR_YAXIS_LABEL_TDR_MODE") + "  Ω"

    End Sub

    Public Sub Set_YLabel_Normal()
        _strYAxisLabelName = _locStringResource.GetString("_STR_YAXIS_LABEL") + "  Ω"
    End Sub


    ''' <summary>
    ''' Draws the grid, the X axis, its ticks, its values and its title. Lines use the Y-up page
    ''' matrix. Text uses an unflipped twin matrix so the glyphs are not mirrored. The twin keeps
    ''' the same origin by negating the bottom border and the Y pan: a Y-up point y lands at H - z(y
    ''' - panY + B), while a text point y' lands at H + z(y' + panY - B). So y' = 0 is the axis, and
    ''' positive y' runs downward below it.
    ''' </summary>
    Private Sub DrawAxis_X(ByRef gfx As Graphics)

        'Property Updates
        _brshAxisText.Color = _clrAxisText
        _penGridLine.Color = _clrGridLine
        _penAxisLine.Color = _clrAxisLine

        'Do a GFX.BeginContainer
        Dim grfcntGraph As GraphicsContainer = gfx.BeginContainer
        Dim mxFinalTransformation As Matrix = New Matrix

        'Set GFX PageUnit
        gfx.PageUnit = _Graphics_PageUnit

        'Set the TRANSFORMATION MATRIX
        mxFinalTransformation = New Matrix(_dblZoom, 0, 0, -_dblZoom, 0, Me.GetDrawSurfaceSize_mm.Height)
        ' Matrix.Translate prepends by default, so a point is shifted by -pan first, then by the
        ' borders, then scaled and flipped: its screen x is z(x - panX + L). With zoom 2, pan 5
        ' and the 22 mm left border, x = 10 lands 54 mm from the left edge.
        mxFinalTransformation.Translate(_sngBorder_Left_mm, _sngBorder_Bottom_mm, MatrixOrder.Prepend)
        mxFinalTransformation.Translate(-_pntPanAmount.X, -_pntPanAmount.Y)
        gfx.Transform = mxFinalTransformation

        gfx.InterpolationMode = InterpolationMode.HighQualityBicubic
        gfx.SmoothingMode = SmoothingMode.None
        gfx.PixelOffsetMode = PixelOffsetMode.None
        gfx.CompositingQuality = CompositingQuality.HighQuality
        gfx.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        'Initialize X
        Dim sngTickSpacing_X_Axis_PageUnits As Double = GetTickSpacing_X_Axis_PageUnits()

        Dim sngXAxisTick_X As Single = 0.0!
        Dim sngXAxisTick_Y As Single = 0.0!

        'Draw GridLines
        If _blnShowGridLines Then
            ' One grid line per tick, count + 1 in all, from the axis up through the full
            ' draw-surface height; the clip region cuts off whatever lies beyond the client.
            For intTickX As Integer = 0 To _intTickCountX
                sngXAxisTick_X = intTickX * sngTickSpacing_X_Axis_PageUnits
                gfx.DrawLine(_penGridLine, New PointF(sngXAxisTick_X, 0.0), New PointF(sngXAxisTick_X, Me.GetDrawSurfaceSize_mm.Height)) 'GRIDLINE
            Next
        End If

        'Draw X Axis
        Dim xaxisLeft As Single = 0.0!
        ' The axis runs to the client's right edge in page units. Because the border offset is
        ' added on top, it reaches past the visible edge, and the excess is clipped.
        Dim xaxisRight As Single = Me.ClientRectangle.Right * Me.GetPageUnitScalingFactor.X
        Dim xaxisTop As Single = 0.0!
        gfx.DrawLine(_penAxisLine, xaxisLeft, xaxisTop, xaxisRight, xaxisTop)

        'Draw X Plot Line Ticks and Labels
        For intTickX As Integer = 0 To _intTickCountX
            sngXAxisTick_X = intTickX * sngTickSpacing_X_Axis_PageUnits
            ' Ticks go to negative Y, which the flipped matrix places below the axis.
            gfx.DrawLine(_penAxisLine, New PointF(sngXAxisTick_X, 0.0), New PointF(sngXAxisTick_X, -_sngTickLength))
        Next

        'Draw X Tick Labels
        Dim blnXLabel_RotationFlag As Boolean = True

        Dim XLabel_Value_Graph As Single = 1.0!
        Dim sngXLabel_Start As Single = _dblXAxis_RangeMin_GraphUnits
        sngXAxisTick_X = 0.0!
        Dim Labelsize As SizeF

        ' One format chosen from the range maximum serves every tick value, so all values show the
        ' same number of decimals.
        Dim strXAxisNumberFormat As String = Me.GetXLabelNumberFormat

        For intTickX As Integer = 0 To _intTickCountX
            ' Tick i shows min + i × graph spacing, so with minimum 0 and spacing 2, tick 3 reads
            ' 6. The next line centres the value on its tick by shifting it left by half its
            ' measured width.
            XLabel_Value_Graph = sngXLabel_Start + (intTickX * _sngTickSpacingX_GraphUnits)
            Labelsize = gfx.MeasureString(Format(XLabel_Value_Graph, strXAxisNumberFormat), _fntAxisTickValueText)
            sngXAxisTick_X = (intTickX * sngTickSpacing_X_Axis_PageUnits) - (Labelsize.Width / 2.0F)
            ' The flag is always True, so the text matrix is rebuilt for every value.
            If blnXLabel_RotationFlag = True Then
                mxFinalTransformation = New Matrix(_dblZoom, 0, 0, _dblZoom, 0, Me.GetDrawSurfaceSize_mm.Height)
                mxFinalTransformation.Translate(_sngBorder_Left_mm, -_sngBorder_Bottom_mm, MatrixOrder.Prepend)
                mxFinalTransformation.Translate(-_pntPanAmount.X, _pntPanAmount.Y)
                ' A rotated value uses the unshifted tick x as its pivot and anchor, so it starts
                ' at its tick instead of being centred.
                If _sngXAxisLabel_RotationAngle > 0 Then
                    sngXAxisTick_X = intTickX * sngTickSpacing_X_Axis_PageUnits
                    mxFinalTransformation.RotateAt(_sngXAxisLabel_RotationAngle, New PointF(sngXAxisTick_X, -_sngTickLength), MatrixOrder.Prepend)
                End If
                gfx.Transform = mxFinalTransformation
            End If
            ' Drawn at y' equal to the tick length, which the twin matrix places that far below
            ' the axis line.
            gfx.DrawString(Format(XLabel_Value_Graph, strXAxisNumberFormat), _fntAxisTickValueText, _brshAxisText, New PointF(sngXAxisTick_X, 0.0F + _sngTickLength))
            ' Debug outline: the measured text box in red and a 0.5-unit green dot on the draw
            ' anchor.
            If _blnShowDebugTextRects Then
                gfx.DrawRectangle(_penRed, sngXAxisTick_X, 0.0F + _sngTickLength, Labelsize.Width, Labelsize.Height)
                Dim d As Single = 0.5!
                gfx.FillEllipse(New SolidBrush(Color.Green), New RectangleF(sngXAxisTick_X - (d / 2.0!), 0.0F - (d / 2.0!) + _sngTickLength, d, d))
            End If
        Next

        'Draw X Label
        Labelsize = gfx.MeasureString(_strXAxisLabelName, _fntAxisTickValueText)
        ' The title is centred on (right edge - left border) / 2 in page units. Its top is placed
        ' one box height above the bottom border, so its bottom meets the control's bottom edge at
        ' zoom 1 with no pan.
        sngXAxisTick_X = (xaxisRight - _sngBorder_Left_mm) / 2.0F - (Labelsize.Width / 2.0F)
        sngXAxisTick_Y = 0.0F + _sngBorder_Bottom_mm - Labelsize.Height

        If blnXLabel_RotationFlag = True Then
            mxFinalTransformation = New Matrix(_dblZoom, 0, 0, _dblZoom, 0, Me.GetDrawSurfaceSize_mm.Height)
            mxFinalTransformation.Translate(_sngBorder_Left_mm, -_sngBorder_Bottom_mm, MatrixOrder.Prepend)
            ' Both translations are prepended explicitly, which is the same order the defaults
            ' use, so this matrix matches the one used for the tick values.
            mxFinalTransformation.Translate(-_pntPanAmount.X, _pntPanAmount.Y, MatrixOrder.Prepend)
            gfx.Transform = mxFinalTransformation
            gfx.DrawString(_strXAxisLabelName, _fntAxisLabelText, _brshAxisText, New PointF(sngXAxisTick_X, sngXAxisTick_Y))
            If _blnShowDebugTextRects Then
                gfx.DrawRectangle(_penRed, sngXAxisTick_X, sngXAxisTick_Y, Labelsize.Width, Labelsize.Height)
                Dim d As Single = 0.5!
                gfx.FillEllipse(New SolidBrush(Color.Green), New RectangleF(sngXAxisTick_X - (d / 2.0!), sngXAxisTick_Y - (d / 2.0!), d, d))
            End If
        End If

        ' Restores the page unit, transform and quality settings from before BeginContainer, so
        ' the next routine starts from OnPaint's state.
        gfx.EndContainer(grfcntGraph)

    End Sub

    ''' <summary>
    ''' Draws the horizontal grid, the Y axis, its ticks, its values and its title, and widens the
    ''' left border when the values crowd the title. Ticks and grid use the Y-up matrix. The values
    ''' are drawn after flipping the same matrix back with Scale(1, -1), so the text is upright and
    ''' positions above the axis have negative Y.
    ''' </summary>
    Private Sub DrawAxis_Y(ByRef gfx As Graphics)

        'Property Updates
        _brshAxisText.Color = _clrAxisText
        _penGridLine.Color = _clrGridLine
        _penAxisLine.Color = _clrAxisLine

        'Do a GFX.BeginContainer
        Dim grfcntGraph As GraphicsContainer = gfx.BeginContainer
        Dim mxFinalTransformation As Matrix = New Matrix

        'Set GFX PageUnit
        gfx.PageUnit = _Graphics_PageUnit

        'Set the TRANSFORMATION MATRIX For Y Axis Ticks and Labels
        mxFinalTransformation = New Matrix(_dblZoom, 0, 0, -_dblZoom, 0, Me.GetDrawSurfaceSize_mm.Height)
        mxFinalTransformation.Translate(_sngBorder_Left_mm, _sngBorder_Bottom_mm, MatrixOrder.Prepend)
        mxFinalTransformation.Translate(-_pntPanAmount.X, -_pntPanAmount.Y)
        gfx.Transform = mxFinalTransformation

        gfx.InterpolationMode = InterpolationMode.HighQualityBicubic
        gfx.SmoothingMode = SmoothingMode.None
        gfx.PixelOffsetMode = PixelOffsetMode.None
        gfx.CompositingQuality = CompositingQuality.HighQuality
        gfx.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        'Initialize Y
        Dim sngTickSpacing_Y_Axis_PageUnits As Double = GetTickSpacing_Y_Axis_PageUnits()

        Dim sngYAxisTick_X As Single = 0.0!
        Dim sngYAxisTick_Y As Single = 0.0!

        'Draw Y Axis GridLines
        If _blnShowGridLines Then
            For intTickY As Integer = 0 To _intTickCountY
                ' Index 0 is skipped because that grid line would lie on top of the X axis.
                If intTickY > 0 Then
                    sngYAxisTick_Y = intTickY * sngTickSpacing_Y_Axis_PageUnits
                    ' Each grid line runs the full draw-surface width from the axis; the part past
                    ' the right edge is clipped.
                    gfx.DrawLine(_penGridLine, New PointF(0.0F, sngYAxisTick_Y), New PointF(Me.GetDrawSurfaceSize_mm.Width, sngYAxisTick_Y)) 'GRIDLINE
                End If
            Next
        End If

        'Draw Y Plot Line and Labels
        Dim yaxisLeft As Single = 0.0!
        Dim yaxisBottom As Single = 0.0!
        Dim yaxisTop As Single = Me.GetDrawSurfaceSize_mm.Height
        ' The axis line runs to the full draw-surface height, and this top value also places the Y
        ' title below.
        gfx.DrawLine(_penAxisLine, yaxisLeft, yaxisBottom, yaxisLeft, yaxisTop)

        'Draw Y Tick Lines and Tick Labels
        For intTickY As Integer = 0 To _intTickCountY
            sngYAxisTick_Y = intTickY * sngTickSpacing_Y_Axis_PageUnits
            ' Ticks point left into the border, one at each multiple of the page tick spacing.
            gfx.DrawLine(_penAxisLine, New PointF(0.0F, sngYAxisTick_Y), New PointF(-_sngTickLength, sngYAxisTick_Y))
        Next

        'Draw Y Tick Labels
        mxFinalTransformation.Scale(1, -1, MatrixOrder.Prepend)
        ' Prepending Scale(1, -1) negates Y before the flip, so the net transform is unflipped.
        ' Text draws upright, and the tick at page y sits at text y = -y.
        gfx.Transform = mxFinalTransformation

        Dim YLabel_Value_Graph As Single = 0.0!
        Dim sngYLabel_Start As Single = _dblYAxis_RangeMin_GraphUnits
        sngYAxisTick_Y = 0.0F
        sngYAxisTick_X = 0.0F
        Dim Labelsize As SizeF

        ' Unlike the X axis, the format comes from the range span, so a narrow range such as 0 to
        ' 0.5 gets three decimals.
        Dim strYAxisNumberFormat As String = Me.GetYLabelNumberFormat
        For intTickY As Integer = 0 To _intTickCountY
            YLabel_Value_Graph = sngYLabel_Start + (intTickY * _sngTickSpacingY_GraphUnits)
            Labelsize = gfx.MeasureString(Format(YLabel_Value_Graph, strYAxisNumberFormat), _fntAxisTickValueText)
            ' The value's box is centred on its tick. With 10 mm spacing and a 4 mm tall value,
            ' tick 2 gets y = -22, so the box spans -22 to -18 around -20.
            sngYAxisTick_Y = -(intTickY * sngTickSpacing_Y_Axis_PageUnits) - (Labelsize.Height / 2.0F)
            ' The right edge of the text ends at the outer end of the tick.
            sngYAxisTick_X = -_sngTickLength - (Labelsize.Width)
            gfx.DrawString(Format(YLabel_Value_Graph, strYAxisNumberFormat), _fntAxisTickValueText, _brshAxisText, New PointF(sngYAxisTick_X, sngYAxisTick_Y))
            If _blnShowDebugTextRects Then
                gfx.DrawRectangle(_penRed, sngYAxisTick_X, sngYAxisTick_Y, Labelsize.Width, Labelsize.Height)
                Dim d As Single = 0.5!
                gfx.FillEllipse(New SolidBrush(Color.Green), New RectangleF(sngYAxisTick_X - (d / 2.0!), sngYAxisTick_Y - (d / 2.0!), d, d))
            End If
        Next

        'Draw Y Label
        Dim yticklabelx As Single = sngYAxisTick_X   'Keep This As It Makes Sure The Y Axis Is Pushed Away From X Axis Labels
        sngYAxisTick_X = 0.0F
        sngYAxisTick_Y = 0.0F
        ' Measured in the label font; once rotated, this height is the title's thickness on
        ' screen.
        Labelsize = gfx.MeasureString(_strYAxisLabelName, _fntAxisLabelText)
        Dim rotation As Single = _sngYAxisLabel_RotationAngle
        If _blnRotateYAxisLabel Then
            sngYAxisTick_X = 0.0F - _sngBorder_Left_mm
            ' Rotating 270 degrees makes the text run upward from its anchor, so adding half the
            ' width centres the title on -(H - B)/2, half way up the area above the bottom border.
            sngYAxisTick_Y = 0.0F - (yaxisTop - _sngBorder_Bottom_mm) / 2.0F + (Labelsize.Width / 2.0F)
            rotation = 270.0!
        Else
            sngYAxisTick_X = 0.0F - _sngBorder_Left_mm
            ' Unrotated, the title is centred vertically on the same point by subtracting half its
            ' height.
            sngYAxisTick_Y = 0.0F - (yaxisTop - _sngBorder_Bottom_mm) / 2.0F - (Labelsize.Height / 2.0F)
            rotation = 0.0!
        End If
        ' Grows the left border by 1 mm and repaints whenever the last Y tick label's left edge
        ' comes within one rotated-title thickness of the control's left edge. Each paint repeats
        ' the test, so the border keeps growing until the labels clear the title. Only
        ' ResetLeftBorder or the BorderLeft property bring it back down. The points follow the
        ' wider border, as they do after a resize.
        If yticklabelx <= 0.0F - _sngBorder_Left_mm + Labelsize.Height Then
            _sngBorder_Left_mm += 1
            RecalibrateDataPointCoordinates()
            Me.Invalidate()
        End If
        ' Rebuilt unflipped like the X text matrix. The rotation pivot is the title's own anchor,
        ' so the text turns in place and does not swing away.
        mxFinalTransformation = New Matrix(_dblZoom, 0, 0, _dblZoom, 0, Me.GetDrawSurfaceSize_mm.Height)
        mxFinalTransformation.Translate(_sngBorder_Left_mm, -_sngBorder_Bottom_mm, MatrixOrder.Prepend)
        mxFinalTransformation.Translate(-_pntPanAmount.X, _pntPanAmount.Y)
        mxFinalTransformation.RotateAt(rotation, New PointF(sngYAxisTick_X, sngYAxisTick_Y))
        gfx.Transform = mxFinalTransformation
        gfx.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit
        gfx.DrawString(_strYAxisLabelName, _fntAxisLabelText, _brshAxisText, New PointF(sngYAxisTick_X, sngYAxisTick_Y))
        If _blnShowDebugTextRects Then
            gfx.DrawRectangle(_penRed, sngYAxisTick_X, sngYAxisTick_Y, Labelsize.Width, Labelsize.Height)
            Dim d As Single = 0.5!
            gfx.FillEllipse(New SolidBrush(Color.Green), New RectangleF(sngYAxisTick_X - (d / 2.0!), sngYAxisTick_Y - (d / 2.0!), d, d))
        End If

        gfx.EndContainer(grfcntGraph)

    End Sub

    ''' <summary>
    ''' Each point draws itself through the Y-up page matrix from the page coordinates stored when
    ''' it was added or last recalibrated. The points are drawn before the connecting lines, so the
    ''' lines pass over them.
    ''' </summary>
    Private Sub DrawDataPoints_Series1(ByRef gfx As Graphics)


        'Do a GFX.BeginContainer
        Dim grfcntGraph As GraphicsContainer = gfx.BeginContainer
        Dim mxFinalTransformation As Matrix = New Matrix

        'Set GFX PageUnit
        gfx.PageUnit = _Graphics_PageUnit

        'Set the TRANSFORMATION MATRIX For Data Points
        mxFinalTransformation = New Matrix(CSng(_dblZoom), 0, 0, CSng(-_dblZoom), 0, Me.GetDrawSurfaceSize_mm.Height)
        mxFinalTransformation.Translate(_sngBorder_Left_mm, _sngBorder_Bottom_mm, MatrixOrder.Prepend)
        mxFinalTransformation.Translate(-_pntPanAmount.X, -_pntPanAmount.Y)
        gfx.Transform = mxFinalTransformation

        ' Antialiasing applies only inside this container.
        gfx.SmoothingMode = SmoothingMode.AntiAlias

        'Draw Data Points
        For Each pt As CChartDataPoint In _dataPointsList_Series1
            pt.Draw(gfx)
        Next

        gfx.EndContainer(grfcntGraph)

    End Sub

    ''' <summary>
    ''' Joins each series-1 point to the next in list order with a straight segment in page units,
    ''' so n points give n - 1 segments. The loop does not read Hidden, so a hidden point still has
    ''' lines to its neighbours.
    ''' </summary>
    Private Sub DrawLinesBetweenDataPoints_Series1(ByRef gfx As Graphics)

        'Property Updates
        _penGraphLine.Color = _clrGraphLine

        'Do a GFX.BeginContainer
        Dim grfcntGraph As GraphicsContainer = gfx.BeginContainer
        Dim mxFinalTransformation As Matrix = New Matrix

        'Set GFX PageUnit
        gfx.PageUnit = _Graphics_PageUnit

        'Set the TRANSFORMATION MATRIX For Data Points
        mxFinalTransformation = New Matrix(_dblZoom, 0, 0, -_dblZoom, 0, Me.GetDrawSurfaceSize_mm.Height)
        mxFinalTransformation.Translate(_sngBorder_Left_mm, _sngBorder_Bottom_mm, MatrixOrder.Prepend)
        mxFinalTransformation.Translate(-_pntPanAmount.X, -_pntPanAmount.Y)
        gfx.Transform = mxFinalTransformation

        'Draw Lines Between Data Points
        Dim pntGraphCoord1 As New PointF
        Dim pntGraphCoord2 As New PointF
        ' Fewer than two points draw nothing.
        If _dataPointsList_Series1.Count >= 2 Then
            gfx.SmoothingMode = SmoothingMode.HighQuality
            Dim intFinalPointIndex As Integer = _dataPointsList_Series1.Count - 1
            Dim blnDrawnAll As Boolean = False
            For intPointIndex As Integer = 0 To intFinalPointIndex
                blnDrawnAll = False
                pntGraphCoord1 = _dataPointsList_Series1(intPointIndex).Coordinate_PageUnit
                ' The last index has no successor, so it adds no segment.
                If intPointIndex + 1 <= _dataPointsList_Series1.Count - 1 Then
                    pntGraphCoord2 = _dataPointsList_Series1(intPointIndex + 1).Coordinate_PageUnit
                    blnDrawnAll = True
                End If
                If blnDrawnAll Then
                    gfx.DrawLine(_penGraphLine, pntGraphCoord1, pntGraphCoord2)
                End If
            Next
        End If

        gfx.EndContainer(grfcntGraph)

    End Sub

    ''' <summary>
    ''' Draws a vertical line from the last point in the list straight up to the viewport top that
    ''' UpdateViewPortExtents computed. At zoom above 1 that top lies beyond the visible edge, and
    ''' the excess is clipped.
    ''' </summary>
    Private Sub DrawLineOpenCircuit_Series1(ByRef gfx As Graphics)

        'Property Updates
        _penGraphLine.Color = _clrGraphLine

        'Do a GFX.BeginContainer
        Dim grfcntGraph As GraphicsContainer = gfx.BeginContainer
        Dim mxFinalTransformation As Matrix = New Matrix

        'Set GFX PageUnit
        gfx.PageUnit = _Graphics_PageUnit

        'Set the TRANSFORMATION MATRIX For Data Points
        mxFinalTransformation = New Matrix(_dblZoom, 0, 0, -_dblZoom, 0, Me.GetDrawSurfaceSize_mm.Height)
        mxFinalTransformation.Translate(_sngBorder_Left_mm, _sngBorder_Bottom_mm, MatrixOrder.Prepend)
        mxFinalTransformation.Translate(-_pntPanAmount.X, -_pntPanAmount.Y)
        gfx.Transform = mxFinalTransformation

        'Draw Line Between Data Points
        If _dataPointsList_Series1.Count >= 2 Then
            gfx.SmoothingMode = SmoothingMode.HighQuality
            Dim pntGraphCoord1 As PointF = _dataPointsList_Series1(_dataPointsList_Series1.Count - 1).Coordinate_PageUnit
            Dim pntGraphCoord2 As PointF = New PointF(pntGraphCoord1.X, _sngViewPort_Scaled_Top)
            gfx.DrawLine(_penGraphLine, pntGraphCoord1, pntGraphCoord2)
        End If

        gfx.EndContainer(grfcntGraph)

    End Sub

    ''' <summary>
    ''' Draws the tracking marker at its page position. Its graph X is written with two decimals
    ''' below and to the right, and its graph Y with three decimals to the left. The text matrix is
    ''' the unflipped twin plus a shift of -2y for the marker's page y, which puts text drawn at y'
    ''' = y on the marker's own screen row.
    ''' </summary>
    Private Sub DrawTrackingDataPoint(ByRef gfx As Graphics)

        'Do a GFX.BeginContainer
        Dim grfcntGraph As GraphicsContainer = gfx.BeginContainer
        Dim mxFinalTransformation As Matrix = New Matrix

        'Set GFX PageUnit
        gfx.PageUnit = _Graphics_PageUnit

        'Set the TRANSFORMATION MATRIX For Data Points
        mxFinalTransformation = New Matrix(_dblZoom, 0, 0, -_dblZoom, 0, Me.GetDrawSurfaceSize_mm.Height)
        mxFinalTransformation.Translate(_sngBorder_Left_mm, _sngBorder_Bottom_mm, MatrixOrder.Prepend)
        mxFinalTransformation.Translate(-_pntPanAmount.X, -_pntPanAmount.Y)
        gfx.Transform = mxFinalTransformation

        gfx.InterpolationMode = InterpolationMode.HighQualityBicubic
        gfx.SmoothingMode = SmoothingMode.HighQuality
        gfx.PixelOffsetMode = PixelOffsetMode.None
        gfx.CompositingQuality = CompositingQuality.HighQuality
        gfx.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        If _dpTrackingDataPoint IsNot Nothing Then

            'Set the TRANSFORMATION MATRIX For Tracking Data Points
            _dpTrackingDataPoint.DrawAsTrackingDataPoint(gfx)
            mxFinalTransformation = New Matrix(_dblZoom, 0, 0, _dblZoom, 0, Me.GetDrawSurfaceSize_mm.Height)
            mxFinalTransformation.Translate(_sngBorder_Left_mm, -_sngBorder_Bottom_mm, MatrixOrder.Prepend)
            mxFinalTransformation.Translate(-_pntPanAmount.X, _pntPanAmount.Y)
            ' Why -2y: text y' lands at H + z(y' - 2y + panY - B), and at y' = y this is H - z(y -
            ' panY + B), the marker's row. Amounts added to y' then move the text down on screen.
            mxFinalTransformation.Translate(0.0F, -_dpTrackingDataPoint.Coordinate_PageUnit.Y * 2)
            gfx.Transform = mxFinalTransformation

            'Draw Text At Mouse Point "X Graph Coords"
            If _dpTrackingDataPoint.Coordinate_GraphUnit <> New PointF(_dblXAxis_RangeMin_GraphUnits, _dblYAxis_RangeMin_GraphUnits) Then

                Dim strX As String = Format(_dpTrackingDataPoint.Coordinate_GraphUnit.X, "0.00")
                Dim Labelsize As SizeF = gfx.MeasureString(strX, _fntTrackingDataPointText)
                Dim sngXAxisTick_X = _dpTrackingDataPoint.Coordinate_PageUnit.X
                ' The X text's top-left corner sits at the marker's x, half a diameter below its
                ' centre.
                Dim sngXAxisTick_Y = _dpTrackingDataPoint.Coordinate_PageUnit.Y + _dpTrackingDataPoint.DataPointRegionDiameter / 2.0!
                gfx.DrawString(strX, _fntTrackingDataPointText, _brshAxisText, New PointF(sngXAxisTick_X, sngXAxisTick_Y))

                Dim strY As String = Format(_dpTrackingDataPoint.Coordinate_GraphUnit.Y, "0.000")
                Labelsize = gfx.MeasureString(strY, _fntTrackingDataPointText)
                ' The Y text ends half a diameter left of the centre and is centred vertically on
                ' it.
                sngXAxisTick_X = _dpTrackingDataPoint.Coordinate_PageUnit.X - _dpTrackingDataPoint.DataPointRegionDiameter / 2.0! - (Labelsize.Width)
                sngXAxisTick_Y = _dpTrackingDataPoint.Coordinate_PageUnit.Y - (Labelsize.Height / 2.0F)
                gfx.DrawString(strY, _fntTrackingDataPointText, _brshAxisText, New PointF(sngXAxisTick_X, sngXAxisTick_Y))

            End If

        End If

        gfx.EndContainer(grfcntGraph)

    End Sub

    ''' <summary>
    ''' Draws red marks at the mouse's page X on the X axis and at its page Y on the Y axis. Each
    ''' mark is one tick long and points into the plot. A mark is skipped while the mouse is left of
    ''' or below the axes, where that coordinate is negative. The positions come from the last
    ''' OnMouseMove.
    ''' </summary>
    Private Sub DrawMousePositionTicks(ByRef gfx As Graphics)

        'Do a GFX.BeginContainer
        Dim grfcntGraph As GraphicsContainer = gfx.BeginContainer
        Dim mxFinalTransformation As Matrix = New Matrix

        'Set GFX PageUnit
        gfx.PageUnit = _Graphics_PageUnit

        'Set the TRANSFORMATION MATRIX
        mxFinalTransformation = New Matrix(_dblZoom, 0, 0, -_dblZoom, 0, Me.GetDrawSurfaceSize_mm.Height)
        mxFinalTransformation.Translate(_sngBorder_Left_mm, _sngBorder_Bottom_mm, MatrixOrder.Prepend)
        mxFinalTransformation.Translate(-_pntPanAmount.X, -_pntPanAmount.Y)
        gfx.Transform = mxFinalTransformation

        'Draw Mouse Position Ticks
        Dim pntMousePositionTickStart As PointF
        Dim pntMousePositionTickEnd As PointF
        pntMousePositionTickStart = New PointF(_pntMousePageCoords.X, 0.0!)
        pntMousePositionTickEnd = New PointF(_pntMousePageCoords.X, _sngTickLength)
        If _pntMousePageCoords.X >= 0 Then
            gfx.DrawLine(_penMousePositionTick, pntMousePositionTickStart, pntMousePositionTickEnd)
        End If
        pntMousePositionTickStart = New PointF(0.0!, _pntMousePageCoords.Y)
        pntMousePositionTickEnd = New PointF(0.0! + _sngTickLength, _pntMousePageCoords.Y)
        If _pntMousePageCoords.Y >= 0 Then
            gfx.DrawLine(_penMousePositionTick, pntMousePositionTickStart, pntMousePositionTickEnd)
        End If

        gfx.EndContainer(grfcntGraph)

    End Sub

    ''' <summary>
    ''' Writes the Y tick spacing as ohms per division at the top left of the plot column.
    ''' </summary>
    Private Sub DrawOhmsPerDivision(gfx As Graphics)
        ' The Single spacing is turned into text with default formatting, so 0.5 prints as 0.5 and
        ' 2 prints as 2.
        Dim strOhmsPerDivision As String = " Ohms per division : " & TickSpacingY_GraphUnits

        'Do a GFX.BeginContainer
        Dim grfcntGraph As GraphicsContainer = gfx.BeginContainer
        Dim mxFinalTransformation As Matrix = New Matrix

        'Set GFX PageUnit
        gfx.PageUnit = _Graphics_PageUnit

        'Set the TRANSFORMATION MATRIX
        mxFinalTransformation = New Matrix(_dblZoom, 0, 0, -_dblZoom, 0, Me.GetDrawSurfaceSize_mm.Height)
        mxFinalTransformation.Translate(_sngBorder_Left_mm, _sngBorder_Bottom_mm, MatrixOrder.Prepend)
        mxFinalTransformation.Translate(-_pntPanAmount.X, -_pntPanAmount.Y)
        gfx.Transform = mxFinalTransformation

        gfx.InterpolationMode = InterpolationMode.HighQualityBicubic
        gfx.SmoothingMode = SmoothingMode.None
        gfx.PixelOffsetMode = PixelOffsetMode.None
        gfx.CompositingQuality = CompositingQuality.HighQuality
        gfx.TextRenderingHint = Drawing.Text.TextRenderingHint.ClearTypeGridFit

        'Draw Ohms Per Division Label
        Const XLabel_Rotation_Flag As Boolean = True
        ' The X title is measured here, not the drawn text; its height sets the vertical position
        ' and its size also sets the debug box.
        Dim Labelsize As SizeF = gfx.MeasureString(_strXAxisLabelName, _fntAxisTickValueText)
        Dim sngXAxisTick_X = 0
        Dim sngXAxisTick_Y As Single = 0.0F + _sngBorder_Bottom_mm - Labelsize.Height
        If XLabel_Rotation_Flag Then
            ' The extra -(H + B - h) in the prepended translate cancels the text y' = B - h, so y'
            ' lands at H + z(panY - H). That is the control's top edge at zoom 1 with no pan, and
            ' x = 0 plus the left border puts the text at the plot's left edge.
            mxFinalTransformation = New Matrix(_dblZoom, 0, 0, _dblZoom, 0, Me.GetDrawSurfaceSize_mm.Height)
            'Negate the translate added to position axes
            mxFinalTransformation.Translate(_sngBorder_Left_mm, -(Me.GetDrawSurfaceSize_mm.Height + _sngBorder_Bottom_mm - Labelsize.Height), MatrixOrder.Prepend)
            mxFinalTransformation.Translate(-_pntPanAmount.X, _pntPanAmount.Y, MatrixOrder.Prepend)
            gfx.Transform = mxFinalTransformation
            gfx.DrawString(strOhmsPerDivision, _fntAxisLabelText, _brshAxisText, New PointF(sngXAxisTick_X, sngXAxisTick_Y))
            If _blnShowDebugTextRects Then
                gfx.DrawRectangle(_penRed, sngXAxisTick_X, sngXAxisTick_Y, Labelsize.Width, Labelsize.Height)
                Dim d As Single = 0.5!
                gfx.FillEllipse(New SolidBrush(Color.Green), New RectangleF(sngXAxisTick_X - (d / 2.0!), sngXAxisTick_Y - (d / 2.0!), d, d))
            End If
        End If

        gfx.EndContainer(grfcntGraph)
    End Sub

    ''' <summary>
    ''' Writes two columns of diagnostic text in pixels. The left column shows the mouse position in
    ''' each coordinate space and the zoom. The right column shows the pan, the client rectangle,
    ''' the viewport extents, and a red warning when an axis is out of view. It switches the page
    ''' unit to pixels outside any container, so the change lasts beyond the method; it runs last in
    ''' OnPaint.
    ''' </summary>
    Private Sub DrawDebugDataOverlay(ByRef gfx As Graphics)

        'Set GFX PageUnit
        gfx.PageUnit = GraphicsUnit.Pixel

        Dim strPageUnitTokenLabel As String = "(mm)"
        ' The unit name comes from the enum's ToString, and any unit other than Millimeter is
        ' shown as UNKNOWN.
        If _Graphics_PageUnit.ToString = "Millimeter" Then
            strPageUnitTokenLabel = "(mm)"
        Else
            strPageUnitTokenLabel = "(UNKNOWN)"
        End If

        Dim strNumberFormatString As String = "##0.00"

        'Compose The Non-Transformed World Coords Text String
        Dim strMouseWorldCoordsOverlay As String = "World Coords (Pixel) " + "[ " + CStr(_pntMouseWorldCoords_NonInverted.X) + " , " + CStr(_pntMouseWorldCoords_NonInverted.Y) + " ]"

        'Compose The Transformed World Coords Text String
        Dim strTransformedMouseWorldCoordsOverlay As String = "World Coords (Y-Inverted) (Pixel) " + "[ " + Format(_pntMouseWorldCoords.X, "0000") + " , " + Format(_pntMouseWorldCoords.Y, "0000") + " ]"

        'Compose The Page Units Coords Text String
        Dim strTransformedMousePageCoordsOverlay As String = "Page Coords " + strPageUnitTokenLabel + " " + "[ " + Format(_pntMousePageCoords.X, strNumberFormatString) + " , " + Format(_pntMousePageCoords.Y, strNumberFormatString) + " ]"

        'Compose The Graph Units Coords Text String
        Dim strTransformedMousePageCoordsGraphUnitsOverlay As String = "Graph Coords " + "[ " + Format(_pntMousePageCoords_GraphUnits.X, strNumberFormatString) + " , " + Format(_pntMousePageCoords_GraphUnits.Y, strNumberFormatString) + " ]"

        'Compose Zoom Text String
        Dim strZoomCoordsOverlay As String = "Zoom : " + Format(_dblZoom * 100, "0.000") + "%"

        'Compose PanOffsetPageUnits Text String
        Dim strPanOffsetPageUnitsOverlay As String = "Pan (page) : " + _
        _pntPanAmount.ToString

        'Compose ClientRectWorld Text String
        Dim strClientRectWorldOverlay As String = _
        "Client Rect. (world) " + Me.ClientRectangle.ToString

        'Compose ClientRectPageUnits Text String
        Dim strClientRectPageUnitsOverlay As String = _
        "Client Rect. (page) " + _
        "{X=" + CStr(Me.ClientRectangle.Left * Me.GetPageUnitScalingFactor.X) + _
        ",Y=" + CStr(Me.ClientRectangle.Top * Me.GetPageUnitScalingFactor.Y) + _
        ",Width=" + CStr(Me.ClientRectangle.Width * Me.GetPageUnitScalingFactor.X) + _
        ",Height=" + CStr(Me.ClientRectangle.Height * Me.GetPageUnitScalingFactor.Y) + "}"

        ' The width of the Y-inverted world line sets where the second column starts.
        Dim sngDebugTextWidth As Single = gfx.MeasureString(strTransformedMouseWorldCoordsOverlay, _fntDebugText).Width

        'ViewportNotScaled (page)
        Dim sngViewPort_Left As Single = (Me.ClientRectangle.Left * Me.GetPageUnitScalingFactor.X) - _sngBorder_Left_mm
        ' The non-scaled extents are the client rectangle in page units shifted by the borders,
        ' with pan and zoom ignored. At 96 DPI a 600 × 400 pixel client gives L = -22, B = -15, T
        ' = 90.83, R = 136.75.
        Dim sngViewPort_Bottom As Single = (Me.ClientRectangle.Top * Me.GetPageUnitScalingFactor.Y) - _sngBorder_Bottom_mm
        Dim sngViewPort_Top As Single = (Me.ClientRectangle.Bottom * Me.GetPageUnitScalingFactor.Y) - _sngBorder_Bottom_mm
        Dim sngViewPort_Right As Single = (Me.ClientRectangle.Right * Me.GetPageUnitScalingFactor.X) - _sngBorder_Left_mm
        Dim strViewPortNotScaled_Page As String = "ViewPort Extents (Non-Scaled) (page)" + " : " + _
                        "{L=" + Format(sngViewPort_Left, strNumberFormatString) + _
                        ",B=" + Format(sngViewPort_Bottom, strNumberFormatString) + _
                        ",T=" + Format(sngViewPort_Top, strNumberFormatString) + _
                        ",R=" + Format(sngViewPort_Right, strNumberFormatString) + "}"

        'ViewportScaled (page)
        UpdateViewPortExtents()
        ' UpdateViewPortExtents has just run again, so these values include the current pan.
        Dim strViewPortScaled_Page As String = "ViewPort Extents (Scaled) (page)" + " : " + _
                        "{L=" + Format(_sngViewPort_Scaled_Left, strNumberFormatString) + _
                        ",B=" + Format(_sngViewPort_Scaled_Bottom, strNumberFormatString) + _
                        ",T=" + Format(_sngViewPort_Scaled_Top, strNumberFormatString) + _
                        ",R=" + Format(_sngViewPort_Scaled_Right, strNumberFormatString) + "}"

        'Check If The Axes Are Inside View Port Extents
        Dim strWarningMessage As String = ""

        ' A bottom extent at or above 0 means the page origin, where the X axis lies, is at or
        ' below the lower client edge. The Left test below does the same for the Y axis.
        If _sngViewPort_Scaled_Bottom >= 0.0! Then

            strWarningMessage += "X AXIS IS OUTSIDE OF VIEWPORT"

        End If

        If _sngViewPort_Scaled_Left >= 0.0 Then

            ' When both axes are out of view, the two messages merge into one combined message.
            If strWarningMessage.Length > 0 Then
                strWarningMessage = "X & Y AXES ARE OUTSIDE OF VIEWPORT"
            Else
                strWarningMessage += "Y AXIS IS OUTSIDE OF VIEWPORT"
            End If

        End If

        ' The line height is measured once on a sample string, and each line moves down 1.25 times
        ' that height.
        Dim sngDebugTextHeight As Single = gfx.MeasureString("abcdEF123", _fntDebugText).Height

        'Draw Text
        gfx.InterpolationMode = InterpolationMode.HighQualityBicubic

        ' Dividing by millimetres per pixel turns the left border into pixels. At 96 DPI, 22 mm is
        ' about 83 pixels, so the text lines up with the Y axis at zoom 1 with no pan.
        Dim sngDrawString_X As Single = _sngBorder_Left_mm / Me.GetPageUnitScalingFactor.X
        Dim sngDrawString_Y As Single = 0.0!
        _brshDebugText.Color = _clrDebugText

        'Non-Transformed World Coords
        gfx.DrawString(strMouseWorldCoordsOverlay, _fntDebugText, _brshDebugText, sngDrawString_X, sngDrawString_Y)
        sngDrawString_Y = sngDrawString_Y + (sngDebugTextHeight * 1.25)

        'Transformed World Coords
        gfx.DrawString(strTransformedMouseWorldCoordsOverlay, _fntDebugText, _brshDebugText, sngDrawString_X, sngDrawString_Y)
        sngDrawString_Y = sngDrawString_Y + (sngDebugTextHeight * 1.25)

        'Transformed Page Coords
        gfx.DrawString(strTransformedMousePageCoordsOverlay, _fntDebugText, _brshDebugText, sngDrawString_X, sngDrawString_Y)
        sngDrawString_Y = sngDrawString_Y + (sngDebugTextHeight * 1.25)

        'Transformed Page Coords 2 - GraphUnits
        gfx.DrawString(strTransformedMousePageCoordsGraphUnitsOverlay, _fntDebugText, _brshDebugText, sngDrawString_X, sngDrawString_Y)
        sngDrawString_Y = sngDrawString_Y + (sngDebugTextHeight * 1.25)

        'Zoom
        gfx.DrawString(strZoomCoordsOverlay, _fntDebugText, _brshDebugText, sngDrawString_X, sngDrawString_Y)

        'To the right of zoom
        sngDrawString_X = sngDrawString_X + sngDebugTextWidth
        ' The second column goes back to the top and starts to the right of the left column.
        sngDrawString_Y = 0.0!

        'PanOffsetPageUnits
        gfx.DrawString(strPanOffsetPageUnitsOverlay, _fntDebugText, _brshDebugText, sngDrawString_X, sngDrawString_Y)
        sngDrawString_Y = sngDrawString_Y + (sngDebugTextHeight * 1.25)

        'ClientRectWorld
        gfx.DrawString(strClientRectWorldOverlay, _fntDebugText, _brshDebugText, sngDrawString_X, sngDrawString_Y)
        sngDrawString_Y = sngDrawString_Y + (sngDebugTextHeight * 1.25)

        'ClientRectPageUnits
        gfx.DrawString(strClientRectPageUnitsOverlay, _fntDebugText, _brshDebugText, sngDrawString_X, sngDrawString_Y)
        sngDrawString_Y = sngDrawString_Y + (sngDebugTextHeight * 1.25)

        'ViewportNotScaled (page)
        gfx.DrawString(strViewPortNotScaled_Page, _fntDebugText, _brshDebugText, sngDrawString_X, sngDrawString_Y)
        sngDrawString_Y = sngDrawString_Y + (sngDebugTextHeight * 1.25)

        'ViewportScaled (page)
        gfx.DrawString(strViewPortScaled_Page, _fntDebugText, _brshDebugText, sngDrawString_X, sngDrawString_Y)
        sngDrawString_Y = sngDrawString_Y + (sngDebugTextHeight * 1.25)

        gfx.DrawString(strWarningMessage, _fntDebugText, New SolidBrush(Color.Red), sngDrawString_X, sngDrawString_Y)

    End Sub

    ''' <summary>
    ''' Builds the six cursors from icon streams embedded in the executing assembly and then selects
    ''' the crosshair. GetManifestResourceStream returns Nothing for a name that is not embedded, so
    ''' these names must match the embedded resources exactly.
    ''' </summary>
    Private Sub Init_LoadCustomCursors()

        Dim up_Stream As IO.Stream

        'CURSOR CROSSHAIR WHITE
        up_Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("TRCPlus.crosshair_white.ico")
        Me.Cursor_Crosshair_white = New Cursor(up_Stream)
        up_Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("TRCPlus.crosshair_black.ico")
        Me.Cursor_Crosshair_black = New Cursor(up_Stream)

        'CURSOR OPEN HAND
        up_Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("TRCPlus.hand_open_white.ico")
        Me.Cursor_OpenHand_white = New Cursor(up_Stream)
        up_Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("TRCPlus.hand_open_black.ico")
        Me.Cursor_OpenHand_black = New Cursor(up_Stream)

        'CURSOR CLOSED HAND
        up_Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("TRCPlus.hand_closed_white.ico")
        Me.Cursor_ClosedHand_white = New Cursor(up_Stream)
        up_Stream = System.Reflection.Assembly.GetExecutingAssembly().GetManifestResourceStream("TRCPlus.hand_closed_black.ico")
        Me.Cursor_ClosedHand_black = New Cursor(up_Stream)

        ' Needs all the cursor fields assigned above.
        Me.SetCursor_Crosshair()

    End Sub

    ''' <summary>
    ''' Restores the default scale (X 0 to 10, Y 0 to 5, one graph unit per tick) and the millimetre
    ''' page unit. Tick counts and existing points stay as they are, so after a refresh call
    ''' RecalibrateDataPointCoordinates to move the points onto the new scale.
    ''' </summary>
    Public Sub Init_Or_Refresh_Graph_Variables()


        'Init
        Me._sngTickSpacingX_GraphUnits = 1
        Me._sngTickSpacingY_GraphUnits = 1

        Me._dblXAxis_RangeMin_GraphUnits = 0.0!
        Me._dblXAxis_RangeMax_GraphUnits = 10.0!

        Me._dblYAxis_RangeMin_GraphUnits = 0.0!
        Me._dblYAxis_RangeMax_GraphUnits = 5.0!

        ' Every page-unit conversion and draw routine reads this. Before it is set,
        ' GetPageUnitScalingFactor falls back to its 1:1 default.
        _Graphics_PageUnit = GraphicsUnit.Millimeter

    End Sub

#Region " CURSOR METHODS "

    ''' <summary>
    ''' White crosshair on dark backgrounds (brightness 0.5 or less) and black on light ones; the
    ''' two branches cover every brightness value.
    ''' </summary>
    Private Sub SetCursor_Crosshair()

        If _clrBackground.GetBrightness <= 0.5 Then
            Me.Cursor = Cursor_Crosshair_white
        ElseIf _clrBackground.GetBrightness > 0.5 Then
            Me.Cursor = Cursor_Crosshair_black
        End If

    End Sub

    ''' <summary>
    ''' Same brightness rule as SetCursor_Crosshair.
    ''' </summary>
    Private Sub SetCursor_OpenHand()

        If _clrBackground.GetBrightness <= 0.5 Then
            Me.Cursor = Cursor_OpenHand_white
        ElseIf _clrBackground.GetBrightness > 0.5 Then
            Me.Cursor = Cursor_OpenHand_black
        End If

    End Sub

    ''' <summary>
    ''' Same brightness rule as SetCursor_Crosshair.
    ''' </summary>
    Private Sub SetCursor_ClosedHand()

        If _clrBackground.GetBrightness <= 0.5 Then
            Me.Cursor = Cursor_ClosedHand_white
        ElseIf _clrBackground.GetBrightness > 0.5 Then
            Me.Cursor = Cursor_ClosedHand_black
        End If

    End Sub

#End Region

#Region " MOUSE EVENT HANDLERS "

    ''' <summary>
    ''' Takes focus so wheel events reach this panel.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)

        Me.Focus()
        SetCursor_Crosshair()
        MyBase.OnMouseEnter(e)

    End Sub

    ''' <summary>
    ''' Converts the pointer into four coordinate spaces and pans while the left button drags in
    ''' Move mode. It then stores the positions for painting, updates highlighting and the tracking
    ''' point, and invalidates, so every move repaints.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)

        'Update Mouse Position Information

        'Determine Mouse Page Coords (With Y Inverted To Match Cartesian Coords)
        Dim _pntMousePageCoordsInvertedY As PointF = Me.MousePoint_ScaledInvertedYAxis(e)

        'Determine Mouse World Coords ([X,Y] Coords Local To Control, Y Inverted)
        Dim _pntMouseWorldCoordsInvertedY As PointF = Me.MousePoint_NonScaledInvertedYAxis(e)

        'Determine Mouse Page Coords (With No Inversion Of Y Axis)
        Dim _pntMousePageCoordsNormal As PointF = _
            Me.MouseBacktrack_PageCoords(e)

        'Determine Mouse Coords In Graph Units
        Dim _pntMousePageCoordsGraphUnits As PointF = _
            Me.MouseBacktrack_PageCoordsGraphUnits(e)

        If e.Button = Windows.Forms.MouseButtons.Left Then

            If _eToolMode = eToolMode.Move Then

                ' The closed hand appears on the first drag move; OnMouseDown only sets the open
                ' hand.
                Me.SetCursor_ClosedHand()

                ' The delta is the previous anchor minus the current point in zoom-free
                ' millimetres, so dragging 10 mm right gives -10. Relative_NonZoomed divides by
                ' the zoom, so at zoom 2 the pan drops by 5. The zoomed matrix turns that back
                ' into 10 mm on screen, and the content follows the pointer.
                Me.PanCanvas(New PointF(GetMouseDeltaX(_pntMousePageCoordsInvertedY.X), _
                                        GetMouseDeltaY(_pntMousePageCoordsInvertedY.Y)), _
                                        ePanMode.Relative_NonZoomed)

                ' Moving the anchor to the current point keeps each pan step incremental.
                _pntMouseStart.X = _pntMousePageCoordsInvertedY.X
                _pntMouseStart.Y = _pntMousePageCoordsInvertedY.Y

            End If

        End If


        Me._pntMouseWorldCoords_NonInverted = _
            New PointF(e.X, e.Y)

        Me._pntMouseWorldCoords = _
            _pntMouseWorldCoordsInvertedY

        ' This page position feeds the highlight test below, the tracking search, the mouse ticks
        ' and the next wheel zoom.
        Me._pntMousePageCoords = _
            _pntMousePageCoordsNormal

        Me._pntMousePageCoords_GraphUnits = _
            _pntMousePageCoordsGraphUnits

        ' Walks every point in order: the first point whose region contains the mouse is
        ' highlighted and all others are cleared. The region and the mouse are both in page units,
        ' so the test holds at any zoom or pan.
        Dim blnHighlightFound As Boolean = False
        For Each dp As CChartDataPoint In _dataPointsList_Series1

            If Not blnHighlightFound AndAlso dp.DataPointRegion.IsVisible(_pntMousePageCoords) Then
                dp.IsHighlighted = True
                blnHighlightFound = True
            Else
                dp.IsHighlighted = False
            End If

        Next

        ' Both branches recompute the tracking point from the same page position, so the region
        ' test does not change the result. Nothing is updated while Series2 is selected.
        If _blnShowTrackingDataPoint Then
            If _eSeriesSelected = eSeries.Series1 Then
                If _dpTrackingDataPoint.DataPointRegion.IsVisible(_pntMousePageCoords) Then
                    GetTrackingDataPoint_Series1(_pntMousePageCoords)
                Else
                    GetTrackingDataPoint_Series1(_pntMousePageCoords)
                End If
            End If
        End If

        MyBase.OnMouseMove(e)

        ' Repainting on every move is what keeps the mouse ticks, the highlight and the tracking
        ' values under the pointer.
        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Anchor minus end, so motion toward larger coordinates gives a negative delta.
    ''' </summary>
    Private Function GetMouseDeltaX(ByVal a_EndX As Single) As Single

        Return _pntMouseStart.X - a_EndX

    End Function

    ''' <summary>
    ''' Same rule as GetMouseDeltaX, along the Y-up axis.
    ''' </summary>
    Private Function GetMouseDeltaY(ByVal a_EndY As Single) As Single

        Return _pntMouseStart.Y - a_EndY

    End Function

    ''' <summary>
    ''' Any positive delta zooms in one step and any negative delta zooms out one step, however many
    ''' notches the delta holds. A zero delta does nothing.
    ''' </summary>
    Protected Overrides Sub OnMouseWheel(e As System.Windows.Forms.MouseEventArgs)

        If e.Delta > 0 Then

            Me.ZoomIn_Mouse()

        ElseIf e.Delta < 0 Then

            Me.ZoomOut_Mouse()

        End If

        MyBase.OnMouseWheel(e)

    End Sub

    ''' <summary>
    ''' In Move mode, releasing any button shows the open hand.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(e As System.Windows.Forms.MouseEventArgs)

        If _eToolMode = eToolMode.Move Then

            SetCursor_OpenHand()

        End If

        MyBase.OnMouseUp(e)

    End Sub

    ''' <summary>
    ''' Records the drag anchor for every button, in the same zoom-free space OnMouseMove uses. Left
    ''' in Move mode shows the open hand. Middle resets zoom and pan; neither reset invalidates, so
    ''' the change shows at the next repaint, which the next mouse move triggers.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)

        'Determine Mouse Page Coords (With Y Inverted To Match Cartesian Coords)
        _pntMouseStart = Me.MousePoint_ScaledInvertedYAxis(e)

        If e.Button = Windows.Forms.MouseButtons.Left Then

            If _eToolMode = eToolMode.Move Then

                SetCursor_OpenHand()

            End If

        ElseIf e.Button = Windows.Forms.MouseButtons.Middle Then
            Me.ResetZoom()
            Me.ResetPan()
        End If

        Me.Focus()

        MyBase.OnMouseDown(e)

    End Sub

    ''' <summary>
    ''' Inverts the draw matrix to turn a pixel position into page coordinates. Pixels are scaled to
    ''' millimetres, then zoom, flip, borders and pan are undone. At 96 DPI, zoom 1, no pan and a
    ''' 400-pixel-high client, pixel (200, 100) becomes (52.92 - 22, 105.83 - 26.46 - 15) = (30.92,
    ''' 64.37).
    ''' </summary>
    Private Function MouseBacktrack_PageCoords(ByVal e As System.Windows.Forms.MouseEventArgs) As PointF

        Dim pointPGU As PointF = Me.GetPageUnitScalingFactor()

        'TRANSFORMATION MATRIX
        Dim mat As Matrix = New Matrix()
        ' The flip offset is the client height in page units, the same value GetDrawSurfaceSize_mm
        ' gives the draw routines, so the inverse matches what was painted.
        mat = New Matrix(_dblZoom, 0, 0, -_dblZoom, 0, Me.ClientRectangle.Height * pointPGU.Y)
        mat.Translate(_sngBorder_Left_mm, _sngBorder_Bottom_mm, MatrixOrder.Prepend)
        mat.Translate(-_pntPanAmount.X, -_pntPanAmount.Y)

        'CURRENT MOUSE PAGE COORDINATES
        mat.Invert()
        Dim mousePageX As Single = e.X * pointPGU.X
        Dim mousePageY As Single = e.Y * pointPGU.Y
        Dim pnts() As PointF = New PointF() {New PointF(mousePageX, mousePageY)}

        mat.TransformPoints(pnts)

        Return pnts(0)

    End Function

    ''' <summary>
    ''' Same back-transform as MouseBacktrack_PageCoords, followed by conversion to graph units.
    ''' With 12.795 mm per tick, 1 graph unit per tick and an X minimum of 0, page x 30.92 becomes
    ''' about 2.42.
    ''' </summary>
    Private Function MouseBacktrack_PageCoordsGraphUnits(ByVal e As System.Windows.Forms.MouseEventArgs) As PointF

        Dim pointPGU As PointF = Me.GetPageUnitScalingFactor()

        'TRANSFORMATION MATRIX
        Dim mat As Matrix = New Matrix()
        mat = New Matrix(_dblZoom, 0, 0, -_dblZoom, 0, Me.ClientRectangle.Height * pointPGU.Y)
        mat.Translate(_sngBorder_Left_mm, _sngBorder_Bottom_mm, MatrixOrder.Prepend)
        mat.Translate(-_pntPanAmount.X, -_pntPanAmount.Y)

        'CURRENT MOUSE PAGE COORDINATES
        mat.Invert()
        Dim mousePageX As Single = e.X * pointPGU.X
        Dim mousePageY As Single = e.Y * pointPGU.Y
        Dim pnts() As PointF = New PointF() {New PointF(mousePageX, mousePageY)}

        mat.TransformPoints(pnts)
        Dim mouse_NonScaled_NonInverted_PageCoords As PointF = pnts(0)

        Dim point_GraphUnits As New PointF
        point_GraphUnits.X = Me.ConvertPageUnitToGraphUnit_X(mouse_NonScaled_NonInverted_PageCoords.X)
        point_GraphUnits.Y = Me.ConvertPageUnitToGraphUnit_Y(mouse_NonScaled_NonInverted_PageCoords.Y)

        Return point_GraphUnits

    End Function

    ''' <summary>
    ''' Millimetres from the axis origin with Y up, ignoring zoom and pan. These are the units of
    ''' the drag anchor and of the deltas PanCanvas receives as NonZoomed.
    ''' </summary>
    Private Function MousePoint_ScaledInvertedYAxis(ByVal e As System.Windows.Forms.MouseEventArgs) As PointF

        Dim pointPGU As PointF = Me.GetPageUnitScalingFactor()

        'TRANSFORMATION MATRIX
        Dim mat As Matrix = New Matrix(1, 0, 0, -1, 0, Me.ClientRectangle.Height * pointPGU.Y)
        mat.Translate(_sngBorder_Left_mm, _sngBorder_Bottom_mm, MatrixOrder.Prepend)

        'CURRENT MOUSE WORLD COORDINATES
        mat.Invert()
        Dim mousePageX As Single = e.X * pointPGU.X
        Dim mousePageY As Single = e.Y * pointPGU.Y
        Dim pnts() As PointF = New PointF() {New PointF(mousePageX, mousePageY)}
        mat.TransformPoints(pnts)

        Return pnts(0)

    End Function

    ''' <summary>
    ''' Pixel position with Y measured up from the bottom edge: in a 400-pixel-high client, e.Y =
    ''' 100 becomes 300.
    ''' </summary>
    Private Function MousePoint_NonScaledInvertedYAxis(ByVal e As System.Windows.Forms.MouseEventArgs) As PointF

        'TRANSFORMATION MATRIX
        Dim mat As Matrix = New Matrix(1, 0, 0, -1, 0, Me.ClientRectangle.Height)

        'CURRENT MOUSE WORLD COORDINATES
        mat.Invert()
        Dim mouseLocalCoord As PointF = New PointF(e.X, e.Y)
        Dim pnts() As PointF = New PointF() {mouseLocalCoord}
        mat.TransformPoints(pnts)

        Return pnts(0)

    End Function

    ''' <summary>
    ''' Restores the panel's default cursor when the pointer leaves.
    ''' </summary>
    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)

        Me.Cursor = Me.DefaultCursor

        MyBase.OnMouseLeave(e)

    End Sub

#End Region

#Region " PAN AND ZOOM METHODS "

#Region " PAN METHODS "

    ''' <summary>
    ''' Neither ResetPan nor ResetZoom repaints; callers invalidate themselves or wait for the next
    ''' mouse move.
    ''' </summary>
    Public Sub ResetPan()

        _pntPanAmount.X = 0.0F
        _pntPanAmount.Y = 0.0F

    End Sub

    ''' <summary>
    ''' Example: Absolute_NonZoomed with (20, 0) at zoom 2 sets the pan X to 10, while
    ''' Relative_Zoomed adds the point unchanged. Every call repaints.
    ''' </summary>
    Public Sub PanCanvas(ByVal a_Point As PointF, ByVal a_Mode As ePanMode)

        If a_Mode = ePanMode.Absolute_NonZoomed Then
            Me._pntPanAmount.X = a_Point.X / _dblZoom

            Me._pntPanAmount.Y = a_Point.Y / _dblZoom
        ElseIf a_Mode = ePanMode.Relative_NonZoomed Then
            Me._pntPanAmount.X += a_Point.X / _dblZoom

            Me._pntPanAmount.Y += a_Point.Y / _dblZoom
        ElseIf a_Mode = ePanMode.Absolute_Zoomed Then
            Me._pntPanAmount.X = a_Point.X

            Me._pntPanAmount.Y = a_Point.Y
        ElseIf a_Mode = ePanMode.Relative_Zoomed Then
            Me._pntPanAmount.X += a_Point.X

            Me._pntPanAmount.Y += a_Point.Y
        End If
        Me.Invalidate()

    End Sub


#End Region

#Region " ZOOM METHODS "

    ''' <summary>
    ''' Asks for 1.2 times the current zoom; SetZoom_FromCursor applies the limits.
    ''' </summary>
    Public Sub ZoomIn_Mouse()

        'Determine The Next Zoom Level
        Dim sngNextZoomLevel As Single = Me.CurrentZoomValue + (Me.CurrentZoomValue * _dblZOOM_INCREMENT)
        SetZoom_FromCursor(sngNextZoomLevel)

    End Sub

    ''' <summary>
    ''' Asks for 0.8 times the current zoom. From 1.0 this gives 0.8, which SetZoom_FromCursor snaps
    ''' back to 1.0 while also clearing the pan.
    ''' </summary>
    Public Sub ZoomOut_Mouse()

        'Determine The Next Zoom Level
        Dim sngNextZoomLevel As Single = Me.CurrentZoomValue - (Me.CurrentZoomValue * _dblZOOM_INCREMENT)
        SetZoom_FromCursor(sngNextZoomLevel)

    End Sub

    ''' <summary>
    ''' Sets the zoom to 1 and leaves the pan alone.
    ''' </summary>
    Public Sub ResetZoom()

        _dblZoom = 1.0

    End Sub

    ''' <summary>
    ''' Applies the requested zoom within the limits. If the zoom is still above 1, it pans so the
    ''' spot under the pointer moves to the view centre and then warps the pointer to the control's
    ''' centre. The pointer's page position is the one stored by the last OnMouseMove, which does
    ''' not depend on zoom.
    ''' </summary>
    Private Sub SetZoom_FromCursor(ByVal a_NewZoomValue As Single)
        'Find Location of Cursor Before Zoom Occurred
        Dim CursorLocation As PointF = _pntMousePageCoords

        'Check If New ZoomLevel is Bigger Than Maximum Zoom Level
        If a_NewZoomValue > _dblZoom AndAlso a_NewZoomValue > _dblMAXIMUM_ZOOM_LEVEL Then
            ' Only an increase can reach the maximum. From 14 a step asks for 16.8 and gets 15,
            ' and at 15 each further step asks for 18 and stays at 15.
            _dblZoom = _dblMAXIMUM_ZOOM_LEVEL
            'Check If New ZoomLevel is Smaller Than Minimum Zoom Level
        ElseIf a_NewZoomValue < _dblZoom AndAlso a_NewZoomValue <= _dblMINIMUM_ZOOM_LEVEL Then
            ' A decrease to 1 or below snaps to 1 and clears the pan, so zooming all the way out
            ' also recentres the chart.
            _dblZoom = _dblMINIMUM_ZOOM_LEVEL
            ResetPan()
        Else
            ' Any other request, including an increase within the limit or a decrease that stays
            ' above 1, is taken as given.
            _dblZoom = a_NewZoomValue
        End If

        ' At zoom 1 the chart is not recentred and the pointer stays where it is.
        If _dblZoom > _dblMINIMUM_ZOOM_LEVEL Then
            'Find the center point of the current view
            Dim currentviewpoint As PointF = GetCurrentViewCenterPoint()
            'Find distance to move cursor from view center point
            Dim cursorDistFromCenterX As Single = CursorLocation.X - currentviewpoint.X
            Dim cursorDistFromCenterY As Single = CursorLocation.Y - currentviewpoint.Y
            ' The centre from GetCurrentViewCenterPoint is in pan space, which leaves out the
            ' borders. Adding them makes the distance equal the pointer's page position minus the
            ' page position at the screen centre. At zoom 2, no pan and 158.75 mm width, the
            ' centre is 39.69 - 22 = 17.69, so a pointer at 30 gives 12.31.
            cursorDistFromCenterX = cursorDistFromCenterX + _sngBorder_Left_mm
            cursorDistFromCenterY = cursorDistFromCenterY + _sngBorder_Bottom_mm
            ' Relative_Zoomed adds the distance unchanged, which moves that spot to the view
            ' centre; the pointer is then warped there so it stays over the same content.
            PanCanvas(New PointF(cursorDistFromCenterX, cursorDistFromCenterY), ePanMode.Relative_Zoomed)

            'Move Cursor To Center Of Control
            MoveCursorToCenterOfControl(Me)
        End If

        Me.Invalidate()

    End Sub

    ''' <summary>
    ''' Pan X plus the client width in page units divided by the zoom: 158.75 mm at zoom 2 with no
    ''' pan gives 79.375. The left and bottom extents are just the pan, so these extents are in pan
    ''' space and leave out the borders.
    ''' </summary>
    Private Function GetCurrentViewRightExtent() As Single

        Return (Me.ClientRectangle.Width * Me.GetPageUnitScalingFactor.X / _dblZoom) + _pntPanAmount.X

    End Function

    Private Function GetCurrentViewLeftExtent() As Single

        Return _pntPanAmount.X

    End Function

    Private Function GetCurrentViewTopExtent() As Single

        Return (Me.ClientRectangle.Height * Me.GetPageUnitScalingFactor.Y / _dblZoom) + _pntPanAmount.Y

    End Function

    Private Function GetCurrentViewBottomExtent() As Single

        Return _pntPanAmount.Y

    End Function

    ''' <summary>
    ''' Half the visible width and height added to the pan; with the extents in the example above,
    ''' the centre X is 39.69.
    ''' </summary>
    Private Function GetCurrentViewCenterPoint() As PointF

        Dim Right As Single = GetCurrentViewRightExtent()
        Dim Left As Single = GetCurrentViewLeftExtent()
        Dim Top As Single = GetCurrentViewTopExtent()
        Dim Bottom As Single = GetCurrentViewBottomExtent()
        Dim Width As Single = Right - Left
        Dim Height As Single = Top - Bottom
        Dim CenterX As Single = Width / 2
        Dim CenterY As Single = Height / 2
        'Find the center point of the current view
        Return New PointF(_pntPanAmount.X + CenterX, _pntPanAmount.Y + CenterY)

    End Function

    ''' <summary>
    ''' Integer halves of the control size are converted to screen coordinates before the system
    ''' cursor is moved.
    ''' </summary>
    Private Sub MoveCursorToCenterOfControl(ByVal target As Control)
        Dim locX As Integer = target.Width \ 2
        Dim locY As Integer = target.Height \ 2
        Cursor.Position = target.PointToScreen(New Point(locX, locY))
    End Sub

#End Region

#End Region

    ''' <summary>
    ''' Adds a visible point at the given graph coordinates only when no series-1 point already has
    ''' exactly those coordinates. Both Doubles are narrowed to Single before the comparison.
    ''' </summary>
    Public Sub AddPointAtOrigin_Series1(originX As Double, originY As Double)

        'ADD REQUIRED ORIGIN DATA POINT (SERIES 1)
        Dim ptOrigin As New PointF(originX, originY)
        Dim dpo As CChartDataPoint = _dataPointsList_Series1.Find(Function(obj) obj.Coordinate_GraphUnit = ptOrigin)

        If dpo Is Nothing Then
            AddDataPoint_Series1(ptOrigin, False)
        End If

    End Sub

    ''' <summary>
    ''' Looks for the first point at the current axis minima, not at the coordinates given to
    ''' AddPointAtOrigin_Series1, so it matches only while the range minimum equals that origin.
    ''' Nothing happens when no point matches.
    ''' </summary>
    Public Sub RemovePointAtOrigin_Series1()

        Dim ptOrigin As New PointF(_dblXAxis_RangeMin_GraphUnits, _dblYAxis_RangeMin_GraphUnits)
        Dim vd1 As CChartDataPoint = _dataPointsList_Series1.Find( _
                                                           Function(obj) _
                                                           obj.Coordinate_GraphUnit = ptOrigin)
        If vd1 IsNot Nothing Then

            'FIND IF DATA POINT 1 EXISTS
            Dim intIndex1 As Integer = _dataPointsList_Series1.IndexOf(vd1)

            'REMOVE DATA POINT 1
            RemoveDataPoint_Series1(intIndex1)

        End If

    End Sub

    ''' <summary>
    ''' Same lookup and removal as the series-1 version, on the series-2 list.
    ''' </summary>
    Public Sub RemovePointAtOrigin_Series2()

        Dim ptOrigin As New PointF(_dblXAxis_RangeMin_GraphUnits, _dblYAxis_RangeMin_GraphUnits)
        Dim vd2 As CChartDataPoint = _dataPointsList_Series2.Find( _
                                                           Function(obj) _
                                                           obj.Coordinate_GraphUnit = ptOrigin)
        If vd2 IsNot Nothing Then

            'FIND IF DATA POINT 2 EXISTS
            Dim intIndex2 As Integer = _dataPointsList_Series2.IndexOf(vd2)

            'REMOVE DATA POINT 2
            RemoveDataPoint_Series2(intIndex2)

        End If

    End Sub

    ''' <summary>
    ''' Stores the graph position together with its page position computed from the current ranges
    ''' and tick spacing, then re-sorts the list by the points' own ordering. Later scale changes
    ''' leave the page position stale until RecalibrateDataPointCoordinates runs. Example: X minimum
    ''' 0, 1 graph unit per tick and 12.795 mm per tick put graph x 2.5 at page x 31.99.
    ''' </summary>
    Public Sub AddDataPoint_Series1(ByVal pointGraph As PointF, Optional ByVal blnIsHidden As Boolean = False)

        Dim xCoord As Double = ConvertGraphUnitToPageUnit_X(pointGraph.X)
        Dim yCoord As Double = ConvertGraphUnitToPageUnit_Y(pointGraph.Y)
        Dim pointPage As New PointF(xCoord, yCoord)

        Dim dp As New CChartDataPoint(pointGraph, pointPage)
        dp.Hidden = blnIsHidden

        _dataPointsList_Series1.Add(dp)
        ' List.Sort relies on CChartDataPoint being comparable. Lines and the tracking search then
        ' walk the list in this order.
        _dataPointsList_Series1.Sort()

    End Sub

    ''' <summary>
    ''' The index must lie within the list, otherwise RemoveAt throws ArgumentOutOfRangeException.
    ''' </summary>
    Private Sub RemoveDataPoint_Series1(ByVal index As Integer)

        _dataPointsList_Series1.RemoveAt(index)
        _dataPointsList_Series1.Sort()

    End Sub

    Private Sub RemoveDataPoint_Series2(ByVal index As Integer)

        _dataPointsList_Series2.RemoveAt(index)
        _dataPointsList_Series2.Sort()

    End Sub

    ''' <summary>
    ''' Moves the tracking point onto the series-1 line under the pointer's page X. It finds the
    ''' first consecutive pair whose X span holds the pointer and places the point on that segment,
    ''' or snaps it to an end when the pointer is outside the pair. With points at x = 10, 20 and
    ''' 30, a pointer at 15 uses the 10-20 pair, at 35 it snaps to the point at 30, and at 5 it
    ''' snaps to the first point. The parameter hides the field of the same name.
    ''' </summary>
    Private Sub GetTrackingDataPoint_Series1(ByVal _pntMousePageCoords As PointF)

        ' With fewer than two points the tracking point stays where it was.
        If _dataPointsList_Series1.Count >= 2 Then

            Dim pt1 As PointF
            Dim pt2 As PointF

            Dim XAxis_MouseInBetweenDataPoints As Boolean = False

            For intPointIndex As Integer = 0 To _dataPointsList_Series1.Count - 1

                pt1 = _dataPointsList_Series1(intPointIndex).Coordinate_PageUnit

                If intPointIndex + 1 <= _dataPointsList_Series1.Count - 1 Then

                    pt2 = _dataPointsList_Series1(intPointIndex + 1).Coordinate_PageUnit

                    'CHECK WHETHER THE MOUSE IS BETWEEN THE POINTS IN PAGE UNIT SPACE
                    If _pntMousePageCoords.X >= pt1.X AndAlso _pntMousePageCoords.X <= pt2.X Then
                        XAxis_MouseInBetweenDataPoints = True
                        Exit For
                    End If
                End If

                ' The loop stops after checking the last pair, so when nothing matched, pt1 and
                ' pt2 hold the final pair.
                If intPointIndex + 1 = _dataPointsList_Series1.Count - 1 Then
                    Exit For
                End If
            Next

            If XAxis_MouseInBetweenDataPoints Then

                Dim vtp As New PointF

                ' A flat or vertical segment takes the pointer's X at pt1's height. For a vertical
                ' pair the pointer counts as between only when it is exactly on that X.
                If ArePointsOnSamePlane(pt1, pt2) Then

                    Dim pnt As New PointF(_pntMousePageCoords.X, pt1.Y)
                    Dim pntGraph As New PointF
                    pntGraph.X = Me.ConvertPageUnitToGraphUnit_X(pnt.X)
                    pntGraph.Y = Me.ConvertPageUnitToGraphUnit_Y(pnt.Y)
                    _dpTrackingDataPoint.UpdateCoordinates_And_Recalibrate(pntGraph, pnt)

                Else

                    Dim _Trig As New CTrig()

                    ' The absolute rise and run of the segment go to CTrig. Its angle A and the
                    ' horizontal distance from whichever endpoint is lower then go to a second
                    ' CTrig, and its SideA is added to that lower endpoint's Y.
                    Dim vsngAdjSideB As Single = _
                    Math.Abs(pt2.Y - pt1.Y)

                    Dim vsngAdjSideC As Single = _
                    Math.Abs(pt2.X - pt1.X)

                    _Trig.Calc_Triangle_With_a_And_b_Sides( _
                    vsngAdjSideB, _
                    vsngAdjSideC)

                    Dim vsngAdjacentSide As Single = 0.0!

                    If pt2.Y > pt1.Y Then

                        'DRAWS BOTTOM LEFT DIAGONAL
                        vsngAdjacentSide = _pntMousePageCoords.X - pt1.X

                    ElseIf pt2.Y < pt1.Y Then

                        'DRAWS BOTTOM RIGHT DIAGONAL
                        vsngAdjacentSide = pt2.X - _pntMousePageCoords.X

                    End If

                    Dim vsngAngleA As Single = _
                        _Trig.Get_Angle_A

                    _Trig = New CTrig()

                    _Trig.Calc_Triangle_With_AngleA_AdjSideB( _
                    vsngAngleA, _
                    vsngAdjacentSide)

                    If pt2.Y > pt1.Y Then

                        'DRAWS BOTTOM LEFT DIAGONAL
                        vtp = New PointF( _
                            _pntMousePageCoords.X, _
                            pt1.Y + _Trig.Get_SideA)

                    ElseIf pt2.Y < pt1.Y Then

                        'DRAWS BOTTOM RIGHT DIAGONAL
                        vtp = New PointF( _
                            _pntMousePageCoords.X, _
                            pt2.Y + _Trig.Get_SideA)

                    End If
                    ' The computed page position is converted back to graph units so the marker's
                    ' printed values match where it sits.
                    Dim pntGraph As New PointF()
                    pntGraph.X = Me.ConvertPageUnitToGraphUnit_X(vtp.X)
                    pntGraph.Y = Me.ConvertPageUnitToGraphUnit_Y(vtp.Y)

                    _dpTrackingDataPoint.UpdateCoordinates_And_Recalibrate(pntGraph, vtp)

                End If

            End If

            ' A pointer at or right of pt2 snaps to pt2, which also overrides the segment result
            ' when the pointer is exactly on pt2's X. A pointer at or left of pt1 snaps to the
            ' list's first point, not to pt1.
            If (_pntMousePageCoords.X >= pt2.X) Then

                Dim pntGraph As New PointF()
                pntGraph.X = Me.ConvertPageUnitToGraphUnit_X(pt2.X)
                pntGraph.Y = Me.ConvertPageUnitToGraphUnit_Y(pt2.Y)
                _dpTrackingDataPoint.UpdateCoordinates_And_Recalibrate(pntGraph, pt2)

            ElseIf (_pntMousePageCoords.X <= pt1.X) Then

                _dpTrackingDataPoint.UpdateCoordinates_And_Recalibrate( _
                        _dataPointsList_Series1(0).Coordinate_GraphUnit, _
                            _dataPointsList_Series1(0).Coordinate_PageUnit)

            End If

        End If

    End Sub

    ''' <summary>
    ''' True when the two points share a Y (horizontal) or an X (vertical), using exact Single
    ''' comparison.
    ''' </summary>
    Private Function ArePointsOnSamePlane(pnt1 As PointF, pnt2 As PointF) As Boolean

        Dim blnFlag As Boolean = False

        If pnt1.Y = pnt2.Y Then
            blnFlag = True
        End If
        If pnt1.X = pnt2.X Then
            blnFlag = True
        End If

        Return blnFlag

    End Function

    ''' <summary>
    ''' Same pair search as the series-1 version, over the series-2 list. Here every in-between pair
    ''' goes through the triangle calculation, and a pointer at or left of pt1 snaps to pt1 itself.
    ''' </summary>
    Private Sub GetTrackingDataPoint_Series2(ByVal _pntMousePageCoords As PointF)

        If _dataPointsList_Series2.Count >= 2 Then

            Dim pt1 As PointF
            Dim pt2 As PointF

            Dim XAxis_MouseInBetweenDataPoints As Boolean = False

            For intPointIndex As Integer = 0 To _dataPointsList_Series2.Count - 1

                pt1 = _dataPointsList_Series2(intPointIndex).Coordinate_PageUnit

                If intPointIndex + 1 <= _dataPointsList_Series2.Count - 1 Then

                    pt2 = _dataPointsList_Series2(intPointIndex + 1).Coordinate_PageUnit

                    'CHECK WHETHER THE MOUSE IS BETWEEN THE POINTS IN PAGE UNIT SPACE
                    If _pntMousePageCoords.X >= pt1.X AndAlso _pntMousePageCoords.X <= pt2.X Then
                        XAxis_MouseInBetweenDataPoints = True
                        Exit For
                    End If


                End If

                If intPointIndex + 1 = _dataPointsList_Series2.Count - 1 Then
                    Exit For
                End If

            Next

            If XAxis_MouseInBetweenDataPoints Then

                Dim _Trig As New CTrig()

                Dim vsngAdjSideB As Single = _
                Math.Abs(pt2.Y - pt1.Y)

                Dim vsngAdjSideC As Single = _
                Math.Abs(pt2.X - pt1.X)

                _Trig.Calc_Triangle_With_a_And_b_Sides( _
                vsngAdjSideB, _
                vsngAdjSideC)

                Dim vsngAdjacentSide As Single = 0.0!

                If pt2.Y > pt1.Y Then

                    'DRAWS BOTTOM LEFT DIAGONAL
                    vsngAdjacentSide = _pntMousePageCoords.X - pt1.X

                ElseIf pt2.Y < pt1.Y Then

                    'DRAWS BOTTOM RIGHT DIAGONAL
                    vsngAdjacentSide = pt2.X - _pntMousePageCoords.X

                End If

                Dim vsngAngleA As Single = _
                    _Trig.Get_Angle_A

                _Trig = New CTrig()

                _Trig.Calc_Triangle_With_AngleA_AdjSideB( _
                vsngAngleA, _
                vsngAdjacentSide)

                Dim vtp As PointF

                If pt2.Y > pt1.Y Then

                    'DRAWS BOTTOM LEFT DIAGONAL
                    vtp = New PointF( _
                        _pntMousePageCoords.X, _
                        pt1.Y + _Trig.Get_SideA)

                ElseIf pt2.Y < pt1.Y Then

                    'DRAWS BOTTOM RIGHT DIAGONAL
                    vtp = New PointF( _
                        _pntMousePageCoords.X, _
                        pt2.Y + _Trig.Get_SideA)

                End If
                Dim pntGraph As New PointF()
                pntGraph.X = Me.ConvertPageUnitToGraphUnit_X(vtp.X)
                pntGraph.Y = Me.ConvertPageUnitToGraphUnit_Y(vtp.Y)

                _dpTrackingDataPoint.UpdateCoordinates_And_Recalibrate(pntGraph, vtp)

            End If

            If (_pntMousePageCoords.X >= pt2.X) Then

                Dim pntGraph As New PointF()
                pntGraph.X = Me.ConvertPageUnitToGraphUnit_X(pt2.X)
                pntGraph.Y = Me.ConvertPageUnitToGraphUnit_Y(pt2.Y)
                _dpTrackingDataPoint.UpdateCoordinates_And_Recalibrate(pntGraph, pt2)

            ElseIf (_pntMousePageCoords.X <= pt1.X) Then

                Dim pntGraph As New PointF()
                pntGraph.X = Me.ConvertPageUnitToGraphUnit_X(pt1.X)
                pntGraph.Y = Me.ConvertPageUnitToGraphUnit_Y(pt1.Y)
                _dpTrackingDataPoint.UpdateCoordinates_And_Recalibrate(pntGraph, pt1)

            End If

        End If

    End Sub

    ''' <summary>
    ''' Recomputes the page position of every series-1 point, and of the tracking point, from their
    ''' stored graph positions and the current ranges, tick spacing, tick counts, borders and client
    ''' size. Drawing, highlighting and tracking all use the stored page positions, so run this
    ''' after any of those change. Series-2 points are not included.
    ''' </summary>
    Public Sub RecalibrateDataPointCoordinates()

        For Each dp As CChartDataPoint In _dataPointsList_Series1
            Dim ptGraphCoord As PointF = dp.Coordinate_GraphUnit
            Dim sngNewXCoord As Single = ConvertGraphUnitToPageUnit_X(ptGraphCoord.X)
            Dim sngNewYCoord As Single = ConvertGraphUnitToPageUnit_Y(ptGraphCoord.Y)
            dp.UpdateCoordinates_And_Recalibrate(ptGraphCoord, New PointF(sngNewXCoord, sngNewYCoord))
        Next

        Dim ptTrackingGraphCoord As PointF = _dpTrackingDataPoint.Coordinate_GraphUnit
        Dim ptTrackingSngNewXCoord As Single = ConvertGraphUnitToPageUnit_X(ptTrackingGraphCoord.X)
        Dim ptTrackingSngNewYCoord As Single = ConvertGraphUnitToPageUnit_Y(ptTrackingGraphCoord.Y)
        _dpTrackingDataPoint.UpdateCoordinates_And_Recalibrate(ptTrackingGraphCoord, New PointF(ptTrackingSngNewXCoord, ptTrackingSngNewYCoord))

    End Sub

    ''' <summary>
    ''' Client rectangle in page units, shifted by the borders and the pan but not zoomed. A 600 ×
    ''' 400 pixel client at 96 DPI with pan (5, 0) and the default borders gives L = -17, B = -15, T
    ''' = 90.83, R = 141.75.
    ''' </summary>
    Private Sub UpdateViewPortExtents()

        Dim scaleFactor As PointF = GetPageUnitScalingFactor()

        _sngViewPort_Scaled_Left = (Me.ClientRectangle.Left * scaleFactor.X) - _sngBorder_Left_mm + _pntPanAmount.X
        _sngViewPort_Scaled_Bottom = (Me.ClientRectangle.Top * scaleFactor.Y) - _sngBorder_Bottom_mm + _pntPanAmount.Y
        _sngViewPort_Scaled_Top = (Me.ClientRectangle.Bottom * scaleFactor.Y) - _sngBorder_Bottom_mm + _pntPanAmount.Y
        _sngViewPort_Scaled_Right = (Me.ClientRectangle.Right * scaleFactor.X) - _sngBorder_Left_mm + _pntPanAmount.X

    End Sub

    Public Function GetYRange_GraphUnits() As Double
        Return Me.YAxis_RangeMax_GraphUnits - Me.YAxis_RangeMin_GraphUnits
    End Function

    ''' <summary>
    ''' The usable X length is the client width in page units minus the left border and another 40%
    ''' of that border, divided by the tick count. A 600-pixel client at 96 DPI gives (158.75 - 22 -
    ''' 8.8) / 10 = 12.795 mm per tick for 10 intervals.
    ''' </summary>
    Private Function GetTickSpacing_X_Axis_PageUnits() As Double

        Dim sngTickSpacing As Double = ((((Me.ClientRectangle.Width * Me.GetPageUnitScalingFactor.X) - _sngBorder_Left_mm)) - (_sngBorder_Left_mm * 0.4)) / _intTickCountX

        ' A zero tick count with a nonzero length divides to infinity; that is replaced by 0, so
        ' all ticks collapse onto the axis.
        If Double.IsInfinity(sngTickSpacing) Then
            sngTickSpacing = 0.0
        End If

        Return sngTickSpacing

    End Function

    ''' <summary>
    ''' The usable Y height is the client height minus the bottom border and another 30% of that
    ''' border. A 400-pixel client at 96 DPI with 5 intervals gives (105.83 - 15 - 4.5) / 5 = 17.27
    ''' mm per tick.
    ''' </summary>
    Private Function GetTickSpacing_Y_Axis_PageUnits() As Double

        Dim sngTickSpacing As Double = ((((Me.ClientRectangle.Height * Me.GetPageUnitScalingFactor.Y) - _sngBorder_Bottom_mm)) - _sngBorder_Bottom_mm * 0.3) / _intTickCountY

        If Double.IsInfinity(sngTickSpacing) Then
            sngTickSpacing = 0.0
        End If

        Return sngTickSpacing

    End Function

    Private Function GetXLabelNumberFormat() As String
        'Determines the X axis label number format from the maximum range value,
        'so that enough space is given on the label and no label numbers will overlap
        Dim strNumberFormat As String
        ' Examples: a maximum of 2,000,000 prints in scientific form, 250 prints as a whole
        ' number, and 10 or less prints with two decimals. The final Else is reached only for NaN,
        ' where every comparison is false.
        If _dblXAxis_RangeMax_GraphUnits > 1000000 Then
            strNumberFormat = "0.0E0"
        ElseIf _dblXAxis_RangeMax_GraphUnits > 10 And _dblXAxis_RangeMax_GraphUnits <= 1000000 Then
            strNumberFormat = "###0"
        ElseIf _dblXAxis_RangeMax_GraphUnits <= 10 Then
            strNumberFormat = "###0.00"
        Else
            strNumberFormat = "###0"
        End If
        Return strNumberFormat
    End Function

    ''' <summary>
    ''' Compares the formatted range maximum, taken as the widest value, with the page distance
    ''' between ticks; a 14 mm value with 12.795 mm ticks collides. The spacing helper is given the
    ''' graph tick spacing itself, so it returns exactly one page tick spacing.
    ''' </summary>
    Public Function CheckLabelCollision_XAxis() As Boolean

        Dim strXAxisNumberFormat As String = Me.GetXLabelNumberFormat
        Dim strLargestStringXAxis As String = Format(_dblXAxis_RangeMax_GraphUnits, strXAxisNumberFormat)

        'Get The Page Unit Tick Spacing Between Each Pair Of Consecutive Ticks On X Axis
        Dim sngPageUnitTickSpacing_X_Axis As Double = Me.ConvertGraphUnitToPageUnit_TickSpacing(Me._sngTickSpacingX_GraphUnits)

        ' A temporary Graphics with the chart's page unit measures in the same units as the
        ' spacing, and it is disposed straight after.
        Dim gfx As Graphics = Me.CreateGraphics
        gfx.PageUnit = _Graphics_PageUnit
        Dim Labelsize As SizeF = gfx.MeasureString(strLargestStringXAxis, _fntAxisTickValueText)
        gfx.Dispose()

        Dim blnCollisionDetected As Boolean = False

        If Labelsize.Width <= sngPageUnitTickSpacing_X_Axis Then
            blnCollisionDetected = False            'No Collision Detected
        Else
            blnCollisionDetected = True             'Collision Detected
        End If

        Return blnCollisionDetected

    End Function

    Private Function GetYLabelNumberFormat() As String
        'Determines the Y axis label number format from the range [Y_Axis_RangeMax-Y_Axis_RangeMin]

        'If the range is 1000 or bigger then number format "###0" is used
        'If the range is between 1000 and 1 then string "###0.00" is used
        'If the range is between 1 and .1 then string "###0.000" is used
        'If the range is between .1 and .01 then string "###0.0000" is used
        'If the range is between .01 and .001 then string "###0.00000" is used
        'If the range is between .001 and .0001 then string "###0.000000" is used

        Dim strNumberFormat As String = "###0.0000"

        ' A range below 0.0001, including zero or a negative range, keeps the initial four-decimal
        ' format.
        Dim vDblYRange As Double = _dblYAxis_RangeMax_GraphUnits - _dblYAxis_RangeMin_GraphUnits

        If vDblYRange >= 1000 Then
            strNumberFormat = "###0"
        ElseIf vDblYRange < 1000 AndAlso vDblYRange >= 1 Then
            strNumberFormat = "###0.00"
        ElseIf vDblYRange < 1 AndAlso vDblYRange >= 0.1 Then
            strNumberFormat = "###0.000"
        ElseIf vDblYRange < 0.1 AndAlso vDblYRange >= 0.01 Then
            strNumberFormat = "###0.0000"
        ElseIf vDblYRange < 0.01 AndAlso vDblYRange >= 0.001 Then
            strNumberFormat = "###0.00000"
        ElseIf vDblYRange < 0.001 AndAlso vDblYRange >= 0.0001 Then
            strNumberFormat = "###0.000000"
        End If

        Return strNumberFormat

    End Function

    ''' <summary>
    ''' Height rather than width is tested because Y values stack vertically. The spacing is the
    ''' page Y of one tick above the minimum, ((min + s) - min) / s × page spacing, which is one
    ''' page tick spacing. The maximum is always formatted with two decimals here, whatever
    ''' GetYLabelNumberFormat would pick.
    ''' </summary>
    Public Function CheckLabelCollision_YAxis() As Boolean
        'This method returns whether or not the label will overlap with the ticks
        'First : Get The Largest String On Y Axis
        Dim strLargestStringYAxis As String = Format(_dblYAxis_RangeMax_GraphUnits, "###0.00")
        'Next : Get The Page Unit Tick Spacing Between Each Pair Of Consecutive Ticks On Y Axis
        Dim PageUnitTickSpacing_Y_Axis As Double = Me.ConvertGraphUnitToPageUnit_Y(CSng(_dblYAxis_RangeMin_GraphUnits + Me._sngTickSpacingY_GraphUnits))
        'Next : Measure The String To See If The Height Is Less Than The Tick Spacing
        Dim gfx As Graphics = Me.CreateGraphics
        gfx.PageUnit = _Graphics_PageUnit
        Dim Labelsize As SizeF = gfx.MeasureString(strLargestStringYAxis, _fntAxisTickValueText)
        gfx.Dispose()
        Dim blnCollisionDetected As Boolean = False
        If Labelsize.Height <= PageUnitTickSpacing_Y_Axis Then
            'IF HEIGHT IS LESS THEN TICK SPACING, NO COLLISION DETECTED USING LABEL
            blnCollisionDetected = False
        Else
            'IF HEIGHT IS MORE THEN TICK SPACING, COLLISION DETECTED USING LABEL
            blnCollisionDetected = True
        End If

        Return blnCollisionDetected
    End Function

    ''' <summary>
    ''' Page units per pixel for the current page unit: at 96 DPI a pixel is 25.4 / 96 = 0.26458 mm,
    ''' or 1/96 inch. Units other than pixel, millimetre and inch keep the 1:1 default. Each call
    ''' creates and disposes a Graphics to read the DPI.
    ''' </summary>
    Private Function GetPageUnitScalingFactor() As PointF

        'Declare Method Variables
        Dim PageUnitRatio As PointF = New PointF(1.0!, 1.0!)
        Dim myGraphics As Graphics = Me.CreateGraphics()

        'Calculate the new Page Unit Scaling values based on current GFX PageUnits and resolution
        Select Case _Graphics_PageUnit
            Case GraphicsUnit.Pixel
                PageUnitRatio = New PointF(1.0!, 1.0!)
            Case GraphicsUnit.Millimeter
                PageUnitRatio = New PointF(1.0F / (myGraphics.DpiX / 25.4F), 1.0F / (myGraphics.DpiY / 25.4F))
            Case GraphicsUnit.Inch
                PageUnitRatio = New PointF(1.0F / myGraphics.DpiX, 1.0F / myGraphics.DpiY)
        End Select
        myGraphics.Dispose()

        Return PageUnitRatio

    End Function

    ''' <summary>
    ''' Client size in the current page unit, which is millimetres only while the page unit is
    ''' Millimeter.
    ''' </summary>
    Private Function GetDrawSurfaceSize_mm() As SizeF

        Return New SizeF(Me.ClientRectangle.Width * Me.GetPageUnitScalingFactor.X, Me.ClientRectangle.Height * Me.GetPageUnitScalingFactor.Y)

    End Function

    ''' <summary>
    ''' Adding and then subtracting the X minimum leaves the value itself, so the result is value /
    ''' graph spacing × page spacing; passing the graph spacing returns one page tick spacing.
    ''' </summary>
    Private Function ConvertGraphUnitToPageUnit_TickSpacing(psngXValue_GraphUnits As Single) As Single

        Dim dblXAxisRangeMin As Double = _dblXAxis_RangeMin_GraphUnits
        Dim sngNormalizedXValue_GraphUnits As Single = CSng((dblXAxisRangeMin + psngXValue_GraphUnits) - dblXAxisRangeMin) / _sngTickSpacingX_GraphUnits

        Return (Me.GetTickSpacing_X_Axis_PageUnits * sngNormalizedXValue_GraphUnits)

    End Function

    ''' <summary>
    ''' The offset from the axis minimum, counted in ticks, times the page tick spacing. With
    ''' minimum 0, spacing 1 and 12.795 mm per tick, x = 2.5 lands at 31.99 mm.
    ''' </summary>
    Private Function ConvertGraphUnitToPageUnit_X(psngXValue_GraphUnits As Single) As Double

        Dim vDoubleDifference As Double = _
        (psngXValue_GraphUnits - _dblXAxis_RangeMin_GraphUnits)

        Dim vDoubleNewGraphUnitsAbsolute = _
        vDoubleDifference / _sngTickSpacingX_GraphUnits

        Return (Me.GetTickSpacing_X_Axis_PageUnits * vDoubleNewGraphUnitsAbsolute)

    End Function

    ''' <summary>
    ''' Same mapping on Y; values below the minimum give negative page coordinates below the X axis.
    ''' </summary>
    Private Function ConvertGraphUnitToPageUnit_Y(psngYValue_GraphUnits As Single) As Double

        Dim vDoubleDifference As Double = _
        (psngYValue_GraphUnits - _dblYAxis_RangeMin_GraphUnits)

        Dim vDoubleNewGraphUnitsAbsolute = _
        vDoubleDifference / _sngTickSpacingY_GraphUnits

        Return (Me.GetTickSpacing_Y_Axis_PageUnits * vDoubleNewGraphUnitsAbsolute)

    End Function

    ''' <summary>
    ''' Inverse of ConvertGraphUnitToPageUnit_X. Page x 31.99 with 12.795 mm ticks is 2.5 ticks,
    ''' which is 2.5 graph units above the minimum at spacing 1.
    ''' </summary>
    Private Function ConvertPageUnitToGraphUnit_X(psngXValue_PageUnits As Single) As Double

        Dim vDoubleSegment As Double = _
        psngXValue_PageUnits / Me.GetTickSpacing_X_Axis_PageUnits

        Return _dblXAxis_RangeMin_GraphUnits + (vDoubleSegment * _sngTickSpacingX_GraphUnits)

    End Function

    ''' <summary>
    ''' Inverse of the Y mapping. With a page tick spacing of 0 the Double division gives an
    ''' infinite or NaN result rather than an error.
    ''' </summary>
    Private Function ConvertPageUnitToGraphUnit_Y(psngYValue_PageUnits As Single) As Double

        Dim vDoubleSegment As Double = _
        psngYValue_PageUnits / Me.GetTickSpacing_Y_Axis_PageUnits

        Return _dblYAxis_RangeMin_GraphUnits + (vDoubleSegment * _sngTickSpacingY_GraphUnits)

    End Function

    ''' <summary>
    ''' Turns page coordinates back into pixels measured from the bottom-left corner. It adds the
    ''' border, removes the pan, divides by page units per pixel and applies the zoom. Page (30.92,
    ''' 64.38) at 96 DPI, zoom 1 and no pan gives about (200, 300), the Y-up pixel form of (200,
    ''' 100) in a 400-pixel-high client.
    ''' </summary>
    Private Function ConvertPageUnitsToWorldUnits(ppntPage As PointF) As PointF

        Dim PageUnitRatio As PointF = GetPageUnitScalingFactor()

        'Translate By Left And Bottom Borders (And Control For Pan Factor), Convert To World Units And Apply Zoom
        Dim vsngX As Single = ((ppntPage.X + _sngBorder_Left_mm - _pntPanAmount.X) / PageUnitRatio.X)
        Dim vsngY As Single = ((ppntPage.Y + _sngBorder_Bottom_mm - _pntPanAmount.Y) / PageUnitRatio.Y)

        vsngX *= _dblZoom
        vsngY *= _dblZoom

        Return New PointF(vsngX, vsngY)

    End Function

    ''' <summary>
    ''' Returns the target enlarged so that it sits at 90% of the result, measured from zero: 90
    ''' gives 100.
    ''' </summary>
    Public Shared Function ExtendRangeX(minX As Double, targetX As Double) As Double

        'Extend and normalise the X range
        Dim extendX_Percent As Integer = 90
        ExtendRangeX = (100 * targetX / extendX_Percent)

    End Function

    ''' <summary>
    ''' Enlarges the span above minY so the target sits at 90% of it: minimum 10 and target 100 give
    ''' 10 + 90 / 0.9 = 110.
    ''' </summary>
    Public Shared Function ExtendRangeY(minY As Double, targetY As Double) As Double

        'Extend and normalise the Y range
        Dim extendY_Percent As Integer = 90
        Dim diffY As Double = targetY - minY

        Dim ty As Double = (100 * diffY / extendY_Percent)
        ty = ty + minY

        Return ty

    End Function

    ''' <summary>
    ''' Asks CNiceScale for nice bounds, spacing and tick count, with a third argument starting at
    ''' 20, and applies them. While the X values collide it retries with that argument halved. The
    ''' tries are 20, 10 and 5; after 5 the halved 2.5, stored as an Integer, is below 5 either way,
    ''' so the loop ends and keeps the last result even if it still collides. Existing points are
    ''' not moved; call RecalibrateDataPointCoordinates afterwards.
    ''' </summary>
    Public Sub SetNiceScaleX(XAxisMin_GraphUnits, XAxisMax_GraphUnits)
        'This subroutine re-scales the graph to keep the minimum and maximum values inside the visible range of the graph

        'Instantiate a Scale object used to determine where the tick marks should reside
        Dim scale As CNiceScale = New CNiceScale()

        'Use the NiceScale object to determine the best tick intervals to draw on the graph between the min and max values supplied.
        Dim retry As Boolean = False
        Dim numAttempts As Integer = 20

        retry = False
        numAttempts = 20

        While Not retry

            scale.calculate(XAxisMin_GraphUnits, XAxisMax_GraphUnits, numAttempts)

            Me.TickSpacingX_GraphUnits = scale.getTickSpacing()
            Me.TickCountX = scale.getTickCount()

            Me.XAxis_RangeMin_GraphUnits = scale.getNiceMin()
            Me.XAxis_RangeMax_GraphUnits = scale.getNiceMax()

            ' The collision test reads the range, spacing and count that the property setters
            ' above have just applied.
            If Me.CheckLabelCollision_XAxis Then
                numAttempts = numAttempts / 2
            Else
                retry = True
                Exit While
            End If

            If numAttempts < 5 Then
                retry = True
                Exit While
            End If

        End While


    End Sub


    ''' <summary>
    ''' Same retry scheme as SetNiceScaleX, using the Y collision test, which compares value height
    ''' with one page tick spacing.
    ''' </summary>
    Public Sub SetNiceScaleY(YAxisMin_GraphUnits, YAxisMax_GraphUnits)
        'This subroutine re-scales the graph to keep the minimum and maximum values inside the visible range of the graph

        'Instantiate a Scale object used to determine where the tick marks should reside
        Dim scale As CNiceScale = New CNiceScale()

        'Use the NiceScale object to determine the best tick intervals to draw on the graph between the min and max values supplied.
        Dim retry As Boolean = False
        Dim numAttempts As Integer = 20

        retry = False
        numAttempts = 20

        While Not retry

            scale.calculate(YAxisMin_GraphUnits, YAxisMax_GraphUnits, numAttempts)

            Me.TickSpacingY_GraphUnits = scale.getTickSpacing()
            Me.TickCountY = scale.getTickCount()

            Me.YAxis_RangeMin_GraphUnits = scale.getNiceMin()
            Me.YAxis_RangeMax_GraphUnits = scale.getNiceMax()

            If Me.CheckLabelCollision_YAxis Then
                numAttempts = numAttempts / 2
            Else
                retry = True
                Exit While
            End If

            If numAttempts < 5 Then
                retry = True
                Exit While
            End If

        End While


    End Sub

    ''' <summary>
    ''' Changes only the colour fields and the points' own colours. Pens and brushes pick the new
    ''' colours up when the draw routines reassign them, so the change shows at the next repaint,
    ''' which this method does not request. The dark background's low brightness makes later cursor
    ''' changes choose the white cursors.
    ''' </summary>
    Public Sub SetDarkModeColors()

        _clrBackground = Color.FromArgb(255, 21, 24, 35)
        _clrAxisText = Color.FromArgb(128, 255, 255, 255)
        _clrAxisLine = Color.FromArgb(128, 255, 255, 255)
        _clrGridLine = Color.FromArgb(64, 255, 255, 255)
        _clrDebugText = Color.FromArgb(128, 255, 255, 255)
        _clrGraphLine = Color.FromArgb(255, 247, 151, 0)
        _clrCrosshair = Color.FromArgb(192, 255, 255, 255)

        'Series1
        For i As Integer = 0 To _dataPointsList_Series1.Count - 1
            _dataPointsList_Series1(i).SetDarkModeColors()
        Next

        'TrackingDataPoint
        If _dpTrackingDataPoint IsNot Nothing Then
            _dpTrackingDataPoint.SetDarkModeColors()
        End If

    End Sub

    ''' <summary>
    ''' Restores the field defaults, except the debug text, which becomes opaque Gray instead of the
    ''' half-transparent grey set when the instance was created.
    ''' </summary>
    Public Sub SetLightModeColors()

        _clrBackground = Color.White
        _clrAxisText = Color.Black
        _clrAxisLine = Color.Black
        _clrGridLine = Color.LightGray
        _clrDebugText = Color.Gray
        _clrGraphLine = Color.Blue
        _clrCrosshair = Color.Black

        'Series1
        For i As Integer = 0 To _dataPointsList_Series1.Count - 1
            _dataPointsList_Series1(i).SetLightModeColors()
        Next

        'TrackingDataPoint
        If _dpTrackingDataPoint IsNot Nothing Then
            _dpTrackingDataPoint.SetLightModeColors()
        End If

    End Sub

    ''' <summary>
    ''' Puts the left border back to its 22 mm starting value and undoes any growth from DrawAxis_Y.
    ''' It neither repaints nor recalibrates the points, whose page X depends on the border through
    ''' the tick spacing.
    ''' </summary>
    Public Sub ResetLeftBorder()
        _sngBorder_Left_mm = 22.0!
    End Sub

#End Region

End Class
