' Declares the form's controls and components as Friend WithEvents fields, so other code in the
' same assembly can reach them, and any handler with a Handles clause on one of them is wired up
' when the field is assigned. The fields cover a check box, a path text editor, labels, two group
' boxes, save-file and folder dialogs, a chart with two fast-line and two area series, a timer and
' three background workers.
Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

#Region "Variables Locales"

#Region "Controles Principales"

#Region "UltaWinToolBar"

#End Region

#Region "UltraWinStatusBar"

#End Region

#Region "UltraWinToolBar"

#End Region

#Region "Paneles"

    Friend WithEvents FirstCheck As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' System.Timers.Timer raises Elapsed on a thread-pool thread unless its SynchronizingObject is
    ''' set, so an Elapsed handler that touches this form's controls must marshal back to the UI
    ''' thread.
    ''' </summary>
    Friend WithEvents RefreshTimer As System.Timers.Timer
    Friend WithEvents HelpHints As System.Windows.Forms.HelpProvider
    Friend WithEvents ToolTipHints As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' A BackgroundWorker runs DoWork off the UI thread. ProgressChanged and RunWorkerCompleted are
    ''' raised on the thread that called RunWorkerAsync when that thread has a UI synchronization
    ''' context, so controls should be updated only from those two events.
    ''' </summary>
    Friend WithEvents FirstWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents PathTextEditor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents ThirdLabel As System.Windows.Forms.Label
    Friend WithEvents SixthWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SeventhWorker As System.ComponentModel.BackgroundWorker
    Friend WithEvents SaveDialog As System.Windows.Forms.SaveFileDialog
    Friend WithEvents FourthLabel As System.Windows.Forms.Label
    Friend WithEvents FifthLabel As System.Windows.Forms.Label
    Friend WithEvents SixthLabel As System.Windows.Forms.Label
    Friend WithEvents SeventhLabel As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning a new object to any of these WithEvents fields detaches Handles-bound handlers
    ''' from the old object and attaches them to the new one, so a chart, series or control should
    ''' be replaced through its field.
    ''' </summary>
    Friend WithEvents ResultChart As Steema.TeeChart.TChart
    Friend WithEvents FirstLineSeries As Steema.TeeChart.Styles.FastLine
    Friend WithEvents SecondLineSeries As Steema.TeeChart.Styles.FastLine
    Friend WithEvents FirstAreaSeries As Steema.TeeChart.Styles.Area
    Friend WithEvents SecondAreaSeries As Steema.TeeChart.Styles.Area
    Friend WithEvents OptionsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents EighthLabel As System.Windows.Forms.Label
    Friend WithEvents FolderDialog As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents NinthLabel As System.Windows.Forms.Label
    Friend WithEvents TenthLabel As System.Windows.Forms.Label
    Friend WithEvents EleventhLabel As System.Windows.Forms.Label
    Friend WithEvents ThirteenthLabel As System.Windows.Forms.Label
    Friend WithEvents FourteenthLabel As System.Windows.Forms.Label
    Friend WithEvents SixteenthLabel As System.Windows.Forms.Label
    Friend WithEvents ResultColumn As System.Windows.Forms.ColumnHeader
    Friend WithEvents DetailsGroup As System.Windows.Forms.GroupBox
    Friend WithEvents SeventeenthLabel As System.Windows.Forms.Label
    Friend WithEvents EighteenthLabel As System.Windows.Forms.Label
    Friend WithEvents NineteenthLabel As System.Windows.Forms.Label
    Friend WithEvents TwentiethLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyFirstLabel As System.Windows.Forms.Label
    Friend WithEvents TwentySecondLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyThirdLabel As System.Windows.Forms.Label
    Friend WithEvents TwentyFifthLabel As System.Windows.Forms.Label
#End Region

#Region "UltraWinExplorerBar"

#End Region

#Region "UltraWinTab"

#End Region

#Region "UltraWinTree"

#End Region

#Region "UltraWinMaskedEdit"

#End Region

#Region "UltraGrid"

#End Region

#Region "UltraCalendarCombo"

#End Region

#Region "UltraWinScheduleInfo"

#End Region

#Region "UltraLabels"

#End Region

#End Region

#Region "Variables"

#End Region

#End Region

End Class
