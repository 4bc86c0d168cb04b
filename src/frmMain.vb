' Designer-generated half of the main form that disposes its component container and holds four
' Region fields with four matching Boolean highlight flags as form state.
Option Explicit On

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmMain
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Only an explicit Dispose call releases components, and the Nothing check covers a
            ' form with no designer components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Kept in Finally so the base form is still disposed if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

#Region "Global Variables"


    Private _region_W2 As Drawing.Region
    Private _region_W1 As Drawing.Region
    Private _region_T1 As Drawing.Region
    Private _region_LL As Drawing.Region


    Private _blnHighlightRegionW2 As Boolean
    Private _blnHighlightRegionW1 As Boolean
    Private _blnHighlightRegionT1 As Boolean
    Private _blnHighlightRegionLL As Boolean

#End Region

End Class
