Partial Class frmMain
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblRefTemp As System.Windows.Forms.Label
    Friend WithEvents ResistanceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents MenuItem_3_DP As ToolStripMenuItem
    Friend WithEvents MenuItem_4_DP As ToolStripMenuItem
    Friend WithEvents MenuItem_5_DP As ToolStripMenuItem
    Friend WithEvents MenuItem_6_DP As ToolStripMenuItem
    Friend WithEvents MenuItem_7_DP As ToolStripMenuItem
    Friend WithEvents MenuItem_8_DP As ToolStripMenuItem
    Friend WithEvents Label1 As Label
    Friend WithEvents txtOperatingTempVal As TextBox
    Friend WithEvents txtCoefficientVal As TextBox
    Friend WithEvents txtRefTempVal As TextBox
    Friend WithEvents txtConductivityVal As TextBox
    Friend WithEvents txtResistivityVal As TextBox
    Friend WithEvents MenuItem_CalculateTCR As ToolStripMenuItem
    Friend WithEvents MenuItem_BackgroundColourDefault As ToolStripMenuItem
    Friend WithEvents MenuItem_BackgroundColourCustom As ToolStripMenuItem
    Friend WithEvents CheckCollectionToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents Label2 As Label

    Friend WithEvents ToolStripMenuItem_DeleteSettingsFileOnExit As ToolStripMenuItem
    Friend WithEvents _chartGraphicsSurface As CChartGraphicsSurface
    Friend WithEvents btnLargeChart As Button
    Friend WithEvents chkShowGrid As CheckBox
    Friend WithEvents nudBorderLeft As NumericUpDown
    Friend WithEvents lblBorderLeft As Label
    Friend WithEvents lblBorderBottom As Label
    Friend WithEvents nudBorderBottom As NumericUpDown
    Friend WithEvents chkTracking As CheckBox
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents GraphShowDatapointsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GraphSetStartingResistanceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents CalculateLAt04ResistanceToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GraphShowTextRegionsToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents chkTDRMode As CheckBox
    Friend WithEvents chkDarkMode As CheckBox
    Friend WithEvents txtCalculatedImpedance As TextBox
    Friend WithEvents lblCalculatedImpedance2 As Label
    Friend WithEvents lblCalculatedImpedance1 As Label
    Friend WithEvents txtResistanceResult_TwoTrack As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label3 As Label
    Friend WithEvents btnTDRViewHelp As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents GraphShowDebugDataToolStripMenuItem As ToolStripMenuItem
    Friend WithEvents GroupBox2 As GroupBox
    Friend WithEvents btnYScaleUp As Button
    Friend WithEvents btnYScaleDown As Button
    Friend WithEvents MyToolTip As ToolTip

    Public ReadOnly Property TRCPlusEngineRef As CTRCPlus_Engine
        Get
            Return _TRCPlusEngine
        End Get
    End Property
End Class
