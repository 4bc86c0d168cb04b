''' <summary>
''' Popup form that holds a chart surface, set through a property, and asks it to recalibrate its
''' data point coordinates whenever the form resizes after first being shown.
''' </summary>
Public Class frmPopupChart
    ''' <summary>
    ''' Stays False until Shown fires, so Load and resize events raised during initial layout skip
    ''' recalibration.
    ''' </summary>
    Dim _blnFormLoaded As Boolean = False

    Private Sub frmPopupChart_Load(sender As Object, e As EventArgs) Handles Me.Load
        If _blnFormLoaded Then
            _chartGraphicsSurface.RecalibrateDataPointCoordinates()

        End If


    End Sub

    Private Sub frmPopupChart_Resize(sender As Object, e As EventArgs) Handles Me.Resize
        If _blnFormLoaded Then

            _chartGraphicsSurface.RecalibrateDataPointCoordinates()
        End If
    End Sub

    Private Sub frmPopupChart_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        _blnFormLoaded = True

    End Sub

    Public Property ChartGraphicsSurface As CChartGraphicsSurface
        Get

            Return _chartGraphicsSurface
        End Get
        Set(value As CChartGraphicsSurface)
            _chartGraphicsSurface = value
        End Set


    End Property
End Class
