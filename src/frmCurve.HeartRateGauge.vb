' Adds one publicly visible Dundas gauge container field to the form's partial class.
#Region " Imports "

Imports Infragistics.Win.Misc
Imports Infragistics.Win.UltraWinEditors
Imports Dundas.Gauges.WinControl
Imports Steema.TeeChart

#End Region

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

#Region " Variables Declaration "

    ''' <summary>
    ''' WithEvents lets form methods attach with Handles; assigning another container moves those
    ''' handlers to it.
    ''' </summary>
    Public WithEvents HeartRateGauge As GaugeContainer

#End Region

End Class
