''' <summary>
''' A chart point that keeps two positions: one in graph units, used only for sorting and for its
''' text form, and one in page units, used for all drawing. The constructors and
''' UpdateCoordinates_And_Recalibrate store both positions, then call CreatePathsAndRegions to
''' rebuild a 2-unit dot rectangle and a 6-unit circular halo region around the page position, and
''' clear the highlight. Draw and DrawAsTrackingDataPoint paint the halo first, then outline and
''' fill the dot, using the normal, highlight or tracking colour set. SetDarkModeColors and
''' SetLightModeColors replace those sets, and the light values equal the constructor defaults.
''' </summary>
Public Class CChartDataPoint
    Implements IComparable(Of CChartDataPoint)

    ''' <summary>
    ''' Read only by CompareTo and ToString, so changing it alone never moves the drawn point.
    ''' </summary>
    Private _pntCoordinate_GraphUnit As System.Drawing.PointF
    ''' <summary>
    ''' Has no public setter, so the geometry cannot fall out of step with it: it changes only where
    ''' CreatePathsAndRegions runs right after.
    ''' </summary>
    Private _pntCoordinate_PageUnit As System.Drawing.PointF
    ''' <summary>
    ''' For a page position of (10, 20) this size gives a dot rectangle from (9, 19) to (11, 21).
    ''' </summary>
    Private _szeDataPointSize As New System.Drawing.SizeF(2.0F, 2.0F)
    Private _rectDataPointBoundingRect As System.Drawing.RectangleF
    ''' <summary>
    ''' Created empty here so the first call to CreatePathsAndRegions has a path to dispose.
    ''' </summary>
    Private _pthDataPointRegionPath As New Drawing2D.GraphicsPath
    ''' <summary>
    ''' Stays Nothing until the first CreatePathsAndRegions call, which is why that method checks it
    ''' before disposing.
    ''' </summary>
    Private _rgnDataPointRegion As Drawing.Region 'Data Point Region USing Graphics Path
    Private Const _sngDataPointRegionDiameter As Single = 6.0F 'region-circle diameter of 6 points
    Private _blnIsHighlighted As Boolean
    Private _blnIsHidden As Boolean
    ''' <summary>
    ''' The region colours carry alpha 32 (64 in dark mode), so the halo is translucent while the
    ''' dot colours are opaque.
    ''' </summary>
    Private _clrDataPoint_Normal, _clrDataPoint_Normal_Region, _
             _clrDataPoint_Highlight, _clrDataPoint_Highlight_Region, _
             _clrDataPoint_Tracking, _clrDataPoint_Tracking_Region As System.Drawing.Color

    Public Property Coordinate_GraphUnit() As PointF
        Get
            Return Me._pntCoordinate_GraphUnit
        End Get
        Set(ByVal value As PointF)
            Me._pntCoordinate_GraphUnit = value
        End Set
    End Property

    Public ReadOnly Property Coordinate_PageUnit() As PointF
        Get
            Return Me._pntCoordinate_PageUnit
        End Get
    End Property

    ''' <summary>
    ''' This region is replaced, and the old one disposed, each time the coordinates are updated,
    ''' so a caller must not hold a reference across later moves.
    ''' </summary>
    Public ReadOnly Property DataPointRegion() As Region
        Get
            Return Me._rgnDataPointRegion
        End Get
    End Property

    ''' <summary>
    ''' Read by Draw and reset to False by every coordinate update, so callers must set it again
    ''' after moving the point.
    ''' </summary>
    Public Property IsHighlighted() As Boolean
        Get
            Return Me._blnIsHighlighted
        End Get
        Set(ByVal Value As Boolean)
            Me._blnIsHighlighted = Value
        End Set
    End Property

    Public ReadOnly Property DataPointRegionDiameter() As Single
        Get
            Return _sngDataPointRegionDiameter
        End Get
    End Property

    ''' <summary>
    ''' Only Draw checks this; DrawAsTrackingDataPoint paints a hidden point anyway.
    ''' </summary>
    Public Property Hidden() As Boolean
        Get
            Return _blnIsHidden
        End Get
        Set(ByVal value As Boolean)
            _blnIsHidden = value
        End Set
    End Property

    Public Sub New()
        _blnIsHidden = False
        _clrDataPoint_Normal = Color.Red
        _clrDataPoint_Normal_Region = Color.FromArgb(32, 255, 0, 0) '255=opaque, 0-5 = red value (ARGB)
        _clrDataPoint_Highlight = Color.Lime
        _clrDataPoint_Highlight_Region = Color.FromArgb(32, 0, 255, 0) '255=opaque, 0-5 = green value (ARGB)
        _clrDataPoint_Tracking = Color.DarkGreen
        _clrDataPoint_Tracking_Region = Color.FromArgb(32, 0, 255, 0) '255=opaque, 0-5 = green value (ARGB)

        Me._pntCoordinate_GraphUnit = New PointF(0, 0)
        Me._pntCoordinate_PageUnit = New PointF(0, 0)
        CreatePathsAndRegions()
        Me._blnIsHighlighted = False
    End Sub
    Public Sub New(ByVal ppntGraphCoords As PointF, ByVal ppntPageCoords As PointF)
        _blnIsHidden = False
        _clrDataPoint_Normal = Color.Red
        _clrDataPoint_Normal_Region = Color.FromArgb(32, 255, 0, 0) '255=opaque, 0-5 = red value (ARGB)
        _clrDataPoint_Highlight = Color.Lime
        _clrDataPoint_Highlight_Region = Color.FromArgb(32, 0, 255, 0) '255=opaque, 0-5 = green value (ARGB)
        _clrDataPoint_Tracking = Color.DarkGreen
        _clrDataPoint_Tracking_Region = Color.FromArgb(32, 0, 255, 0) '255=opaque, 0-5 = green value (ARGB)

        Me._pntCoordinate_GraphUnit = ppntGraphCoords
        Me._pntCoordinate_PageUnit = ppntPageCoords
        CreatePathsAndRegions()
        Me._blnIsHighlighted = False
    End Sub
    ''' <summary>
    ''' Rebuilding the geometry here is what keeps the halo and dot aligned with the new page
    ''' position.
    ''' </summary>
    Public Sub UpdateCoordinates_And_Recalibrate(ByVal ppntGraphCoords As PointF, ByVal ppntPageCoords As PointF)
        Me._pntCoordinate_GraphUnit = ppntGraphCoords
        Me._pntCoordinate_PageUnit = ppntPageCoords
        CreatePathsAndRegions()
        Me._blnIsHighlighted = False
    End Sub

    ''' <summary>
    ''' For a page position of (10, 20), the dot rectangle is (9, 19, 2, 2) and the halo ellipse is
    ''' bounded by (7, 17, 6, 6).
    ''' </summary>
    Private Sub CreatePathsAndRegions()
        Me._rectDataPointBoundingRect = New Drawing.RectangleF( _
             Me._pntCoordinate_PageUnit.X - (Me._szeDataPointSize.Width / 2), _
             Me._pntCoordinate_PageUnit.Y - (Me._szeDataPointSize.Height / 2), _
             Me._szeDataPointSize.Width, _
             Me._szeDataPointSize.Height)
        ' The old path and region are disposed before they are replaced, so GDI+ handles are not
        ' left to the finalizer on each move.
        Me._pthDataPointRegionPath.Dispose()
        If Me._rgnDataPointRegion IsNot Nothing Then Me._rgnDataPointRegion.Dispose()
        Me._pthDataPointRegionPath = New System.Drawing.Drawing2D.GraphicsPath
        ' The halo is a 6-unit circle centred on the page coordinate.
        Me._pthDataPointRegionPath.AddEllipse(New RectangleF( _
            Me._pntCoordinate_PageUnit.X - _sngDataPointRegionDiameter / 2, _
            Me._pntCoordinate_PageUnit.Y - _sngDataPointRegionDiameter / 2, _
            _sngDataPointRegionDiameter, _sngDataPointRegionDiameter))
        Me._rgnDataPointRegion = New Region(Me._pthDataPointRegionPath)
    End Sub

    ''' <summary>
    ''' Paints halo, then outline, then fill, so the solid dot always sits on top of its translucent
    ''' halo.
    ''' </summary>
    Public Sub Draw(ByVal gfx As Graphics)
        If _blnIsHidden Then Exit Sub
        Dim pen As Pen
        Dim brushPointPainting, brushRegionPainting As SolidBrush

        ''raised quality
        gfx.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        ' A pen of width 0 draws the thinnest line GDI+ allows, whatever the graphics transform.
        pen = New Pen(_clrDataPoint_Normal, 0)
        brushPointPainting = New SolidBrush(_clrDataPoint_Normal)
        brushRegionPainting = New SolidBrush(_clrDataPoint_Normal_Region)

        If Me.IsHighlighted Then
            pen.Color = _clrDataPoint_Highlight
            brushPointPainting.Color = _clrDataPoint_Highlight
            brushRegionPainting.Color = _clrDataPoint_Highlight_Region
        Else
            pen.Color = _clrDataPoint_Normal
            brushPointPainting.Color = _clrDataPoint_Normal
            brushRegionPainting.Color = _clrDataPoint_Normal_Region
        End If

        ' Fills the 6-unit halo region built in CreatePathsAndRegions, not the 2-unit dot.
        gfx.FillRegion(brushRegionPainting, Me._rgnDataPointRegion)
        gfx.DrawEllipse(pen, Me._rectDataPointBoundingRect)
        gfx.FillEllipse(brushPointPainting, Me._rectDataPointBoundingRect)
        pen.Dispose()
        brushPointPainting.Dispose()
        brushRegionPainting.Dispose()

    End Sub
    ''' <summary>
    ''' Ignores both Hidden and IsHighlighted and always uses the tracking colours.
    ''' </summary>
    Public Sub DrawAsTrackingDataPoint(ByVal gfx As Graphics)
        Dim pen As Pen
        Dim brushPointPainting, brushRegionPainting As SolidBrush

        ''raised quality
        gfx.SmoothingMode = Drawing2D.SmoothingMode.HighQuality

        pen = New Pen(_clrDataPoint_Tracking, 0)
        brushPointPainting = New SolidBrush(_clrDataPoint_Tracking)
        brushRegionPainting = New SolidBrush(_clrDataPoint_Tracking_Region)

        gfx.FillRegion(brushRegionPainting, Me._rgnDataPointRegion)
        gfx.DrawEllipse(pen, Me._rectDataPointBoundingRect)
        gfx.FillEllipse(brushPointPainting, Me._rectDataPointBoundingRect)
        pen.Dispose()
        brushPointPainting.Dispose()
        brushRegionPainting.Dispose()

    End Sub

    ''' <summary>
    ''' Orders only by graph X, so two points with the same X and different Y compare as 0, and any
    ''' point sorts after Nothing.
    ''' </summary>
    Public Function CompareTo(ByVal compareDataPoint As CChartDataPoint) As Integer Implements System.IComparable(Of CChartDataPoint).CompareTo
        If compareDataPoint Is Nothing Then
            Return 1
        Else
            Return Me._pntCoordinate_GraphUnit.X.CompareTo(compareDataPoint._pntCoordinate_GraphUnit.X)
        End If
    End Function

    Public Overrides Function ToString() As String
        ' Four decimals each, so a graph position of (1.5, 2) yields "1.5000, 2.0000", with the
        ' decimal separator taken from the current culture.
        Return Format(Me._pntCoordinate_GraphUnit.X, "0.0000") & ", " & Format(Me._pntCoordinate_GraphUnit.Y, "0.0000")
    End Function

    ''' <summary>
    ''' These colours take effect only on the next Draw call, since nothing here repaints the point.
    ''' </summary>
    Public Sub SetDarkModeColors()
        _clrDataPoint_Normal = Color.Orange
        _clrDataPoint_Normal_Region = Color.FromArgb(64, 255, 0, 0) '255=opaque, 0-5 = red value (ARGB)
        _clrDataPoint_Highlight = Color.Lime
        _clrDataPoint_Highlight_Region = Color.FromArgb(64, 0, 255, 0) '255=opaque, 0-5 = green value (ARGB)
        _clrDataPoint_Tracking = Color.Lime
        _clrDataPoint_Tracking_Region = Color.FromArgb(64, 0, 255, 0) '255=opaque, 0-5 = green value (ARGB)
    End Sub
    ''' <summary>
    ''' Sets the same values as the constructors, restoring the default look after dark mode.
    ''' </summary>
    Public Sub SetLightModeColors()
        _clrDataPoint_Normal = Color.Red
        _clrDataPoint_Normal_Region = Color.FromArgb(32, 255, 0, 0) '255=opaque, 0-5 = red value (ARGB)
        _clrDataPoint_Highlight = Color.Lime
        _clrDataPoint_Highlight_Region = Color.FromArgb(32, 0, 255, 0) '255=opaque, 0-5 = green value (ARGB)
        _clrDataPoint_Tracking = Color.DarkGreen
        _clrDataPoint_Tracking_Region = Color.FromArgb(32, 0, 255, 0) '255=opaque, 0-5 = green value (ARGB)
    End Sub
End Class
