Imports System.Runtime.InteropServices
Imports Microsoft.Reporting.WinForms
Imports System.Drawing.Printing
Imports System.Timers
Imports System.Data.SqlClient
Imports System.Threading
Imports System.ComponentModel

Imports Dundas.Gauges.WinControl
Imports Steema.TeeChart
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinTree
Imports System.Drawing.Drawing2D


<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Components added to this container are disposed together with it.
    ''' </summary>
    Private _components As System.ComponentModel.IContainer
    ''' <summary>
    ''' Public, so any code holding this form can read or set it directly. Nothing in the field
    ''' itself signals a change, so a reader sees only the last value written. It starts False.
    ''' </summary>
    Public frmSaveAsLoaded As Boolean
    ''' <summary>
    ''' The field belongs to each form instance rather than being Shared, so another form that sets
    ''' it needs a reference to this particular frmCurve.
    ''' </summary>
    Public frmNewUserLoaded As Boolean
    Public TimerTrigger As Boolean
    Public ACKTrigger As Boolean
    ''' <summary>
    ''' In VB.NET every name in a comma list takes the trailing type, so all four are Boolean and
    ''' start False.
    ''' </summary>
    Public BrakeACKTrigger1, BrakeACKTrigger2, BrakeACKTrigger3, BrakeNAK_ErrorTrigger As Boolean
    ''' <summary>
    ''' Like the Brake flags above, this is a Boolean that starts False. The 1 and 2 suffixes mark
    ''' separate fields rather than an array, so code cannot loop over them by index.
    ''' </summary>
    Public DataRateACKTrigger1 As Boolean
    Public DataRateACKTrigger2 As Boolean
    ''' <summary>
    ''' Both codes are Byte and start at 0.
    ''' </summary>
    Private BrakeAckCode1, BrakeAckCode2 As Byte
    ''' <summary>
    ''' WithEvents is what lets Handles clauses on this form bind to these fields. Assigning a new
    ''' object to such a field moves the handlers to it, assigning Nothing unhooks them, and
    ''' dropping the keyword breaks every Handles clause naming the field.
    ''' </summary>
    Friend WithEvents UltraPopupControlContainer1 As Infragistics.Win.Misc.UltraPopupControlContainer
    ''' <summary>
    ''' A ColumnHeader appears only when its ListView is in Details view. Its place in that
    ''' ListView's Columns collection decides where it is drawn, not the order of these fields.
    ''' </summary>
    Friend WithEvents Stage As System.Windows.Forms.ColumnHeader
    Friend WithEvents Time As System.Windows.Forms.ColumnHeader
    Friend WithEvents Speed As System.Windows.Forms.ColumnHeader
    Friend WithEvents Instruction As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label54 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtPESpeed As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents cboPEInstruction As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents btnNewStage As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSave As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnSaveAs As Infragistics.Win.Misc.UltraButton
    Friend WithEvents Label57 As System.Windows.Forms.Label
    Friend WithEvents txtDataColRate As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    ''' <summary>
    ''' Series fields such as Line1 to Line10 appear on a chart only after they are added to that
    ''' chart's Series collection. A field's name or position here does not tie it to any chart.
    ''' </summary>
    Friend WithEvents TChartWorkout As Steema.TeeChart.TChart
    Friend WithEvents chkSpeed As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkDistance As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkGraph1 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkGraph2 As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkLagAlarm As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    ''' <summary>
    ''' A ReportViewer shows a report only after its LocalReport has a report definition and data
    ''' sources and RefreshReport has been called.
    ''' </summary>
    Friend WithEvents ReportViewer1 As Microsoft.Reporting.WinForms.ReportViewer
    Friend WithEvents lblColorDistance As System.Windows.Forms.Label
    Friend WithEvents lblColorSpeed As System.Windows.Forms.Label
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents GaugeContainer1 As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents Line6 As Steema.TeeChart.Styles.Line
    Friend WithEvents Line7 As Steema.TeeChart.Styles.Line
    Friend WithEvents Line9 As Steema.TeeChart.Styles.Line
    Friend WithEvents Line10 As Steema.TeeChart.Styles.Line
    ''' <summary>
    ''' A TeeChart CursorTool draws a movable cursor over a chart and reports its position in axis
    ''' units, not pixels.
    ''' </summary>
    Friend WithEvents CursorTool1 As Steema.TeeChart.Tools.CursorTool
    Friend WithEvents Line1 As Steema.TeeChart.Styles.Line
    Friend WithEvents Line2 As Steema.TeeChart.Styles.Line
    Friend WithEvents Line4 As Steema.TeeChart.Styles.Line
    Friend WithEvents Line5 As Steema.TeeChart.Styles.Line
    Friend WithEvents CursorTool2 As Steema.TeeChart.Tools.CursorTool
    Friend WithEvents lblColorTargetSpeed As System.Windows.Forms.Label
    Friend WithEvents lblColorHeartRate As System.Windows.Forms.Label
    Friend WithEvents chkTargetSpeed As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkHeartRate As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents lblProgramNameG2 As System.Windows.Forms.Label
    Friend WithEvents lblProgramNameG1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents txtReportFooter As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents txtReportHeader As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents Label21 As Label
    Friend WithEvents Label17 As Label
    ''' <summary>
    ''' ShowDialog returns DialogResult.OK only when the user picks a file, so FileName means a
    ''' chosen file only after that result.
    ''' </summary>
    Friend WithEvents openReportFileDialog1 As OpenFileDialog
    ''' <summary>
    ''' TChart and Styles.Line resolve through Imports Steema.TeeChart, so they are the same types
    ''' as the fully qualified Steema.TeeChart.TChart and Steema.TeeChart.Styles.Line declared
    ''' above.
    ''' </summary>
    Friend WithEvents TChartReport As TChart
    Friend WithEvents Line15 As Styles.Line
    Friend WithEvents Line16 As Styles.Line
    Friend WithEvents Line18 As Styles.Line
    Friend WithEvents Line19 As Styles.Line
    Friend WithEvents lblUserNameG2 As Label
    Friend WithEvents lblUserNameG1 As Label
    ''' <summary>
    ''' DoWork runs on a pool thread and must not touch controls. ProgressChanged and
    ''' RunWorkerCompleted come back on the UI thread when RunWorkerAsync is called from it. Calling
    ''' RunWorkerAsync while IsBusy is True throws InvalidOperationException, and this holds for
    ''' every worker declared here.
    ''' </summary>
    Friend WithEvents BackgroundWorkerSave As System.ComponentModel.BackgroundWorker
    ''' <summary>
    ''' CancelAsync only sets CancellationPending. The DoWork handler has to poll that flag and stop
    ''' itself, otherwise the job runs to the end regardless.
    ''' </summary>
    Friend WithEvents BackgroundWorkerNoSave As System.ComponentModel.BackgroundWorker
    Friend WithEvents lblNotes As System.Windows.Forms.Label
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents lblDetailsName As System.Windows.Forms.Label
    Friend WithEvents lblProgDesc As System.Windows.Forms.Label
    Friend WithEvents Label59 As System.Windows.Forms.Label
    Friend WithEvents Label23 As System.Windows.Forms.Label
    Friend WithEvents lblProgSelectedName As System.Windows.Forms.Label
    ''' <summary>
    ''' An ActiveX control, so it lives on the form's STA UI thread. The MSComm control must be
    ''' registered on the machine before the form can be constructed.
    ''' </summary>
    Friend WithEvents ForceComm As AxMSCommLib.AxMSComm
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblEditDescription As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents lblEditProgramName As System.Windows.Forms.Label
    ''' <summary>
    ''' A serial port opens for one owner at a time, so this control and ForceComm cannot both hold
    ''' the same port open. Opening it a second time fails.
    ''' </summary>
    Friend WithEvents OptionsComm As AxMSCommLib.AxMSComm
    Friend WithEvents gaugeSpeedStatus As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents PrintGraphsDialog As PrintDialog
    ''' <summary>
    ''' Each TableAdapter fills and updates one table of CurveDBDataSet. Edits made through a
    ''' BindingSource reach the database only after EndEdit and the adapter's Update; until then
    ''' they live only in the dataset.
    ''' </summary>
    Friend WithEvents DataResultsBindingSource As BindingSource
    ''' <summary>
    ''' The field has the same name as its type. Visual Basic's rule for a member named like its own
    ''' type still lets CurveDBDataSet.ResultsRow and similar names below reach the nested types.
    ''' </summary>
    Friend WithEvents CurveDBDataSet As CurveDBDataSet
    ''' <summary>
    ''' Global. resolves the name from the root namespace, so these adapter types are found outside
    ''' Curve and a same-named type inside Curve cannot shadow them.
    ''' </summary>
    Friend WithEvents DataResultsTableAdapter As Global.DataResultsTableAdapter
    ''' <summary>
    ''' A BindingSource tracks one current row through Position. Controls bound to it follow that
    ''' row as Position moves.
    ''' </summary>
    Friend WithEvents RefUsersProgramsBindingSource As BindingSource
    Friend WithEvents RefUsersProgramsTableAdapter As Global.RefUsersProgramsTableAdapter
    Friend WithEvents ReportsBindingSource As BindingSource
    Friend WithEvents ReportsTableAdapter As Global.ReportsTableAdapter
    Friend WithEvents ResultsBindingSource As BindingSource
    Friend WithEvents ResultsTableAdapter As Global.ResultsTableAdapter
    Friend WithEvents StagesBindingSource As BindingSource
    Friend WithEvents StagesTableAdapter As Global.StagesTableAdapter
    Friend WithEvents UsersBindingSource As BindingSource
    Friend WithEvents UsersTableAdapter As Global.UsersTableAdapter
    Friend WithEvents WorkoutsBindingSource As BindingSource
    Friend WithEvents WorkoutsTableAdapter As Global.WorkoutsTableAdapter
    Friend WithEvents btnGlobalTabClose As Infragistics.Win.Misc.UltraButton
    ''' <summary>
    ''' Visual Basic's = and &lt;&gt; treat Nothing and an empty String as equal, so comparing this
    ''' field with "" gives True before any assignment. A member call such as .Length on it throws
    ''' until it is assigned.
    ''' </summary>
    Private _cachedText As String
    ''' <summary>
    ''' A Splitter resizes the control docked just before it in docking order. Changing the z-order
    ''' of these panels changes which panel the splitter drags.
    ''' </summary>
    Friend WithEvents pnlLeft As System.Windows.Forms.Panel
    Friend WithEvents UltraExplorerBarContainerControl1 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents splitter1 As System.Windows.Forms.Splitter
    Friend WithEvents pnlRight As System.Windows.Forms.Panel
    Friend WithEvents tabMainCtl As Infragistics.Win.UltraWinTabControl.UltraTabControl
    ''' <summary>
    ''' Controls on a shared controls page appear on every tab of their tab control, so such a
    ''' control is not owned by any single tab page.
    ''' </summary>
    Friend WithEvents UltraTabSharedControlsPage1 As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tabDashBoardPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabProgEditorPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabGraphsPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabReportsPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents tabOptionsPage As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents lblWork As System.Windows.Forms.Label
    Friend WithEvents cboWork As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblSpeed As System.Windows.Forms.Label
    Friend WithEvents cboSpeed As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents LblDist As System.Windows.Forms.Label
    Friend WithEvents cboDistance As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents UltraExplorerBarContainerControl2 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    ''' <summary>
    ''' Each UltraToolbarsDockArea holds the toolbars docked to one edge of the form and works with
    ''' the toolbars manager.
    ''' </summary>
    Friend WithEvents _MainForm_Toolbars_Dock_Area_Bottom As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _MainForm_Toolbars_Dock_Area_Left As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _MainForm_Toolbars_Dock_Area_Right As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents _MainForm_Toolbars_Dock_Area_Top As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea1 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea2 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents UltraToolbarsDockArea3 As Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea
    Friend WithEvents exbarUsersPane As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents exbarNavigationBar As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents treeUserTree As Infragistics.Win.UltraWinTree.UltraTree
    ''' <summary>
    ''' Images in an ImageList are found by index or key. Inserting an image ahead of others shifts
    ''' every reference that uses an index.
    ''' </summary>
    Friend WithEvents ImageListUserCollection As System.Windows.Forms.ImageList
    Friend WithEvents fileToolbarsManager As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents UltraExplorerBarContainerControl4 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents lblUserSelectedName As System.Windows.Forms.Label
    Friend WithEvents lbFilelDetails As System.Windows.Forms.Label
    Friend WithEvents lblUserLastLogIn As System.Windows.Forms.Label
    Friend WithEvents StatusBar As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
    Friend WithEvents UltraExplorerBarContainerControl5 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl7 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl8 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents lblDateModified As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents treePrograms As Infragistics.Win.UltraWinTree.UltraTree
    Friend WithEvents UltraExplorerBarContainerControl3 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl6 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl9 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl10 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl11 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl13 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl14 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl15 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl17 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents UltraExplorerBarContainerControl18 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents lblDistSplitUnits As System.Windows.Forms.Label
    Friend WithEvents exbarProgramsPane As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents exbarWorkoutPane As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents exbarEditorPane As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents exbarGraphsPane As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents exbarReportsPane As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
    Friend WithEvents SharedWorkoutTabCtl As Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage
    Friend WithEvents tabctrlWorkout As Infragistics.Win.UltraWinTabControl.UltraTabControl
    Friend WithEvents TabPagePrograms As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents TabPagePace As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents TabPageManual As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
    Friend WithEvents gaugePaceState As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents ledDist As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents ledWork As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents ledSpeed As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblWork2 As System.Windows.Forms.Label
    Friend WithEvents Label34 As System.Windows.Forms.Label
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents lblUnitTime2 As System.Windows.Forms.Label
    Friend WithEvents Label28 As System.Windows.Forms.Label
    Friend WithEvents lblUnitTime As System.Windows.Forms.Label
    Friend WithEvents lblUnitSpeed As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnStop As Infragistics.Win.Misc.UltraButton
    Friend WithEvents btnStart As Infragistics.Win.Misc.UltraButton
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Label27 As System.Windows.Forms.Label
    Friend WithEvents lblTextStageTimeDist As System.Windows.Forms.Label
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents Label35 As System.Windows.Forms.Label
    Friend WithEvents UltraExplorerBarContainerControl12 As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl
    Friend WithEvents lblStageNumber As System.Windows.Forms.Label
    Friend WithEvents lblStageCommand As System.Windows.Forms.Label
    Friend WithEvents lblStageSpeed As System.Windows.Forms.Label
    Friend WithEvents lblStageTimeDist As System.Windows.Forms.Label
    Friend WithEvents lblUnitDistance1 As System.Windows.Forms.Label
    Friend WithEvents lblUnitSpeed1 As System.Windows.Forms.Label
    Friend WithEvents gaugeSpeed As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents txtboxDist As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtboxSpeed As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents UltraNumericEditor1 As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents txtboxWork As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents groupboxStopWorkoutMarkers As System.Windows.Forms.GroupBox
    Friend WithEvents gaugeTime As Dundas.Gauges.WinControl.GaugeContainer
    ''' <summary>
    ''' Replacing PictureBox.Image does not dispose the image it held before.
    ''' </summary>
    Friend WithEvents picRunner As System.Windows.Forms.PictureBox
    Friend WithEvents PanelGraph As System.Windows.Forms.Panel
    Friend WithEvents UltraGridBagLayoutManager1 As Infragistics.Win.Misc.UltraGridBagLayoutManager
    Friend WithEvents TGraph1 As Steema.TeeChart.TChart
    Friend WithEvents TGraph2 As Steema.TeeChart.TChart
    Friend WithEvents gaugePaceDist As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents gaugeWork As Dundas.Gauges.WinControl.GaugeContainer
    Friend WithEvents lblUnitWork1 As System.Windows.Forms.Label
    Friend WithEvents lblUnitWork As System.Windows.Forms.Label
    Friend WithEvents txtboxHR As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    ''' <summary>
    ''' A System.Timers.Timer raises Elapsed on a thread-pool thread unless SynchronizingObject is
    ''' set. A handler that touches controls must marshal to the UI thread. Elapsed can also overlap
    ''' itself when a handler runs longer than the interval.
    ''' </summary>
    Friend WithEvents MainTimer As System.Timers.Timer
    Friend WithEvents btnOptionsApply As Infragistics.Win.Misc.UltraButton
    Friend WithEvents chkSpeedEnter As System.Windows.Forms.CheckBox

    ''' <summary>
    ''' Same threading rule as MainTimer: Elapsed arrives on a pool thread unless
    ''' SynchronizingObject is set.
    ''' </summary>
    Friend WithEvents tmrDemoMode As System.Timers.Timer
    Friend WithEvents chkboxHR As System.Windows.Forms.CheckBox
    Friend WithEvents chkboxWork As System.Windows.Forms.CheckBox
    Friend WithEvents chkboxSpeed As System.Windows.Forms.CheckBox
    Friend WithEvents chkboxDist As System.Windows.Forms.CheckBox
    Friend WithEvents chkboxTime As System.Windows.Forms.CheckBox
    ''' <summary>
    ''' A HelpProvider keeps help settings per control, set through calls such as SetHelpKeyword and
    ''' SetShowHelp. Pressing F1 on a control with no settings shows no help from it.
    ''' </summary>
    Friend WithEvents hpAdvancedCHM As System.Windows.Forms.HelpProvider
    ''' <summary>
    ''' One ToolTip serves many controls. Each control's text is stored with SetToolTip and read
    ''' back with GetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip

    ''' <summary>
    ''' Because each loading job has its own worker, a report load and a graph load can run at the
    ''' same time. Two jobs on one worker cannot.
    ''' </summary>
    Friend WithEvents BackgroundWorkerLoadReport As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorkerLoadGraphs As System.ComponentModel.BackgroundWorker

    Friend WithEvents BackgroundWorkerDeleteResult As System.ComponentModel.BackgroundWorker
    Friend WithEvents BackgroundWorkerOpenPaceWorkout As System.ComponentModel.BackgroundWorker

    Friend WithEvents txtTreeLabelEditor As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents lblUnitSpeed2 As Label
    ''' <summary>
    ''' GaugeContainer resolves through Imports Dundas.Gauges.WinControl, so it is the same type
    ''' spelled out in full for gaugeSpeed and the led fields above.
    ''' </summary>
    Friend WithEvents ledTime As GaugeContainer
    ''' <summary>
    ''' DateTimePicker.Value always carries a date part along with the time. Setting it outside the
    ''' MinDate to MaxDate range throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents txtboxTime As DateTimePicker
    Friend WithEvents lblNextStageTimeDist As Label
    Friend WithEvents Label19 As Label
    ''' <summary>
    ''' BackgroundWorker resolves through Imports System.ComponentModel, so it is the same type as
    ''' the fully qualified workers above.
    ''' </summary>
    Friend WithEvents BackgroundWorkerStopWorkout As BackgroundWorker
    Friend WithEvents BackgroundWorkerStartWorkout As BackgroundWorker
    Friend WithEvents BackgroundWorkerSetSamp As BackgroundWorker
    Friend WithEvents BackgroundWorkerExportCSV As BackgroundWorker
    ''' <summary>
    ''' A SaveFileDialog only returns a chosen path. The file is created or overwritten by whatever
    ''' code later writes to FileName.
    ''' </summary>
    Friend WithEvents ExportSaveFileDialog As SaveFileDialog
    Friend WithEvents Label10 As Label
    Friend WithEvents Label60 As Label
    Friend WithEvents chkTargetSpeedRep As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkHeartRateRep As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents Label64 As Label
    Friend WithEvents Label65 As Label
    Friend WithEvents chkDistanceRep As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents chkSpeedRep As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents txtDistSplits As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents chkDistSplits As Infragistics.Win.UltraWinEditors.UltraCheckEditor
    Friend WithEvents TChartMain As TChart
    ''' <summary>
    ''' FastLine draws a plain line with fewer options than Line, which suits series that hold many
    ''' points.
    ''' </summary>
    Friend WithEvents FastLine1 As Styles.FastLine
    Friend WithEvents FastLine2 As Styles.FastLine
    Friend WithEvents Area1 As Styles.Area
    Friend WithEvents Area2 As Styles.Area
    Friend WithEvents GroupBox6 As GroupBox
    Friend WithEvents Label3 As Label
    Friend WithEvents txtExportCsv As Infragistics.Win.UltraWinEditors.UltraTextEditor
    ''' <summary>
    ''' SelectedPath holds the chosen folder only after ShowDialog returns OK. A cancelled dialog
    ''' leaves the previous value in place.
    ''' </summary>
    Friend WithEvents FolderBrowserDialog1 As FolderBrowserDialog
    Friend WithEvents ledMETs As GaugeContainer
    Friend WithEvents lblUnitMets As Label
    Friend WithEvents Label8 As Label
    Friend WithEvents ledPace As GaugeContainer
    Friend WithEvents Label7 As Label
    Friend WithEvents lblUnitPace As Label
    Friend WithEvents Label14 As Label
    Friend WithEvents cboWeight As Infragistics.Win.UltraWinEditors.UltraComboEditor
    Friend WithEvents lblForce As Label
    Friend WithEvents cboPace As Infragistics.Win.UltraWinEditors.UltraComboEditor

    Friend WithEvents lblUnitDistance As System.Windows.Forms.Label
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents txtPEDistance As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Distance As System.Windows.Forms.ColumnHeader
    Friend WithEvents GroupBox14 As GroupBox
    Friend WithEvents lblUnitWork2 As Label
    Friend WithEvents strStatTotalCalories As Label
    Friend WithEvents strStatTotalDistance As Label
    Friend WithEvents strStatTotalTime As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents Label20 As Label
    Friend WithEvents lblProgTypeTxt As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents lblWorkoutTypeText As Label
    Friend WithEvents lblWorkoutType As Label
    Friend WithEvents Area3 As Styles.Area
    Friend WithEvents chtPEChart As Steema.TeeChart.TChart
    ''' <summary>
    ''' A masked edit holds text shaped by its mask, while a DateTimePicker's Value is already a
    ''' Date. Reading a time from each of these two inputs therefore takes different parsing.
    ''' </summary>
    Friend WithEvents txtPETimePik As DateTimePicker
    Friend WithEvents txtPETimePik11 As Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit
    ''' <summary>
    ''' CheckedChanged fires whenever Checked changes, including when code sets it, not only when
    ''' the user clicks.
    ''' </summary>
    Friend WithEvents chkAutoSave As CheckBox
    Friend WithEvents chkCountDown As CheckBox
    Friend WithEvents chkboxGroupMode As CheckBox
    Friend WithEvents GroupBox16 As GroupBox
    Friend WithEvents Label46 As Label
    Friend WithEvents chkAutoStart As CheckBox
    Friend WithEvents chkEnableGroupMode As CheckBox
    ''' <summary>
    ''' Same threading rule as MainTimer: Elapsed arrives on a pool thread unless
    ''' SynchronizingObject is set.
    ''' </summary>
    Friend WithEvents tmrKeyFobDetect As Timers.Timer
    Friend WithEvents BackgroundWorkerKeyFob As BackgroundWorker
    Friend WithEvents txtWeight As Infragistics.Win.UltraWinEditors.UltraNumericEditor
    Friend WithEvents Label67 As Label
    Friend WithEvents lblUnitWeight As Label
    Friend WithEvents GroupBox15 As GroupBox
    ''' <summary>
    ''' Each dialog instance keeps its own Filter and FileName settings, separate from
    ''' openReportFileDialog1.
    ''' </summary>
    Friend WithEvents OpenDatabaseFileDialog As OpenFileDialog
    Friend WithEvents GroupBox7 As GroupBox
    ''' <summary>
    ''' RadioButtons with the same parent container uncheck each other automatically while AutoCheck
    ''' is on, so at most one in that group is checked.
    ''' </summary>
    Friend WithEvents rbLocalDB As RadioButton
    Friend WithEvents rbServerDB As RadioButton
    Friend WithEvents gbxServerInf As GroupBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    ''' <summary>
    ''' Masking a TextBox with PasswordChar or UseSystemPasswordChar changes only what is drawn.
    ''' Text still returns the typed characters as a plain String.
    ''' </summary>
    Friend WithEvents txtPasswordDB As TextBox
    Friend WithEvents txtUserNameDB As TextBox
    Friend WithEvents txtTestConnection As Button
    Friend WithEvents Label26 As Label
    Friend WithEvents txtServerName As Infragistics.Win.UltraWinEditors.UltraTextEditor
    Friend WithEvents NetResize1 As Softgroup.NetResize.NetResize
    Friend WithEvents chkTimeDist As CheckBox
    ''' <summary>
    ''' Boolean fields start False, so each flag here reads as not set until code assigns it.
    ''' </summary>
    Private _isTimeBased As Boolean
    Private _isBusy As Boolean
    Private _closedByValidation As Boolean
    ''' <summary>
    ''' Starts as Nothing until assigned.
    ''' </summary>
    Public MyForceDBConnectionString As String
    ''' <summary>
    ''' A ReportDataSource is matched to a report's dataset by Name. If the names differ, the report
    ''' gets no data from that source.
    ''' </summary>
    Private _reportViewerPrint As Microsoft.Reporting.WinForms.ReportViewer
    Private _reportDataSource As Microsoft.Reporting.WinForms.ReportDataSource
    Private IsPaused As Boolean
    ''' <summary>
    ''' Single keeps about seven significant digits. Near a total of 10,000 the gap between adjacent
    ''' values is about 0.001, so adding a step smaller than about 0.0005 leaves the total
    ''' unchanged.
    ''' </summary>
    Private _distanceTotal As Single
    ''' <summary>
    ''' Date fields start at Date.MinValue, so subtracting one from the current time before it is
    ''' set yields a span of thousands of years.
    ''' </summary>
    Private SegmentStart As Date
    Private _splitTimes As TimeSpan()
    ''' <summary>
    ''' Seconds held as a Single lose precision as they grow. Near 86,400 (one day) adjacent Single
    ''' values are 2^-7, about 0.0078 s, apart.
    ''' </summary>
    Private PreviousTimeSeconds As Single
    ''' <summary>
    ''' Subtracting two Date values gives a TimeSpan counted in 100 ns ticks. DateTime.Now, however,
    ''' advances in steps of the system clock, commonly 10 to 16 ms, so short spans round to those
    ''' steps.
    ''' </summary>
    Private LastTick As Date
    ''' <summary>
    ''' Starts at TimeSpan.Zero until assigned.
    ''' </summary>
    Private ElapsedTime As TimeSpan
    ''' <summary>
    ''' Integer fields start at 0, so this holds 0 until assigned.
    ''' </summary>
    Private LoggedInUserId As Integer
    Private _allUsersNode As Infragistics.Win.UltraWinTree.UltraTreeNode
    Private ScaleY As Single
    Private RandomGrade As Single
    Private RandomPace As Single
    Private OffsetX As Single
    ''' <summary>
    ''' An equality test between a Single time and a threshold like this can miss by rounding, while
    ''' a &gt;= test still fires.
    ''' </summary>
    Private NextGradeChangeTime As Single
    Private NextPaceChangeTime As Single
    Private NextHeartRateChangeTime As Single
    Private MeanA As Single
    Private WorkIncrement As Single
    Private MeanB As Single
    ''' <summary>
    ''' Adding 0.1 to a Single ten times gives about 1.0000001 rather than 1, because 0.1 has no
    ''' exact binary form. A counter built by repeated adding drifts in the same way.
    ''' </summary>
    Private ElapsedSecondsCounter As Single
    Private _isCapturingInput As Boolean
    Private _capturedInput As String
    Friend WithEvents UltraTree_DropHightLight_DrawFilter As TreeDrawFilter
    Private _dragOffset As Single
    ''' <summary>
    ''' BitBlt below passes this field as the destination, so whatever bitmap it holds at call time
    ''' receives the copy. A Bitmap holds GDI+ resources that Dispose releases before garbage
    ''' collection would.
    ''' </summary>
    Private CaptureBitmap As System.Drawing.Bitmap
    Private IsBelowTarget As Boolean
    Private IsRunning As Boolean
    ''' <summary>
    ''' Friend, so other code in the same assembly can read or set it.
    ''' </summary>
    Friend IsCommReady As Boolean
    ''' <summary>
    ''' Typed as a whole DataResults table, not a single row.
    ''' </summary>
    Private _activeDataRow As CurveDBDataSet.DataResultsDataTable
    ''' <summary>
    ''' Qualifying with frmCurve names types nested in this class. Code elsewhere refers to them as
    ''' frmCurve.UnitSettings and so on.
    ''' </summary>
    Friend Units As frmCurve.UnitSettings
    Friend Data As frmCurve.CurveData
    ''' <summary>
    ''' An array's length is fixed once it is allocated. ReDim Preserve resizes it by copying into a
    ''' new array.
    ''' </summary>
    Friend _curveItems As frmCurve.CurveData()
    Friend Options As frmCurve.DisplayOptions
    Friend _errorLogger As ErrorReporter
    Private _lastSelectedItem As Object
    Private _deviceStatus As Integer
    Private _isDeviceConnected As Boolean
    Private AudioEnabled As Boolean
    ''' <summary>
    ''' A DataView reads its table live. Rows added, changed or deleted in the table show through at
    ''' once, filtered by RowFilter and ordered by Sort.
    ''' </summary>
    Private _workoutDataView As System.Data.DataView
    Friend SelectedWorkoutId As Integer
    Private _pendingStageNumber As Integer
    Friend FirmwareVersion As String
    Private IsReady As Boolean
    Friend HasPendingEdit As Boolean
    Friend SelectedNodeKey As Integer
    Private _logInForm As frmLogInUser
    Private _isDataLoaded As Boolean
    Private _previousTabKey As String
    ''' <summary>
    ''' Protected, unlike the fields around it, so a class derived from this form can reach it.
    ''' </summary>
    Protected theUltraExplorerBarCreationFilter As ExplorerBarCreationFilter
    Private _registry As NGSRegistry.clsNGSRegistry
    Private LastReading As Single
    Private CurrentLabel As String
    Private PeakValue As Single
    Private CaloriesPerSample As Single
    Private MaxValue As Single
    ''' <summary>
    ''' A Short ranges from -32768 to 32767. Under Visual Basic's default checking, assigning a
    ''' value outside that range raises OverflowException.
    ''' </summary>
    Private _stageCommandCode As Short
    Private Baseline As Single
    Private _heartRateValue As Integer
    Private _workRateValue As Single
    Private _speedSetpoint As Single
    Private _distanceSetpoint As Single
    Private _paceSetpoint As Single
    Private _targetWeight As Single
    Private _samplingInterval As Single
    Private IsRecording As Boolean
    Private DataResultsId As Integer
    Private SecondaryDataResultsId As Integer
    Private SampleIndex As Integer
    ''' <summary>
    ''' After a typed row is deleted and AcceptChanges runs, the row becomes Detached, and reading
    ''' its fields then throws RowNotInTableException.
    ''' </summary>
    Private _currentResult As CurveDBDataSet.ResultsRow
    Private _resultRows As CurveDBDataSet.ResultsRow()
    Private CursorX As Double
    Private _cursorXValue As Double
    ''' <summary>
    ''' Array fields start as Nothing; indexing one before it is allocated throws
    ''' NullReferenceException.
    ''' </summary>
    Private PrimaryValues As Double()
    Private LabelValues As Double()
    Private RawValues As Double()
    Private Labels As String()
    Private CurrentIndex As Integer
    Private PrimaryTotal As Single
    Private RawValue As Single
    ''' <summary>
    ''' A Double keeps about 15 to 16 significant digits, so sums of seconds stay exact to far below
    ''' a microsecond even for millions of seconds.
    ''' </summary>
    Private _totalTime As Double
    Private _elapsedTotal As Double
    Private _workoutDescription As String
    Private PrimaryWeights As Single()
    Private SecondaryWeights As Single()
    Private _paceSeries As Single()
    Private _commandSeries As Short()
    Private TotalValue As Single
    Private _calorieSeries As Single()
    Private _chartDistances As Double()
    Private _chartSpeeds As Double()
    Private _chartHeartRates As Double()
    Private _chartWork As Double()
    Private _paces As Double()
    Private _heartRateDataSeries As Double()
    ''' <summary>
    ''' Public and Boolean like the flags at the top, so any code holding the form can set it.
    ''' </summary>
    Public NegStateWavPlayerActiveFlag As Boolean
    Private _nodeTextBeforeEdit As String
    Private DeviceDescription As String
    Private DeviceIndex As Integer
    ''' <summary>
    ''' Callers can both replace this public array and change its elements in place. Either change
    ''' is seen by every other holder of the same reference.
    ''' </summary>
    Public mybyte As Byte()
    ''' <summary>
    ''' Visual Basic checks integer overflow by default, so incrementing this UShort past 65535
    ''' raises OverflowException instead of wrapping to 0.
    ''' </summary>
    Private _frameCounter As UShort
    ''' <summary>
    ''' Same 65535 ceiling as the frame counter: with default overflow checking, one more increment
    ''' throws.
    ''' </summary>
    Private _frameErrorCount As UShort
    ''' <summary>
    ''' An index outside 0 to Length - 1 of the array it is used with throws
    ''' IndexOutOfRangeException.
    ''' </summary>
    Private _parseIndex As Integer
    Private _bufferOffset As Integer
    Private _pendingBytes As Byte()
    Friend _deviceIndex As Integer
    ''' <summary>
    ''' A String, the same type FT_ListDevices fills through its ByRef buffer.
    ''' </summary>
    Friend _deviceSerial As String
    Private _comPortKey As String
    Private _deviceHandle As Integer
    Private _tickCount As Long
    Private _ftdiStatus As Short
    Private _ftdiFlags As Short
    Private _ftdiErrors As Short
    Private _targetPace As Single
    Private _lastCommand As String
    Private _rxStateCode As Short
    Private _txStateCode As Short
    Private _ackStateCode As Short
    Private _forceTarget As Single
    Private _resistanceValue As Single
    Private _dragValue As Single
    Friend _speedFactor As Single
    Friend _paceFactor As Single
    ''' <summary>
    ''' A ListViewItem can belong to only one ListView at a time. Adding one that is still in a list
    ''' throws ArgumentException, while Clone gives an item that is free to add elsewhere.
    ''' </summary>
    Private _copiedItem As System.Windows.Forms.ListViewItem
    Friend WithEvents kbHook As KeyboardHook

    ''' <summary>
    ''' Lists the FTDI devices through the stand-in for the driver (stubs/NativeMethods.vb): the
    ''' serial number of device deviceNumber comes back in buffer with 0, or FT_DEVICE_NOT_FOUND (2)
    ''' when there is no such device.
    ''' </summary>
    Friend Shared Function FT_ListDevices(ByVal deviceNumber As Integer, ByRef buffer As String, ByVal flags As Integer) As Integer
        ' Shared, so it can be called without a form instance. The ByRef buffer is passed straight
        ' through, so the serial number written by NativeMethods.FT_ListDevices lands in the
        ' caller's variable. deviceNumber and flags are forwarded unchanged, and the status code
        ' comes back as is.
        Return NativeMethods.FT_ListDevices(deviceNumber, buffer, flags)
    End Function

    ''' <summary>
    ''' Copies what the screen shows of tabPageGraphFD into CaptureBitmap, the source and
    ''' destination of the one caller (CaptureScreenToBitmap, with SourceCopy); .NET cannot turn the
    ''' device contexts it passes back into them.
    ''' </summary>
    Private Function BitBlt(ByVal hDestDC As IntPtr, ByVal x As Integer, ByVal y As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hSrcDC As IntPtr, ByVal xSrc As Integer, ByVal ySrc As Integer, ByVal dwRop As Integer) As Long
        ' Only the offsets and sizes are forwarded, and the result widens to Long. The copy always
        ' goes from tabPageGraphFD into CaptureBitmap, so changing where the image lands means
        ' changing CaptureBitmap itself.
        Return NativeMethods.BitBlt(CaptureBitmap, x, y, nWidth, nHeight, tabPageGraphFD, xSrc, ySrc)
    End Function

    ''' <summary>Not called; sends nothing.</summary>
    Friend Shared Function SendMessageA(ByVal hwnd As Integer, ByVal wMsg As Integer, ByVal wParam As Integer, ByVal lParam As Integer) As Integer
        ' Every caller gets 0 back, whatever the arguments.
        Return 0
    End Function

    ''' <summary>
    ''' Blocks the calling thread for the given milliseconds. On the UI thread no painting, input or
    ''' UI-synchronized events are handled meanwhile.
    ''' </summary>
    Friend Shared Function Sleep(ByVal dwMilliseconds As Integer) As Integer
        ' Thread.Sleep(0) only gives up the rest of the time slice, and -1 (Timeout.Infinite)
        ' blocks forever. Any other negative value throws ArgumentOutOfRangeException.
        System.Threading.Thread.Sleep(dwMilliseconds)
        ' Returns 0 in every case, so the result tells the caller nothing.
        Return 0
    End Function

    ''' <summary>
    ''' Stands in for the call that injects synthetic mouse input; no input is injected here.
    ''' </summary>
    Friend Shared Function mouse_event(ByVal dwFlags As Integer, ByVal dx As Integer, ByVal dy As Integer, ByVal cButtons As Integer, ByVal dwExtraInfo As Integer) As Integer
        ' Every call returns 0, so code relying on a simulated click or move sees no effect.
        Return 0
    End Function

    ''' <summary>Not called; changes no menu.</summary>
    Private Shared Function DeleteMenu(ByVal hMenu As IntPtr, ByVal nPosition As Integer, ByVal wFlags As Integer) As Integer
        ' Returns 0 for any menu handle, position or flags.
        Return 0
    End Function

    ''' <summary>Not called; returns no menu.</summary>
    Private Shared Function GetSystemMenu(ByVal hWnd As IntPtr, ByVal bRevert As Boolean) As IntPtr
        ' IntPtr.Zero is the usual no-handle value, so any check on this result against it takes
        ' the no-handle branch.
        Return IntPtr.Zero
    End Function
End Class
