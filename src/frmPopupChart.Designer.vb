<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPopupChart
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me._chartGraphicsSurface = New TRCPlus.CChartGraphicsSurface()
        Me.SuspendLayout()
        '
        '_chartGraphicsSurface
        '
        Me._chartGraphicsSurface.Alt_TDR_Mode = False
        Me._chartGraphicsSurface.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me._chartGraphicsSurface.BackColor = System.Drawing.SystemColors.ActiveCaption
        Me._chartGraphicsSurface.BorderBottom = 15.0!
        Me._chartGraphicsSurface.BorderLeft = 20.0!
        Me._chartGraphicsSurface.CurrentZoomValue = 1.0!
        Me._chartGraphicsSurface.Cursor = System.Windows.Forms.Cursors.Default
        Me._chartGraphicsSurface.DebugShowMouseAndGraphData = False
        Me._chartGraphicsSurface.Location = New System.Drawing.Point(12, 12)
        Me._chartGraphicsSurface.Name = "_chartGraphicsSurface"
        Me._chartGraphicsSurface.ShowDebugTextRects = False
        Me._chartGraphicsSurface.ShowGridLines = False
        Me._chartGraphicsSurface.ShowTrackingDataPoint = False
        Me._chartGraphicsSurface.Size = New System.Drawing.Size(1329, 657)
        Me._chartGraphicsSurface.TabIndex = 0
        Me._chartGraphicsSurface.TickCountX = 0
        Me._chartGraphicsSurface.TickCountY = 0
        Me._chartGraphicsSurface.TickSpacingX_GraphUnits = 1.0!
        Me._chartGraphicsSurface.TickSpacingY_GraphUnits = 1.0!
        Me._chartGraphicsSurface.Units = TRCPlus.mConstants.eUNITS.Thou_Mils
        Me._chartGraphicsSurface.XAxis_RangeMax_GraphUnits = 10.0R
        Me._chartGraphicsSurface.XAxis_RangeMin_GraphUnits = 0.0R
        Me._chartGraphicsSurface.YAxis_RangeMax_GraphUnits = 5.0R
        Me._chartGraphicsSurface.YAxis_RangeMin_GraphUnits = 0.0R
        Me._chartGraphicsSurface.YAxisLabelName = "Resistance  Ω"
        '
        'frmPopupChart
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1353, 681)
        Me.Controls.Add(Me._chartGraphicsSurface)
        Me.DoubleBuffered = True
        Me.MinimizeBox = False
        Me.MinimumSize = New System.Drawing.Size(1369, 720)
        Me.Name = "frmPopupChart"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents _chartGraphicsSurface As CChartGraphicsSurface

End Class
