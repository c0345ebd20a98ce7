Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Disposes the components container and the form's controls.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso _components IsNot Nothing Then
                _components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' Makes the controls, components, data set, adapters, logger and registry object that the
    ''' parts use, lays them out, and hooks each handler to its event.
    ''' </summary>
    Private Sub InitializeComponent()
        Me._components = New System.ComponentModel.Container()
        Me.HeartRateGauge = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.docToPrint = New System.Drawing.Printing.PrintDocument()
        Me.listProgEditor = New DragNDrop.DragAndDropListView()
        Me.UltraPopupControlContainer1 = New Infragistics.Win.Misc.UltraPopupControlContainer()
        Me.Stage = New System.Windows.Forms.ColumnHeader()
        Me.Time = New System.Windows.Forms.ColumnHeader()
        Me.Speed = New System.Windows.Forms.ColumnHeader()
        Me.Instruction = New System.Windows.Forms.ColumnHeader()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.txtPESpeed = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.cboPEInstruction = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.btnNewStage = New Infragistics.Win.Misc.UltraButton()
        Me.btnSave = New Infragistics.Win.Misc.UltraButton()
        Me.btnSaveAs = New Infragistics.Win.Misc.UltraButton()
        Me.Label57 = New System.Windows.Forms.Label()
        Me.txtDataColRate = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.TChartWorkout = New Steema.TeeChart.TChart()
        Me.chkSpeed = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkDistance = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkGraph1 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkGraph2 = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkLagAlarm = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.ReportViewer1 = New Microsoft.Reporting.WinForms.ReportViewer()
        Me.lblColorDistance = New System.Windows.Forms.Label()
        Me.lblColorSpeed = New System.Windows.Forms.Label()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.GaugeContainer1 = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.Line6 = New Steema.TeeChart.Styles.Line()
        Me.Line7 = New Steema.TeeChart.Styles.Line()
        Me.Line9 = New Steema.TeeChart.Styles.Line()
        Me.Line10 = New Steema.TeeChart.Styles.Line()
        Me.CursorTool1 = New Steema.TeeChart.Tools.CursorTool()
        Me.Line1 = New Steema.TeeChart.Styles.Line()
        Me.Line2 = New Steema.TeeChart.Styles.Line()
        Me.Line4 = New Steema.TeeChart.Styles.Line()
        Me.Line5 = New Steema.TeeChart.Styles.Line()
        Me.CursorTool2 = New Steema.TeeChart.Tools.CursorTool()
        Me.lblColorTargetSpeed = New System.Windows.Forms.Label()
        Me.lblColorHeartRate = New System.Windows.Forms.Label()
        Me.chkTargetSpeed = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkHeartRate = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.lblProgramNameG2 = New System.Windows.Forms.Label()
        Me.lblProgramNameG1 = New System.Windows.Forms.Label()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.txtReportFooter = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.txtReportHeader = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.openReportFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.TChartReport = New Steema.TeeChart.TChart()
        Me.Line15 = New Steema.TeeChart.Styles.Line()
        Me.Line16 = New Steema.TeeChart.Styles.Line()
        Me.Line18 = New Steema.TeeChart.Styles.Line()
        Me.Line19 = New Steema.TeeChart.Styles.Line()
        Me.lblUserNameG2 = New System.Windows.Forms.Label()
        Me.lblUserNameG1 = New System.Windows.Forms.Label()
        Me.BackgroundWorkerSave = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerNoSave = New System.ComponentModel.BackgroundWorker()
        Me.lblNotes = New System.Windows.Forms.Label()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.lblDetailsName = New System.Windows.Forms.Label()
        Me.lblProgDesc = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblProgSelectedName = New System.Windows.Forms.Label()
        Me.ForceComm = New AxMSCommLib.AxMSComm()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.lblEditDescription = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.lblEditProgramName = New System.Windows.Forms.Label()
        Me.OptionsComm = New AxMSCommLib.AxMSComm()
        Me.gaugeSpeedStatus = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.PrintGraphsDialog = New System.Windows.Forms.PrintDialog()
        Me.DataResultsBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.CurveDBDataSet = New Curve.CurveDBDataSet()
        Me.DataResultsTableAdapter = New Global.DataResultsTableAdapter()
        Me.RefUsersProgramsBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.RefUsersProgramsTableAdapter = New Global.RefUsersProgramsTableAdapter()
        Me.ReportsBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.ReportsTableAdapter = New Global.ReportsTableAdapter()
        Me.ResultsBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.ResultsTableAdapter = New Global.ResultsTableAdapter()
        Me.StagesBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.StagesTableAdapter = New Global.StagesTableAdapter()
        Me.UsersBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.UsersTableAdapter = New Global.UsersTableAdapter()
        Me.WorkoutsBindingSource = New System.Windows.Forms.BindingSource(Me._components)
        Me.WorkoutsTableAdapter = New Global.WorkoutsTableAdapter()
        Me.btnGlobalTabClose = New Infragistics.Win.Misc.UltraButton()
        Me.pnlLeft = New System.Windows.Forms.Panel()
        Me.UltraExplorerBarContainerControl1 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.splitter1 = New System.Windows.Forms.Splitter()
        Me.pnlRight = New System.Windows.Forms.Panel()
        Me.tabMainCtl = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.UltraTabSharedControlsPage1 = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.tabDashBoardPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tabProgEditorPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tabGraphsPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tabReportsPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.tabOptionsPage = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.lblWork = New System.Windows.Forms.Label()
        Me.cboWork = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblSpeed = New System.Windows.Forms.Label()
        Me.cboSpeed = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.LblDist = New System.Windows.Forms.Label()
        Me.cboDistance = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.UltraExplorerBarContainerControl2 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me._MainForm_Toolbars_Dock_Area_Bottom = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._MainForm_Toolbars_Dock_Area_Left = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._MainForm_Toolbars_Dock_Area_Right = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me._MainForm_Toolbars_Dock_Area_Top = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea1 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea2 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.UltraToolbarsDockArea3 = New Infragistics.Win.UltraWinToolbars.UltraToolbarsDockArea()
        Me.exbarUsersPane = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.exbarNavigationBar = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.treeUserTree = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.ImageListUserCollection = New System.Windows.Forms.ImageList()
        Me.fileToolbarsManager = New Infragistics.Win.UltraWinToolbars.UltraToolbarsManager(Me._components)
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.UltraExplorerBarContainerControl4 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lblUserSelectedName = New System.Windows.Forms.Label()
        Me.lbFilelDetails = New System.Windows.Forms.Label()
        Me.lblUserLastLogIn = New System.Windows.Forms.Label()
        Me.StatusBar = New Infragistics.Win.UltraWinStatusBar.UltraStatusBar()
        Me.UltraExplorerBarContainerControl5 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.UltraExplorerBarContainerControl7 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.UltraExplorerBarContainerControl8 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lblDateModified = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.treePrograms = New Infragistics.Win.UltraWinTree.UltraTree()
        Me.UltraExplorerBarContainerControl3 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.UltraExplorerBarContainerControl6 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.UltraExplorerBarContainerControl9 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.UltraExplorerBarContainerControl10 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.UltraExplorerBarContainerControl11 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.UltraExplorerBarContainerControl13 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.UltraExplorerBarContainerControl14 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.UltraExplorerBarContainerControl15 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.UltraExplorerBarContainerControl17 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.UltraExplorerBarContainerControl18 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lblDistSplitUnits = New System.Windows.Forms.Label()
        Me.exbarProgramsPane = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.exbarWorkoutPane = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.exbarEditorPane = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.exbarGraphsPane = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.exbarReportsPane = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar()
        Me.SharedWorkoutTabCtl = New Infragistics.Win.UltraWinTabControl.UltraTabSharedControlsPage()
        Me.tabctrlWorkout = New Infragistics.Win.UltraWinTabControl.UltraTabControl()
        Me.TabPagePrograms = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.TabPagePace = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.TabPageManual = New Infragistics.Win.UltraWinTabControl.UltraTabPageControl()
        Me.gaugePaceState = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.ledDist = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.ledWork = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.ledSpeed = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lblWork2 = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.lblUnitTime2 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.lblUnitTime = New System.Windows.Forms.Label()
        Me.lblUnitSpeed = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnStop = New Infragistics.Win.Misc.UltraButton()
        Me.btnStart = New Infragistics.Win.Misc.UltraButton()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.lblTextStageTimeDist = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.UltraExplorerBarContainerControl12 = New Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarContainerControl()
        Me.lblStageNumber = New System.Windows.Forms.Label()
        Me.lblStageCommand = New System.Windows.Forms.Label()
        Me.lblStageSpeed = New System.Windows.Forms.Label()
        Me.lblStageTimeDist = New System.Windows.Forms.Label()
        Me.lblUnitDistance1 = New System.Windows.Forms.Label()
        Me.lblUnitSpeed1 = New System.Windows.Forms.Label()
        Me.gaugeSpeed = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.txtboxDist = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtboxSpeed = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.UltraNumericEditor1 = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.txtboxWork = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.groupboxStopWorkoutMarkers = New System.Windows.Forms.GroupBox()
        Me.gaugeTime = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.picRunner = New System.Windows.Forms.PictureBox()
        Me.PanelGraph = New System.Windows.Forms.Panel()
        Me.UltraGridBagLayoutManager1 = New Infragistics.Win.Misc.UltraGridBagLayoutManager()
        Me.TGraph1 = New Steema.TeeChart.TChart()
        Me.TGraph2 = New Steema.TeeChart.TChart()
        Me.gaugePaceDist = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.gaugeWork = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.lblUnitWork1 = New System.Windows.Forms.Label()
        Me.lblUnitWork = New System.Windows.Forms.Label()
        Me.txtboxHR = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.MainTimer = New System.Timers.Timer()
        Me.btnOptionsApply = New Infragistics.Win.Misc.UltraButton()
        Me.chkSpeedEnter = New System.Windows.Forms.CheckBox()
        Me.tmrDemoMode = New System.Timers.Timer()
        Me.chkboxHR = New System.Windows.Forms.CheckBox()
        Me.chkboxWork = New System.Windows.Forms.CheckBox()
        Me.chkboxSpeed = New System.Windows.Forms.CheckBox()
        Me.chkboxDist = New System.Windows.Forms.CheckBox()
        Me.chkboxTime = New System.Windows.Forms.CheckBox()
        Me.hpAdvancedCHM = New System.Windows.Forms.HelpProvider()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me._components)
        Me.BackgroundWorkerLoadReport = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerLoadGraphs = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerDeleteResult = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerOpenPaceWorkout = New System.ComponentModel.BackgroundWorker()
        Me.txtTreeLabelEditor = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.lblUnitSpeed2 = New System.Windows.Forms.Label()
        Me.ledTime = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.txtboxTime = New System.Windows.Forms.DateTimePicker()
        Me.lblNextStageTimeDist = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.BackgroundWorkerStopWorkout = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerStartWorkout = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerSetSamp = New System.ComponentModel.BackgroundWorker()
        Me.BackgroundWorkerExportCSV = New System.ComponentModel.BackgroundWorker()
        Me.ExportSaveFileDialog = New System.Windows.Forms.SaveFileDialog()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.chkTargetSpeedRep = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkHeartRateRep = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.Label65 = New System.Windows.Forms.Label()
        Me.chkDistanceRep = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.chkSpeedRep = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.txtDistSplits = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.chkDistSplits = New Infragistics.Win.UltraWinEditors.UltraCheckEditor()
        Me.TChartMain = New Steema.TeeChart.TChart()
        Me.FastLine1 = New Steema.TeeChart.Styles.FastLine()
        Me.FastLine2 = New Steema.TeeChart.Styles.FastLine()
        Me.Area1 = New Steema.TeeChart.Styles.Area()
        Me.Area2 = New Steema.TeeChart.Styles.Area()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtExportCsv = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.FolderBrowserDialog1 = New System.Windows.Forms.FolderBrowserDialog()
        Me.ledMETs = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.lblUnitMets = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.ledPace = New Dundas.Gauges.WinControl.GaugeContainer()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.lblUnitPace = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.cboWeight = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblForce = New System.Windows.Forms.Label()
        Me.cboPace = New Infragistics.Win.UltraWinEditors.UltraComboEditor()
        Me.lblUnitDistance = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.txtPEDistance = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.Distance = New System.Windows.Forms.ColumnHeader()
        Me.GroupBox14 = New System.Windows.Forms.GroupBox()
        Me.lblUnitWork2 = New System.Windows.Forms.Label()
        Me.strStatTotalCalories = New System.Windows.Forms.Label()
        Me.strStatTotalDistance = New System.Windows.Forms.Label()
        Me.strStatTotalTime = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.lblProgTypeTxt = New System.Windows.Forms.Label()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.lblWorkoutTypeText = New System.Windows.Forms.Label()
        Me.lblWorkoutType = New System.Windows.Forms.Label()
        Me.Area3 = New Steema.TeeChart.Styles.Area()
        Me.chtPEChart = New Steema.TeeChart.TChart()
        Me.txtPETimePik = New System.Windows.Forms.DateTimePicker()
        Me.txtPETimePik11 = New Infragistics.Win.UltraWinMaskedEdit.UltraMaskedEdit()
        Me.chkAutoSave = New System.Windows.Forms.CheckBox()
        Me.chkCountDown = New System.Windows.Forms.CheckBox()
        Me.chkboxGroupMode = New System.Windows.Forms.CheckBox()
        Me.GroupBox16 = New System.Windows.Forms.GroupBox()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.chkAutoStart = New System.Windows.Forms.CheckBox()
        Me.chkEnableGroupMode = New System.Windows.Forms.CheckBox()
        Me.tmrKeyFobDetect = New System.Timers.Timer()
        Me.BackgroundWorkerKeyFob = New System.ComponentModel.BackgroundWorker()
        Me.txtWeight = New Infragistics.Win.UltraWinEditors.UltraNumericEditor()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.lblUnitWeight = New System.Windows.Forms.Label()
        Me.GroupBox15 = New System.Windows.Forms.GroupBox()
        Me.OpenDatabaseFileDialog = New System.Windows.Forms.OpenFileDialog()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.rbLocalDB = New System.Windows.Forms.RadioButton()
        Me.rbServerDB = New System.Windows.Forms.RadioButton()
        Me.gbxServerInf = New System.Windows.Forms.GroupBox()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.txtPasswordDB = New System.Windows.Forms.TextBox()
        Me.txtUserNameDB = New System.Windows.Forms.TextBox()
        Me.txtTestConnection = New System.Windows.Forms.Button()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.txtServerName = New Infragistics.Win.UltraWinEditors.UltraTextEditor()
        Me.NetResize1 = New Softgroup.NetResize.NetResize()
        Me.chkTimeDist = New System.Windows.Forms.CheckBox()
        Me.UltraTree_DropHightLight_DrawFilter = New TreeDrawFilter()
        Me.kbHook = New KeyboardHook()
        Me._errorLogger = New ErrorReporter()
        Me._registry = New NGSRegistry.clsNGSRegistry()
        Me.theUltraExplorerBarCreationFilter = New ExplorerBarCreationFilter()

        ' Fields that the parts declare under a second name hold the same object.
        Me.FirstCheck = Me.chkSpeedEnter
        Me.RefreshTimer = Me.tmrDemoMode
        Me.HelpHints = Me.hpAdvancedCHM
        ' The program's help file, beside Curve.exe.
        Me.hpAdvancedCHM.HelpNamespace = System.IO.Path.Combine(My.Application.Info.DirectoryPath, "Curve.htm")
        Me.ToolTipHints = Me.ToolTip1
        Me.FirstWorker = Me.BackgroundWorkerLoadReport
        Me.PathTextEditor = Me.txtTreeLabelEditor
        Me.ThirdLabel = Me.Label19
        Me.SixthWorker = Me.BackgroundWorkerStartWorkout
        Me.SeventhWorker = Me.BackgroundWorkerSetSamp
        Me.SaveDialog = Me.ExportSaveFileDialog
        Me.FourthLabel = Me.Label10
        Me.FifthLabel = Me.Label60
        Me.SixthLabel = Me.Label64
        Me.SeventhLabel = Me.Label65
        Me.ResultChart = Me.TChartMain
        Me.FirstLineSeries = Me.FastLine1
        Me.SecondLineSeries = Me.FastLine2
        Me.FirstAreaSeries = Me.Area1
        Me.SecondAreaSeries = Me.Area2
        Me.OptionsGroup = Me.GroupBox6
        Me.EighthLabel = Me.Label3
        Me.FolderDialog = Me.FolderBrowserDialog1
        Me.NinthLabel = Me.lblUnitMets
        Me.TenthLabel = Me.Label8
        Me.EleventhLabel = Me.Label7
        Me.ThirteenthLabel = Me.Label14
        Me.FourteenthLabel = Me.lblForce
        Me.SixteenthLabel = Me.Label16
        Me.ResultColumn = Me.Distance
        Me.DetailsGroup = Me.GroupBox14
        Me.SeventeenthLabel = Me.lblUnitWork2
        Me.EighteenthLabel = Me.strStatTotalCalories
        Me.NineteenthLabel = Me.strStatTotalDistance
        Me.TwentiethLabel = Me.strStatTotalTime
        Me.TwentyFirstLabel = Me.Label33
        Me.TwentySecondLabel = Me.Label36
        Me.TwentyThirdLabel = Me.Label20
        Me.TwentyFifthLabel = Me.Label37
        Me.timePicker = Me.txtPETimePik
        Me.timeMaskedEdit = Me.txtPETimePik11
        Me.autoSaveCheckBox = Me.chkAutoSave
        Me.captionLabel = Me.Label46
        Me.autoStartCheckBox = Me.chkAutoStart
        Me.keyFobTimer = Me.tmrKeyFobDetect
        Me.openDatabaseDialog = Me.OpenDatabaseFileDialog
        Me.databaseGroupBox = Me.GroupBox7
        Me.localDbRadioButton = Me.rbLocalDB
        Me.dbPasswordTextBox = Me.txtPasswordDB
        Me.dbUserNameTextBox = Me.txtUserNameDB
        Me.testConnectionButton = Me.txtTestConnection
        Me.serverNameEditor = Me.txtServerName
        Me.netResize = Me.NetResize1
        Me.dropHighlightFilter = Me.UltraTree_DropHightLight_DrawFilter
        Me.keyboardHook = Me.kbHook

        ' Data: the data set, its binding sources and the adapters.
        Me.CurveDBDataSet.DataSetName = "CurveDBDataSet"
        Me.DataResultsBindingSource.DataSource = Me.CurveDBDataSet
        Me.DataResultsBindingSource.DataMember = Me.CurveDBDataSet.GetDataResultsTable().TableName
        Me.RefUsersProgramsBindingSource.DataSource = Me.CurveDBDataSet
        Me.RefUsersProgramsBindingSource.DataMember = Me.CurveDBDataSet.GetRefUsersProgramsTable().TableName
        Me.ReportsBindingSource.DataSource = Me.CurveDBDataSet
        Me.ReportsBindingSource.DataMember = Me.CurveDBDataSet.GetReportsTable().TableName
        Me.ResultsBindingSource.DataSource = Me.CurveDBDataSet
        Me.ResultsBindingSource.DataMember = Me.CurveDBDataSet.GetResultsTable().TableName
        Me.StagesBindingSource.DataSource = Me.CurveDBDataSet
        Me.StagesBindingSource.DataMember = Me.CurveDBDataSet.GetStagesTable().TableName
        Me.UsersBindingSource.DataSource = Me.CurveDBDataSet
        Me.UsersBindingSource.DataMember = Me.CurveDBDataSet.GetUsersTable().TableName
        Me.WorkoutsBindingSource.DataSource = Me.CurveDBDataSet
        Me.WorkoutsBindingSource.DataMember = Me.CurveDBDataSet.GetProgramsTable().TableName
        Me.DataResultsTableAdapter.ClearBeforeFill = True
        Me.RefUsersProgramsTableAdapter.ClearBeforeFill = True
        Me.ReportsTableAdapter.ClearBeforeFill = True
        Me.ResultsTableAdapter.ClearBeforeFill = True
        Me.StagesTableAdapter.ClearBeforeFill = True
        Me.UsersTableAdapter.ClearBeforeFill = True
        Me.WorkoutsTableAdapter.ClearBeforeFill = True

        ' Timers raise Elapsed on the form's thread; they start when the code enables them.
        Me.MainTimer.SynchronizingObject = Me
        Me.MainTimer.Enabled = False
        Me.tmrDemoMode.SynchronizingObject = Me
        Me.tmrDemoMode.Enabled = False
        Me.tmrKeyFobDetect.SynchronizingObject = Me
        Me.tmrKeyFobDetect.Enabled = False

        ' Charts and their series.
        Me.TGraph1.Series.Add(Me.Line6)
        Me.TGraph1.Series.Add(Me.Line7)
        Me.TGraph1.Series.Add(Me.Line9)
        Me.TGraph1.Series.Add(Me.Line10)
        Me.CursorTool1.Chart = Me.TGraph1
        Me.TGraph2.Series.Add(Me.Line1)
        Me.TGraph2.Series.Add(Me.Line2)
        Me.TGraph2.Series.Add(Me.Line4)
        Me.TGraph2.Series.Add(Me.Line5)
        Me.CursorTool2.Chart = Me.TGraph2
        Me.TChartReport.Series.Add(Me.Line15)
        Me.TChartReport.Series.Add(Me.Line16)
        Me.TChartReport.Series.Add(Me.Line18)
        Me.TChartReport.Series.Add(Me.Line19)
        Me.TChartMain.Series.Add(Me.FastLine1)
        Me.TChartMain.Series.Add(Me.FastLine2)
        Me.TChartMain.Series.Add(Me.Area1)
        Me.TChartMain.Series.Add(Me.Area2)
        Me.chtPEChart.Series.Add(Me.Area3)
        Me.TChartWorkout.Series.Add(New Steema.TeeChart.Styles.Area())
        Me.TChartWorkout.Series.Add(New Steema.TeeChart.Styles.Line())

        ' The program editor's stage list.
        Me.listProgEditor.View = View.Details
        Me.listProgEditor.FullRowSelect = True
        Me.listProgEditor.Columns.AddRange(New ColumnHeader() {Me.Stage, Me.Time, Me.Speed, Me.Distance, Me.Instruction})
        Me.listProgEditor.Size = New Size(420, 300)
        ' The stage time is read and written as text of two-digit fields at fixed places (hh:mm:ss).
        Me.txtPETimePik.Format = DateTimePickerFormat.Custom
        Me.txtPETimePik.CustomFormat = "HH:mm:ss"

        ' Trees: the users tree and the programs tree.
        ' The tree images are not in the files: blank placeholders, one for each index the code reads (0 to 4).
        For index As Integer = 0 To 4
            Me.ImageListUserCollection.Images.Add(AudioResources.BlankImage())
        Next
        Me.treeUserTree.ImageList = Me.ImageListUserCollection
        Me.treeUserTree.Size = New Size(220, 260)
        Me.treePrograms.ImageList = Me.ImageListUserCollection
        Me.treePrograms.Size = New Size(220, 260)
        ' The programs tree's one root: expanding it (or F5) fills it with the programs.
        Me.treePrograms.Nodes.Add("Programs", "Programs")

        ' Main tabs: dashboard, program editor, graphs, reports, options. A tab's key is the key of
        ' its navigation group.
        Me.tabMainCtl.Dock = DockStyle.Fill
        Me.tabMainCtl.Tabs.Add(StringTable.Lookup(-1736378517), "  Program  ").TabPage = Me.tabDashBoardPage
        Me.tabMainCtl.Tabs.Add(StringTable.Lookup(-1736387289), "  Editor  ").TabPage = Me.tabProgEditorPage
        Me.tabMainCtl.Tabs.Add(StringTable.Lookup(-1736388462), "  Graphs  ").TabPage = Me.tabGraphsPage
        Me.tabMainCtl.Tabs.Add(StringTable.Lookup(-1736412246), "  Reports  ").TabPage = Me.tabReportsPage
        Me.tabMainCtl.Tabs.Add(c.cfTab1, "  Options  ").TabPage = Me.tabOptionsPage
        Me.btnGlobalTabClose.Dock = DockStyle.Top
        Me.pnlRight.Controls.Add(Me.btnGlobalTabClose)

        ' The workout tabs on the dashboard: program stages, pace, manual limits.
        Me.tabctrlWorkout.Size = New Size(420, 220)
        Me.tabctrlWorkout.Tabs.Add(StringTable.Lookup(-1736382159), "Program").TabPage = Me.TabPagePrograms
        Me.tabctrlWorkout.Tabs.Add(StringTable.Lookup(-1736382195), "Pace").TabPage = Me.TabPagePace
        Me.tabctrlWorkout.Tabs.Add(StringTable.Lookup(-1736382173), "Manual").TabPage = Me.TabPageManual

        ' Status bar panels.
        Me.StatusBar.Dock = DockStyle.Bottom
        Me.StatusBar.MinimumSize = New Size(0, 22)
        Me.StatusBar.Panels.Add(StringTable.Lookup(-1736391751))
        Me.StatusBar.Panels.Add(c.PbHisStatusBarCheckEditor2)
        Me.StatusBar.Panels.Add("FirstTab")
        Me.StatusBar.Panels.Add("UpperGraph")
        Me.StatusBar.Panels.Add("WorkoutName")
        Me.StatusBar.Panels.Add("runtime")

        ' Toolbars and their tools, keyed as HandleToolClick and the parts compare them.
        Me.fileToolbarsManager.Toolbars.Add("Menubar")
        Me.fileToolbarsManager.Toolbars.Add("ToolbarGeneral")
        Me.fileToolbarsManager.Toolbars.Add("URLListToolbar")
        Me.fileToolbarsManager.Toolbars.Add("UpgradeToolbar")
        Me.fileToolbarsManager.Toolbars.Add(StringTable.Lookup(-1736378545))
        Me.fileToolbarsManager.Toolbars.Add(StringTable.Lookup(-1736378605))
        ' The general toolbar holds the common tools; the menu bar every other tool HandleToolClick
        ' handles, and About.
        Dim generalTools As String() = {"New workout", "Open workout", "Delete workout", "Run", "Interrupt run", "Open result", "Delete result", "Help"}
        For Each toolKey As String In New String() {"New workout", "Open workout", "Workout properties", "Delete workout", "Remove program", "Insert step", "Remove step", "Run", "Interrupt run", "New result", "Open result", "Delete result", "Rename node", "Rename RA Node", "Rename Results Node", "Help Topics", "Help Contents", "Help Index", "Help", "About", "RA", "FA", "GA", "LAP", "PTA", "SA", "DNS", "SS", "PP", "SC", "Model Sample", "SaveSampleAs", "New folder", "New task", "New Samples", "New Models", "Model Sequence", "Sequence Sample", "Results Sample"}
            Me.fileToolbarsManager.Tools.Add(New Infragistics.Win.UltraWinToolbars.ButtonTool(toolKey))
            If Array.IndexOf(generalTools, toolKey) < 0 Then Me.fileToolbarsManager.Toolbars("Menubar").Tools.AddTool(toolKey)
        Next
        For Each toolId As Integer In New Integer() {-1736378440, -1736378443, -1736378480, -1736378483, -1736379925, -1736380110, -1736380121, -1736380155, -1736380168, -1736380180, -1736380202, -1736380240, -1736380253, -1736380312, -1736380337, -1736380359, -1736380398}
            Me.fileToolbarsManager.Tools.Add(New Infragistics.Win.UltraWinToolbars.ButtonTool(StringTable.Lookup(toolId)))
        Next
        For Each toolKey As String In generalTools
            Me.fileToolbarsManager.Toolbars("ToolbarGeneral").Tools.AddTool(toolKey)
        Next

        ' Navigation bar: one group per main tab (same key), and the users and programs group.
        Me.exbarNavigationBar.Dock = DockStyle.Fill
        Me.exbarNavigationBar.Groups.Add(StringTable.Lookup(-1736378395), "Users").Container = Me.UltraExplorerBarContainerControl1
        Me.exbarNavigationBar.Groups.Add(StringTable.Lookup(-1736378517), "Program").Container = Me.UltraExplorerBarContainerControl2
        Me.exbarNavigationBar.Groups.Add(StringTable.Lookup(-1736387289), "Editor").Container = Me.UltraExplorerBarContainerControl3
        Me.exbarNavigationBar.Groups.Add(StringTable.Lookup(-1736388462), "Graphs").Container = Me.UltraExplorerBarContainerControl4
        Me.exbarNavigationBar.Groups.Add(StringTable.Lookup(-1736412246), "Reports").Container = Me.UltraExplorerBarContainerControl5
        Me.exbarNavigationBar.Groups.Add(StringTable.Lookup(-1736378810), "Options").Container = Me.UltraExplorerBarContainerControl6
        ' A navigation bar shows the active group's pane only.
        For Each navigationGroup As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBarGroup In Me.exbarNavigationBar.Groups
            navigationGroup.Expanded = False
        Next
        Me.exbarNavigationBar.ActiveGroup = Me.exbarNavigationBar.Groups(0)
        Me.exbarNavigationBar.ActiveGroup.Expanded = True

        ' The pane bars in the navigation groups, with the item keys their ItemClick handlers compare.
        With Me.exbarUsersPane.Groups.Add(StringTable.Lookup(-1736384016), "Users")
            For Each itemId As Integer In New Integer() {-1736380121, -1736380359, -1736380398, -1736384156, -1736384172, -1736384253, -1736384273, -1736384435, -1736384451, -1736382511, -1736382590, -1736378499}
                .Items.Add(StringTable.Lookup(itemId), StringTable.Lookup(itemId))
            Next
        End With
        Me.exbarUsersPane.Groups.Add(StringTable.Lookup(-1736384108), "Details")
        With Me.exbarProgramsPane.Groups.Add(StringTable.Lookup(-1736383657), "Programs")
            For Each itemId As Integer In New Integer() {-1736383803, -1736383846, -1736384156, -1736384172, -1736383911}
                .Items.Add(StringTable.Lookup(itemId), StringTable.Lookup(itemId))
            Next
            .Items.Add("itemChangePassword", "itemChangePassword")
        End With
        Me.exbarProgramsPane.Groups.Add(StringTable.Lookup(-1736384108), "Details")
        With Me.exbarWorkoutPane.Groups.Add(StringTable.Lookup(-1736381428), "Program")
            For Each itemId As Integer In New Integer() {-1736378499, -1736381323, -1736381352, -1736383601}
                .Items.Add(StringTable.Lookup(itemId), StringTable.Lookup(itemId))
            Next
            For Each itemKey As String In New String() {"Clear", c.grpTabConfigGroup1, c.grpTabConfigGroup2, c.grpTabProgramsGroup1, "More"}
                .Items.Add(itemKey, itemKey)
            Next
        End With
        Me.exbarWorkoutPane.Groups.Add(StringTable.Lookup(-1736384108), "Details")
        With Me.exbarEditorPane.Groups.Add(StringTable.Lookup(-1736387289), "Editor")
            For Each itemId As Integer In New Integer() {-1736381100, -1736379967, -1736379938, -1736379987, -1736379973, -1736380021}
                .Items.Add(StringTable.Lookup(itemId), StringTable.Lookup(itemId))
            Next
        End With
        With Me.exbarGraphsPane.Groups.Add(StringTable.Lookup(-1736388462), "Graphs")
            For Each itemId As Integer In New Integer() {-1736382511, -1736378499, -1736383911, -1736380791, -1736380549, -1736383846}
                .Items.Add(StringTable.Lookup(itemId), StringTable.Lookup(itemId))
            Next
        End With
        With Me.exbarReportsPane.Groups.Add(StringTable.Lookup(-1736412246), "Reports")
            For Each itemId As Integer In New Integer() {-1736382511, -1736378499, -1736383911, -1736382428}
                .Items.Add(StringTable.Lookup(itemId), StringTable.Lookup(itemId))
            Next
        End With

        ' The report's data source, filled in by BindReportData.
        Me._reportDataSource = New Microsoft.Reporting.WinForms.ReportDataSource()

        ' The editors whose EditorButtonClick the code handles carry a button.
        Me.txtReportHeader.ButtonsRight.Add("Browse")
        Me.txtReportFooter.ButtonsRight.Add("Browse")
        Me.txtExportCsv.ButtonsRight.Add("Browse")
        Me.txtServerName.ButtonsRight.Add("Browse")

        ' Gauge elements under the names the parts look them up by.
        For Each gauge As Dundas.Gauges.WinControl.GaugeContainer In New Dundas.Gauges.WinControl.GaugeContainer() {Me.ledTime, Me.ledDist, Me.ledSpeed, Me.ledPace, Me.ledWork, Me.ledMETs, Me.HeartRateGauge, Me.gaugePaceDist}
            gauge.NumericIndicators.Add(StringTable.Lookup(-1736382619))
            gauge.NumericIndicators.Add("NISpeedGraph")
        Next
        For Each gauge As Dundas.Gauges.WinControl.GaugeContainer In New Dundas.Gauges.WinControl.GaugeContainer() {Me.gaugePaceState, Me.gaugeSpeedStatus}
            With gauge.LinearGauges.Add(StringTable.Lookup(-1736383311))
                .Pointers.Add(StringTable.Lookup(-1736383311))
                .Scales.Add(StringTable.Lookup(-1736383311))
                .Ranges.Add(StringTable.Lookup(-1736383357))
            End With
            gauge.NumericIndicators.Add(StringTable.Lookup(-1736383123))
            gauge.StateIndicators.Add(StringTable.Lookup(-1736383155))
        Next
        Me.gaugePaceState.LinearGauges.Add("GC45Speed").Pointers.Add("GC45Speed")
        Me.gaugePaceState.StateIndicators.Add("SICalibration")
        With Me.gaugeSpeed.CircularGauges.Add(StringTable.Lookup(-1736383311))
            .Pointers.Add(StringTable.Lookup(-1736383311))
            .Scales.Add(StringTable.Lookup(-1736383311))
        End With
        Me.gaugeSpeed.NumericIndicators.Add(StringTable.Lookup(-1736381471))
        For Each gauge As Dundas.Gauges.WinControl.GaugeContainer In New Dundas.Gauges.WinControl.GaugeContainer() {Me.gaugeSpeed, Me.gaugeWork, Me.gaugeTime}
            gauge.CircularGauges.Add("GC45Speed").Pointers.Add("GC45Speed")
        Next
        Me.gaugeSpeed.NumericIndicators.Add("NIRWork")
        Me.gaugeWork.NumericIndicators.Add("NIRWork")
        Me.gaugeTime.CircularGauges.Add("GC46RSpeed").Pointers.Add("GC45Speed")
        Me.gaugeTime.CircularGauges.Add(StringTable.Lookup(-1736381534)).Pointers.Add(StringTable.Lookup(-1736381517))
        Me.gaugeTime.CircularGauges.Add(StringTable.Lookup(-1736381566)).Pointers.Add(StringTable.Lookup(-1736383311))
        Me.gaugeTime.NumericIndicators.Add(StringTable.Lookup(-1736387486))
        Me.gaugeTime.NumericIndicators.Add("NIMeasureMetric")

        ' Each page lays its controls out in a flow panel.
        Dim flowDash As New FlowLayoutPanel()
        flowDash.Dock = DockStyle.Fill
        flowDash.AutoScroll = True
        flowDash.Controls.Add(Me.tabctrlWorkout)
        flowDash.Controls.Add(Me.btnStart)
        flowDash.Controls.Add(Me.btnStop)
        flowDash.Controls.Add(Me.gaugeSpeed)
        flowDash.Controls.Add(Me.gaugeTime)
        flowDash.Controls.Add(Me.gaugeWork)
        flowDash.Controls.Add(Me.gaugePaceDist)
        flowDash.Controls.Add(Me.gaugePaceState)
        flowDash.Controls.Add(Me.gaugeSpeedStatus)
        flowDash.Controls.Add(Me.ledDist)
        flowDash.Controls.Add(Me.ledWork)
        flowDash.Controls.Add(Me.ledSpeed)
        flowDash.Controls.Add(Me.ledTime)
        flowDash.Controls.Add(Me.ledMETs)
        flowDash.Controls.Add(Me.ledPace)
        flowDash.Controls.Add(Me.HeartRateGauge)
        flowDash.Controls.Add(Me.GaugeContainer1)
        flowDash.Controls.Add(Me.picRunner)
        flowDash.Controls.Add(Me.TChartWorkout)
        flowDash.Controls.Add(Me.lblStageNumber)
        flowDash.Controls.Add(Me.lblStageCommand)
        flowDash.Controls.Add(Me.lblStageSpeed)
        flowDash.Controls.Add(Me.lblStageTimeDist)
        flowDash.Controls.Add(Me.lblTextStageTimeDist)
        flowDash.Controls.Add(Me.lblNextStageTimeDist)
        flowDash.Controls.Add(Me.GroupBox4)
        flowDash.Controls.Add(Me.groupboxStopWorkoutMarkers)
        flowDash.Controls.Add(Me.GroupBox14)
        flowDash.Controls.Add(Me.strStatTotalTime)
        flowDash.Controls.Add(Me.strStatTotalDistance)
        flowDash.Controls.Add(Me.strStatTotalCalories)
        flowDash.Controls.Add(Me.ForceComm)
        flowDash.Controls.Add(Me.OptionsComm)
        flowDash.Controls.Add(Me.Label54)
        flowDash.Controls.Add(Me.Label11)
        flowDash.Controls.Add(Me.Label9)
        flowDash.Controls.Add(Me.Label57)
        flowDash.Controls.Add(Me.GroupBox3)
        flowDash.Controls.Add(Me.GroupBox5)
        flowDash.Controls.Add(Me.Label21)
        flowDash.Controls.Add(Me.Label17)
        flowDash.Controls.Add(Me.Label22)
        flowDash.Controls.Add(Me.Label59)
        flowDash.Controls.Add(Me.Label23)
        flowDash.Controls.Add(Me.Label12)
        flowDash.Controls.Add(Me.Label18)
        flowDash.Controls.Add(Me.GroupBox1)
        flowDash.Controls.Add(Me.lblWork)
        flowDash.Controls.Add(Me.lblSpeed)
        flowDash.Controls.Add(Me.LblDist)
        flowDash.Controls.Add(Me.Label13)
        flowDash.Controls.Add(Me.Label15)
        flowDash.Controls.Add(Me.Label5)
        flowDash.Controls.Add(Me.Label6)
        flowDash.Controls.Add(Me.lblWork2)
        flowDash.Controls.Add(Me.Label34)
        flowDash.Controls.Add(Me.Label30)
        flowDash.Controls.Add(Me.lblUnitTime2)
        flowDash.Controls.Add(Me.Label28)
        flowDash.Controls.Add(Me.lblUnitTime)
        flowDash.Controls.Add(Me.lblUnitSpeed)
        flowDash.Controls.Add(Me.Label4)
        flowDash.Controls.Add(Me.Label2)
        flowDash.Controls.Add(Me.Label1)
        flowDash.Controls.Add(Me.Label27)
        flowDash.Controls.Add(Me.Label31)
        flowDash.Controls.Add(Me.Label35)
        flowDash.Controls.Add(Me.lblUnitDistance1)
        flowDash.Controls.Add(Me.lblUnitSpeed1)
        flowDash.Controls.Add(Me.lblUnitWork1)
        flowDash.Controls.Add(Me.lblUnitWork)
        flowDash.Controls.Add(Me.txtTreeLabelEditor)
        flowDash.Controls.Add(Me.lblUnitSpeed2)
        flowDash.Controls.Add(Me.Label19)
        flowDash.Controls.Add(Me.Label10)
        flowDash.Controls.Add(Me.Label60)
        flowDash.Controls.Add(Me.Label64)
        flowDash.Controls.Add(Me.Label65)
        flowDash.Controls.Add(Me.Label3)
        flowDash.Controls.Add(Me.lblUnitMets)
        flowDash.Controls.Add(Me.Label8)
        flowDash.Controls.Add(Me.Label7)
        flowDash.Controls.Add(Me.lblUnitPace)
        flowDash.Controls.Add(Me.Label14)
        flowDash.Controls.Add(Me.lblForce)
        flowDash.Controls.Add(Me.lblUnitDistance)
        flowDash.Controls.Add(Me.Label16)
        flowDash.Controls.Add(Me.lblUnitWork2)
        flowDash.Controls.Add(Me.Label33)
        flowDash.Controls.Add(Me.Label36)
        flowDash.Controls.Add(Me.Label20)
        flowDash.Controls.Add(Me.Label37)
        flowDash.Controls.Add(Me.Label46)
        flowDash.Controls.Add(Me.Label67)
        Me.tabDashBoardPage.Controls.Add(flowDash)
        Dim flowPrograms As New FlowLayoutPanel()
        flowPrograms.Dock = DockStyle.Fill
        flowPrograms.AutoScroll = True
        flowPrograms.Controls.Add(Me.lblWorkoutType)
        flowPrograms.Controls.Add(Me.lblWorkoutTypeText)
        flowPrograms.Controls.Add(Me.lblProgTypeTxt)
        Me.TabPagePrograms.Controls.Add(flowPrograms)
        Dim flowManual As New FlowLayoutPanel()
        flowManual.Dock = DockStyle.Fill
        flowManual.AutoScroll = True
        flowManual.Controls.Add(Me.chkboxTime)
        flowManual.Controls.Add(Me.txtboxTime)
        flowManual.Controls.Add(Me.chkboxDist)
        flowManual.Controls.Add(Me.txtboxDist)
        flowManual.Controls.Add(Me.chkboxSpeed)
        flowManual.Controls.Add(Me.txtboxSpeed)
        flowManual.Controls.Add(Me.chkboxWork)
        flowManual.Controls.Add(Me.txtboxWork)
        flowManual.Controls.Add(Me.chkboxHR)
        flowManual.Controls.Add(Me.txtboxHR)
        flowManual.Controls.Add(Me.UltraNumericEditor1)
        Me.TabPageManual.Controls.Add(flowManual)
        Dim flowEditor As New FlowLayoutPanel()
        flowEditor.Dock = DockStyle.Fill
        flowEditor.AutoScroll = True
        flowEditor.Controls.Add(Me.lblEditProgramName)
        flowEditor.Controls.Add(Me.lblEditDescription)
        flowEditor.Controls.Add(Me.listProgEditor)
        flowEditor.Controls.Add(Me.txtPETimePik)
        flowEditor.Controls.Add(Me.txtPETimePik11)
        flowEditor.Controls.Add(Me.txtPEDistance)
        flowEditor.Controls.Add(Me.txtPESpeed)
        flowEditor.Controls.Add(Me.cboPEInstruction)
        flowEditor.Controls.Add(Me.btnNewStage)
        flowEditor.Controls.Add(Me.btnSave)
        flowEditor.Controls.Add(Me.btnSaveAs)
        flowEditor.Controls.Add(Me.chkTimeDist)
        flowEditor.Controls.Add(Me.chtPEChart)
        Me.tabProgEditorPage.Controls.Add(flowEditor)
        Dim flowGraphs As New FlowLayoutPanel()
        flowGraphs.Dock = DockStyle.Fill
        flowGraphs.AutoScroll = True
        flowGraphs.Controls.Add(Me.chkGraph1)
        flowGraphs.Controls.Add(Me.chkGraph2)
        flowGraphs.Controls.Add(Me.chkDistance)
        flowGraphs.Controls.Add(Me.chkSpeed)
        flowGraphs.Controls.Add(Me.chkHeartRate)
        flowGraphs.Controls.Add(Me.chkTargetSpeed)
        flowGraphs.Controls.Add(Me.lblColorDistance)
        flowGraphs.Controls.Add(Me.lblColorSpeed)
        flowGraphs.Controls.Add(Me.lblColorHeartRate)
        flowGraphs.Controls.Add(Me.lblColorTargetSpeed)
        flowGraphs.Controls.Add(Me.lblUserNameG1)
        flowGraphs.Controls.Add(Me.lblProgramNameG1)
        flowGraphs.Controls.Add(Me.lblUserNameG2)
        flowGraphs.Controls.Add(Me.lblProgramNameG2)
        flowGraphs.Controls.Add(Me.PanelGraph)
        Me.tabGraphsPage.Controls.Add(flowGraphs)
        Dim flowReports As New FlowLayoutPanel()
        flowReports.Dock = DockStyle.Fill
        flowReports.AutoScroll = True
        flowReports.Controls.Add(Me.txtReportHeader)
        flowReports.Controls.Add(Me.txtReportFooter)
        flowReports.Controls.Add(Me.chkDistanceRep)
        flowReports.Controls.Add(Me.chkSpeedRep)
        flowReports.Controls.Add(Me.chkHeartRateRep)
        flowReports.Controls.Add(Me.chkTargetSpeedRep)
        flowReports.Controls.Add(Me.chkDistSplits)
        flowReports.Controls.Add(Me.txtDistSplits)
        flowReports.Controls.Add(Me.lblDistSplitUnits)
        flowReports.Controls.Add(Me.txtExportCsv)
        flowReports.Controls.Add(Me.GroupBox6)
        flowReports.Controls.Add(Me.TChartReport)
        flowReports.Controls.Add(Me.TChartMain)
        flowReports.Controls.Add(Me.ReportViewer1)
        Me.tabReportsPage.Controls.Add(flowReports)
        Dim flowOptions As New FlowLayoutPanel()
        flowOptions.Dock = DockStyle.Fill
        flowOptions.AutoScroll = True
        flowOptions.Controls.Add(Me.cboDistance)
        flowOptions.Controls.Add(Me.cboSpeed)
        flowOptions.Controls.Add(Me.cboWork)
        flowOptions.Controls.Add(Me.cboWeight)
        flowOptions.Controls.Add(Me.cboPace)
        flowOptions.Controls.Add(Me.txtDataColRate)
        flowOptions.Controls.Add(Me.txtWeight)
        flowOptions.Controls.Add(Me.lblUnitWeight)
        flowOptions.Controls.Add(Me.chkLagAlarm)
        flowOptions.Controls.Add(Me.chkSpeedEnter)
        flowOptions.Controls.Add(Me.chkAutoSave)
        flowOptions.Controls.Add(Me.chkCountDown)
        flowOptions.Controls.Add(Me.chkboxGroupMode)
        flowOptions.Controls.Add(Me.chkAutoStart)
        flowOptions.Controls.Add(Me.chkEnableGroupMode)
        flowOptions.Controls.Add(Me.GroupBox7)
        flowOptions.Controls.Add(Me.btnOptionsApply)
        flowOptions.Controls.Add(Me.GroupBox15)
        flowOptions.Controls.Add(Me.GroupBox16)
        Me.tabOptionsPage.Controls.Add(flowOptions)
        Dim flowUsers As New FlowLayoutPanel()
        flowUsers.Dock = DockStyle.Fill
        flowUsers.AutoScroll = True
        flowUsers.Controls.Add(Me.treeUserTree)
        flowUsers.Controls.Add(Me.exbarUsersPane)
        flowUsers.Controls.Add(Me.treePrograms)
        flowUsers.Controls.Add(Me.exbarProgramsPane)
        flowUsers.Controls.Add(Me.GroupBox2)
        Me.UltraExplorerBarContainerControl1.Controls.Add(flowUsers)
        Me.PanelGraph.Controls.Add(Me.TGraph1)
        Me.PanelGraph.Controls.Add(Me.TGraph2)
        ' The two graphs share the graph panel, the upper one on top; the report chart and the
        ' report viewer each get their own size on the reports tab.
        Me.PanelGraph.Size = New Size(740, 560)
        Me.TGraph1.Dock = DockStyle.Top
        Me.TGraph1.Height = 280
        Me.TGraph2.Dock = DockStyle.Fill
        Me.TGraph2.BringToFront()
        Me.TChartReport.Size = New Size(740, 300)
        Me.ReportViewer1.Size = New Size(740, 400)
        Me.GroupBox7.Controls.Add(Me.rbLocalDB)
        Me.GroupBox7.Controls.Add(Me.rbServerDB)
        Me.GroupBox7.Controls.Add(Me.gbxServerInf)
        Me.gbxServerInf.Controls.Add(Me.Label26)
        Me.gbxServerInf.Controls.Add(Me.txtServerName)
        Me.gbxServerInf.Controls.Add(Me.Label24)
        Me.gbxServerInf.Controls.Add(Me.txtUserNameDB)
        Me.gbxServerInf.Controls.Add(Me.Label25)
        Me.gbxServerInf.Controls.Add(Me.txtPasswordDB)
        Me.gbxServerInf.Controls.Add(Me.txtTestConnection)
        ' The database choice: the two radios above the server fields, each field beside its label.
        Me.GroupBox7.Size = New Size(420, 230)
        Me.rbLocalDB.SetBounds(10, 20, 400, 22)
        Me.rbLocalDB.Text = "Local database"
        Me.rbServerDB.SetBounds(10, 45, 400, 22)
        Me.rbServerDB.Text = "Server database"
        Me.gbxServerInf.SetBounds(10, 72, 400, 150)
        Me.Label26.SetBounds(10, 25, 90, 22)
        Me.Label26.Text = "Server"
        Me.txtServerName.SetBounds(110, 22, 280, 22)
        Me.Label24.SetBounds(10, 55, 90, 22)
        Me.Label24.Text = "User"
        Me.txtUserNameDB.SetBounds(110, 52, 280, 22)
        Me.Label25.SetBounds(10, 85, 90, 22)
        Me.Label25.Text = "Password"
        Me.txtPasswordDB.SetBounds(110, 82, 280, 22)
        Me.txtTestConnection.SetBounds(110, 112, 100, 26)
        Me.txtTestConnection.Text = "Test"
        Me.GroupBox2.Controls.Add(Me.lblUserSelectedName)
        Me.GroupBox2.Controls.Add(Me.lblDetailsName)
        Me.GroupBox2.Controls.Add(Me.lblNotes)
        Me.GroupBox2.Controls.Add(Me.lblUserLastLogIn)
        Me.GroupBox2.Controls.Add(Me.lblProgSelectedName)
        Me.GroupBox2.Controls.Add(Me.lblProgDesc)
        Me.GroupBox2.Controls.Add(Me.lblDateModified)
        Me.GroupBox2.Controls.Add(Me.lbFilelDetails)
        Me.UltraExplorerBarContainerControl2.Controls.Add(Me.exbarWorkoutPane)
        Me.UltraExplorerBarContainerControl3.Controls.Add(Me.exbarEditorPane)
        Me.UltraExplorerBarContainerControl4.Controls.Add(Me.exbarGraphsPane)
        Me.UltraExplorerBarContainerControl5.Controls.Add(Me.exbarReportsPane)

        ' The form, its toolbars, navigation bar and panels.
        Me.pnlRight.Dock = DockStyle.Fill
        Me.pnlRight.Controls.Add(Me.tabMainCtl)
        Me.tabMainCtl.BringToFront()
        Me.splitter1.Dock = DockStyle.Left
        Me.pnlLeft.Dock = DockStyle.Left
        Me.pnlLeft.Width = 240
        Me.pnlLeft.Controls.Add(Me.exbarNavigationBar)
        Me.ClientSize = New Size(1024, 740)
        Me.Controls.Add(Me.pnlRight)
        Me.Controls.Add(Me.splitter1)
        Me.Controls.Add(Me.pnlLeft)
        Me.Controls.Add(Me.StatusBar)
        Me.fileToolbarsManager.DockWithinContainer = Me

        ' Each handler to the event it was written for.
        AddHandler Me.Load, AddressOf HandleFormLoad
        AddHandler Me.FormClosing, AddressOf HandleFormClosing
        AddHandler Me.fileToolbarsManager.ToolClick, AddressOf HandleToolClick
        AddHandler Me.exbarNavigationBar.ActiveGroupChanging, AddressOf HandleGroupCancel
        AddHandler Me.exbarNavigationBar.ActiveGroupChanged, AddressOf HandleGroupChanged
        AddHandler Me.exbarProgramsPane.ItemClick, AddressOf HandleItemClick
        AddHandler Me.exbarGraphsPane.ItemClick, AddressOf HandlePrintItemClick
        AddHandler Me.exbarReportsPane.ItemClick, AddressOf HandleToolbarItemClick
        AddHandler Me.exbarUsersPane.ItemClick, AddressOf HandleTreeItemClick
        AddHandler Me.exbarEditorPane.ItemClick, AddressOf OnExplorerItemClick
        AddHandler Me.docToPrint.PrintPage, AddressOf DrawPrintPage
        AddHandler Me.treeUserTree.KeyDown, AddressOf HandleTreeKeyDown
        AddHandler Me.treeUserTree.MouseDown, AddressOf HandleTreeMouseDown
        AddHandler Me.treeUserTree.AfterSelect, AddressOf ShowSelectedNodeDetails
        AddHandler Me.treeUserTree.BeforeExpand, AddressOf OnTreeNodeChanging
        AddHandler Me.treeUserTree.BeforeLabelEdit, AddressOf CaptureResultNodeText
        AddHandler Me.treeUserTree.AfterLabelEdit, AddressOf CommitNodeRename
        AddHandler Me.treePrograms.KeyDown, AddressOf HandleListKeyDown
        AddHandler Me.treePrograms.MouseDown, AddressOf HandleListMouseDown
        AddHandler Me.treePrograms.AfterSelect, AddressOf ShowSecondTreeNodeDetails
        AddHandler Me.treePrograms.BeforeExpand, AddressOf OnTreeNodeChanged
        AddHandler Me.treePrograms.BeforeLabelEdit, AddressOf CaptureWorkoutNodeText
        AddHandler Me.treePrograms.AfterLabelEdit, AddressOf CommitWorkoutRename
        AddHandler Me.tabMainCtl.SelectedTabChanging, AddressOf OnTabChanging
        AddHandler Me.tabMainCtl.SelectedTabChanged, AddressOf OnSelectedTabChanged
        AddHandler Me.btnGlobalTabClose.Click, AddressOf OnTabHidden
        AddHandler Me.chkboxTime.CheckedChanged, AddressOf OnFirstCheckChanged
        AddHandler Me.chkboxDist.CheckedChanged, AddressOf OnSecondCheckChanged
        AddHandler Me.chkboxSpeed.CheckedChanged, AddressOf OnThirdCheckChanged
        AddHandler Me.chkboxWork.CheckedChanged, AddressOf OnFourthCheckChanged
        AddHandler Me.chkboxHR.CheckedChanged, AddressOf OnFifthCheckChanged
        AddHandler Me.lblStageCommand.TextChanged, AddressOf OnColorTextChanged
        AddHandler Me.MainTimer.Elapsed, AddressOf OnTimerElapsed
        AddHandler Me.tmrDemoMode.Elapsed, AddressOf OnTimerElapsed2
        AddHandler Me.tmrKeyFobDetect.Elapsed, AddressOf OnThrottleTimerElapsed
        AddHandler Me.BackgroundWorkerStartWorkout.DoWork, AddressOf SendAckWorker
        AddHandler Me.BackgroundWorkerStopWorkout.DoWork, AddressOf WaitForAck
        AddHandler Me.BackgroundWorkerSetSamp.DoWork, AddressOf ProcessSerialWork
        AddHandler Me.BackgroundWorkerLoadReport.DoWork, AddressOf PlotResultSeries
        AddHandler Me.BackgroundWorkerLoadReport.RunWorkerCompleted, AddressOf CloseChartDialog
        AddHandler Me.BackgroundWorkerExportCSV.DoWork, AddressOf ExportResultToFile
        AddHandler Me.BackgroundWorkerExportCSV.RunWorkerCompleted, AddressOf ShowExportResult
        AddHandler Me.BackgroundWorkerDeleteResult.DoWork, AddressOf DeleteSelectedResult
        AddHandler Me.BackgroundWorkerDeleteResult.RunWorkerCompleted, AddressOf CloseDeleteDialog
        AddHandler Me.BackgroundWorkerSave.DoWork, AddressOf BulkCopyPendingResults
        AddHandler Me.BackgroundWorkerSave.RunWorkerCompleted, AddressOf ReloadResultsList
        AddHandler Me.BackgroundWorkerOpenPaceWorkout.DoWork, AddressOf LoadSelectedResult
        AddHandler Me.BackgroundWorkerOpenPaceWorkout.RunWorkerCompleted, AddressOf CloseLoadResultDialog
        AddHandler Me.BackgroundWorkerNoSave.DoWork, AddressOf DeleteSelectedResults
        AddHandler Me.BackgroundWorkerNoSave.RunWorkerCompleted, AddressOf CloseBatchDeleteDialog
        AddHandler Me.BackgroundWorkerLoadGraphs.DoWork, AddressOf LoadChartData
        AddHandler Me.BackgroundWorkerLoadGraphs.RunWorkerCompleted, AddressOf CloseSeriesLoadDialog
        AddHandler Me.BackgroundWorkerKeyFob.DoWork, AddressOf ProcessWorkerTask
        AddHandler Me.BackgroundWorkerKeyFob.RunWorkerCompleted, AddressOf OnWorkerCompleted
        AddHandler Me.btnStart.Click, AddressOf OnStartClick
        AddHandler Me.btnStop.Click, AddressOf OnStopClick
        AddHandler Me.ForceComm.OnComm, AddressOf OnCommEvent2
        AddHandler Me.listProgEditor.KeyDown, AddressOf OnKeyDown
        AddHandler Me.listProgEditor.SelectedIndexChanged, AddressOf OnSelectionChanged
        AddHandler Me.listProgEditor.DragDrop, AddressOf OnListDragDrop
        AddHandler Me.txtPESpeed.ValueChanged, AddressOf OnSpeedChanged
        AddHandler Me.txtPEDistance.ValueChanged, AddressOf OnDistanceChanged
        AddHandler Me.txtPETimePik.ValueChanged, AddressOf OnTimeChanged
        AddHandler Me.txtPESpeed.KeyDown, AddressOf OnSpeedKeyDown
        AddHandler Me.txtPEDistance.KeyDown, AddressOf OnDistanceKeyDown
        AddHandler Me.txtPETimePik.KeyDown, AddressOf OnTimeKeyDown
        AddHandler Me.cboPEInstruction.KeyDown, AddressOf OnEditorKeyDown
        AddHandler Me.txtPEDistance.Enter, AddressOf OnMaskedBoxEnter
        AddHandler Me.txtPESpeed.Enter, AddressOf OnSecondMaskedBoxEnter
        AddHandler Me.btnNewStage.Click, AddressOf OnResetClick
        AddHandler Me.btnSave.Click, AddressOf UpdateWorkoutStages
        AddHandler Me.chkGraph1.CheckedChanged, AddressOf OnPanelsToggled
        AddHandler Me.chkGraph2.CheckedChanged, AddressOf OnSecondaryPanelToggled
        AddHandler Me.chkDistance.CheckedChanged, AddressOf OnSeriesOneToggled
        AddHandler Me.chkSpeed.CheckedChanged, AddressOf OnSeriesTwoToggled
        AddHandler Me.chkHeartRate.CheckedChanged, AddressOf OnSeriesThreeToggled
        AddHandler Me.chkTargetSpeed.CheckedChanged, AddressOf OnSeriesFourToggled
        AddHandler Me.TGraph1.AfterDraw, AddressOf DrawCursorMarkers
        AddHandler Me.TGraph2.AfterDraw, AddressOf DrawSeriesPoints
        AddHandler Me.CursorTool1.Change, AddressOf ShowCursorValuesOnChart
        AddHandler Me.CursorTool2.Change, AddressOf ShowCursorValuesOnChartAlt
        AddHandler Me.chtPEChart.ClickSeries, AddressOf SelectListItemOnSeriesClick
        AddHandler Me.ReportViewer1.RenderingComplete, AddressOf SetReportDisplayMode
        AddHandler Me.txtReportHeader.EditorButtonClick, AddressOf ShowFileDialog
        AddHandler Me.txtReportFooter.EditorButtonClick, AddressOf ShowFileDialogAlt
        AddHandler Me.openReportFileDialog1.FileOk, AddressOf SyncFileNameToEditor
        AddHandler Me.chkLagAlarm.CheckedChanged, AddressOf OnAudioCheckedChanged
        AddHandler Me.txtExportCsv.EditorButtonClick, AddressOf BrowseFolder
        AddHandler Me.chkTimeDist.CheckedChanged, AddressOf RefreshChartSettings
        AddHandler Me.chkAutoSave.CheckStateChanged, AddressOf UpdateCheckBoxText
        AddHandler Me.chkEnableGroupMode.CheckedChanged, AddressOf ToggleNodeVisibility
        AddHandler Me.rbServerDB.CheckedChanged, AddressOf ToggleEditorControls
        AddHandler Me.txtTestConnection.Click, AddressOf TestConnection
        AddHandler Me.Load, AddressOf OnFormLoadSetTop
        ' Once the load has filled the tables, the users group (shown first) fills the programs tree.
        AddHandler Me.Load, Sub(sender, e) HandleGroupChanged(Me.exbarNavigationBar, Nothing)
        AddHandler Me.fileToolbarsManager.ToolClick, Sub(sender, e) If e.Tool.Key = "About" Then My.Forms.frmAboutBox.ShowDialog()
        AddHandler Me.PreviewKeyDown, AddressOf OnHelpKeyDown
        AddHandler Me.exbarWorkoutPane.ItemClick, AddressOf OnExplorerItemClicked
        AddHandler Me.treePrograms.MouseClick, AddressOf OnTreeClick
        AddHandler Me.treeUserTree.MouseClick, AddressOf OnTreeNodeClick
        AddHandler Me.treeUserTree.MouseEnterElement, AddressOf EnableLevel2LabelEdit
        AddHandler Me.treePrograms.MouseEnterElement, AddressOf EnableLevel1LabelEdit
        AddHandler Me.txtServerName.EditorButtonClick, AddressOf OnEditorButtonClick
    End Sub

End Class
