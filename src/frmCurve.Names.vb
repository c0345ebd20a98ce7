' Other names by which the parts of frmCurve (and frmSaveAs, frmLinkProgram, frmAboutBox) reach
' a declared control, component or method: each returns or calls the declared one.
Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

    ' Set at load only; nothing reads it yet.
    Private NodeSelected As Boolean
    ''' <summary>
    ''' GetToolbarsManager, MainToolbarsManager and uRibbon all return fileToolbarsManager, so a
    ''' setting changed through one of these names shows through the other two.
    ''' </summary>
    Friend Function GetToolbarsManager() As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
        Return fileToolbarsManager
    End Function
    Friend Function MainToolbarsManager() As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
        Return fileToolbarsManager
    End Function
    Friend Function uRibbon() As Infragistics.Win.UltraWinToolbars.UltraToolbarsManager
        Return fileToolbarsManager
    End Function
    ''' <summary>
    ''' UltraExplorerBar1, ultraExplorerBar, GetExplorerBar and ExplorerBar all return
    ''' exbarNavigationBar. HandleGroupChanged and the item-click handlers in frmCurve.Navigation
    ''' read its ActiveGroup and Groups through ultraExplorerBar and match its group keys against
    ''' tab keys.
    ''' </summary>
    Friend Function UltraExplorerBar1() As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Return exbarNavigationBar
    End Function
    Friend Function ultraExplorerBar() As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Return exbarNavigationBar
    End Function
    Friend Function GetExplorerBar() As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Return exbarNavigationBar
    End Function
    Friend Function ExplorerBar() As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Return exbarNavigationBar
    End Function
    ''' <summary>
    ''' uceData, UltraExplorerBar2 and GetExplorerBar3 return exbarUsersPane. GetExplorerBar1
    ''' returns the programs pane and GetExplorerBar2 the workout pane, so the numeric suffixes do
    ''' not follow the pane order.
    ''' </summary>
    Friend Function uceData() As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Return exbarUsersPane
    End Function
    Friend Function UltraExplorerBar2() As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Return exbarUsersPane
    End Function
    Friend Function GetExplorerBar1() As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Return exbarProgramsPane
    End Function
    Friend Function GetExplorerBar2() As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Return exbarWorkoutPane
    End Function
    Friend Function GetExplorerBar3() As Infragistics.Win.UltraWinExplorerBar.UltraExplorerBar
        Return exbarUsersPane
    End Function
    ''' <summary>
    ''' GetTabControl returns tabctrlWorkout. The other tab names below return tabMainCtl, the
    ''' control whose tabs frmCurve.Navigation selects and shows by the same key as the active
    ''' explorer group.
    ''' </summary>
    Friend Function GetTabControl() As Infragistics.Win.UltraWinTabControl.UltraTabControl
        Return tabctrlWorkout
    End Function
    Friend Function GetMainTab() As Infragistics.Win.UltraWinTabControl.UltraTabControl
        Return tabMainCtl
    End Function
    Friend Function tabControlDB() As Infragistics.Win.UltraWinTabControl.UltraTabControl
        Return tabMainCtl
    End Function
    Friend Function MainTabControl() As Infragistics.Win.UltraWinTabControl.UltraTabControl
        Return tabMainCtl
    End Function
    Friend Function UltraTabControl1() As Infragistics.Win.UltraWinTabControl.UltraTabControl
        Return tabMainCtl
    End Function
    Friend Function ResultsControl() As Infragistics.Win.UltraWinTabControl.UltraTabControl
        Return tabMainCtl
    End Function
    ''' <summary>
    ''' GetNavigationTree returns treePrograms, the tree whose level-1 nodes frmCurve.Navigation
    ''' deletes, label-edits and opens. The other tree names here all return treeUserTree.
    ''' </summary>
    Friend Function GetNavigationTree() As Infragistics.Win.UltraWinTree.UltraTree
        Return treePrograms
    End Function
    Friend Function GetUsersTree() As Infragistics.Win.UltraWinTree.UltraTree
        Return treeUserTree
    End Function
    Friend Function GetUserTree() As Infragistics.Win.UltraWinTree.UltraTree
        Return treeUserTree
    End Function
    Friend Function UltraTree1() As Infragistics.Win.UltraWinTree.UltraTree
        Return treeUserTree
    End Function
    ''' <summary>
    ''' ultraTreeEquip is the name frmCurve.Navigation uses for treeUserTree in its key, mouse and
    ''' item handlers, so changing the control returned here moves all of those handlers at once.
    ''' </summary>
    Friend Function ultraTreeEquip() As Infragistics.Win.UltraWinTree.UltraTree
        Return treeUserTree
    End Function
    Friend Function uttAthletes() As Infragistics.Win.UltraWinTree.UltraTree
        Return treeUserTree
    End Function
    Friend Function ResultsTree() As Infragistics.Win.UltraWinTree.UltraTree
        Return treeUserTree
    End Function
    Friend Function GetTree() As Infragistics.Win.UltraWinTree.UltraTree
        Return treeUserTree
    End Function
    Friend Function ultraTreeWorkoutManagement() As Infragistics.Win.UltraWinTree.UltraTree
        Return treeUserTree
    End Function
    Friend Function GetStatusBar() As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Return StatusBar
    End Function
    Friend Function UltraStatusBar1() As Infragistics.Win.UltraWinStatusBar.UltraStatusBar
        Return StatusBar
    End Function
    ''' <summary>
    ''' MyForce, GetAmpPort, GetCommControl, AxMSComm2 and GetCommConnect return ForceComm.
    ''' GetMainPort, MSCommSecondary, AxMSComm1 and GetRpCommPort return OptionsComm. Anything sent
    ''' through a name from one group goes out on that group's port, not the other.
    ''' </summary>
    Friend Function MyForce() As AxMSCommLib.AxMSComm
        Return ForceComm
    End Function
    Friend Function GetAmpPort() As AxMSCommLib.AxMSComm
        Return ForceComm
    End Function
    Friend Function GetCommControl() As AxMSCommLib.AxMSComm
        Return ForceComm
    End Function
    Friend Function AxMSComm2() As AxMSCommLib.AxMSComm
        Return ForceComm
    End Function
    Friend Function GetMainPort() As AxMSCommLib.AxMSComm
        Return OptionsComm
    End Function
    Friend Function MSCommSecondary() As AxMSCommLib.AxMSComm
        Return OptionsComm
    End Function
    Friend Function AxMSComm1() As AxMSCommLib.AxMSComm
        Return OptionsComm
    End Function
    Friend Function GetRpCommPort() As AxMSCommLib.AxMSComm
        Return OptionsComm
    End Function
    ''' <summary>
    ''' GetCommConnect sits among the OptionsComm names but returns ForceComm.
    ''' </summary>
    Friend Function GetCommConnect() As AxMSCommLib.AxMSComm
        Return ForceComm
    End Function
    ''' <summary>
    ''' GetGauge1 returns gaugePaceState and GetDeviationGauge returns gaugeSpeedStatus. In the
    ''' numbered names below, GetGauge2 is ledDist, GetGauge4 is ledSpeed, GetGauge5 is gaugeSpeed
    ''' and GetGauge6 is gaugeTime; no GetGauge3 is declared here.
    ''' </summary>
    Friend Function GetGauge1() As Dundas.Gauges.WinControl.GaugeContainer
        Return gaugePaceState
    End Function
    Friend Function GetDeviationGauge() As Dundas.Gauges.WinControl.GaugeContainer
        Return gaugeSpeedStatus
    End Function
    Friend Function GetGaugePaceDist() As Dundas.Gauges.WinControl.GaugeContainer
        Return gaugePaceDist
    End Function
    Friend Function GetGaugeWork() As Dundas.Gauges.WinControl.GaugeContainer
        Return gaugeWork
    End Function
    Friend Function GetGauge2() As Dundas.Gauges.WinControl.GaugeContainer
        Return ledDist
    End Function
    Friend Function GetGauge4() As Dundas.Gauges.WinControl.GaugeContainer
        Return ledSpeed
    End Function
    Friend Function GetGauge5() As Dundas.Gauges.WinControl.GaugeContainer
        Return gaugeSpeed
    End Function
    Friend Function GetGauge6() As Dundas.Gauges.WinControl.GaugeContainer
        Return gaugeTime
    End Function
    ''' <summary>
    ''' TGraph1 and TGraph2 are the two graphs that UndoZoom in frmCurve.Navigation reaches through
    ''' these names, undoing the zoom on each and refreshing it.
    ''' </summary>
    Friend Function GetTGraph1() As Steema.TeeChart.TChart
        Return TGraph1
    End Function
    Friend Function GetTGraph2() As Steema.TeeChart.TChart
        Return TGraph2
    End Function
    ''' <summary>
    ''' ReportChart and tchtResults return TChartReport. ExportChartToPng in frmCurve.Navigation
    ''' sets the visibility of that chart's series 0 to 3 before it writes the PNG.
    ''' </summary>
    Friend Function ReportChart() As Steema.TeeChart.TChart
        Return TChartReport
    End Function
    Friend Function tchtResults() As Steema.TeeChart.TChart
        Return TChartReport
    End Function
    ''' <summary>
    ''' ChartTwo, udeDistanceVConstantPower and GetChart all return TChartWorkout, a TeeChart chart.
    ''' </summary>
    Friend Function ChartTwo() As Steema.TeeChart.TChart
        Return TChartWorkout
    End Function
    Friend Function udeDistanceVConstantPower() As Steema.TeeChart.TChart
        Return TChartWorkout
    End Function
    Friend Function GetChart() As Steema.TeeChart.TChart
        Return TChartWorkout
    End Function
    Friend Function GetPeChart() As Steema.TeeChart.TChart
        Return chtPEChart
    End Function
    ''' <summary>
    ''' tabPageGraphFD is the page that CaptureScreenToBitmap copies from the screen, and it owns
    ''' the print preview dialog. Its client rectangle sets the size of the captured bitmap.
    ''' </summary>
    Friend Function tabPageGraphFD() As Infragistics.Win.UltraWinTabControl.UltraTabPageControl
        Return tabGraphsPage
    End Function
    Friend Function openProgFileDialog() As OpenFileDialog
        Return openReportFileDialog1
    End Function
    ''' <summary>
    ''' The numbering does not follow field order: GetNumericEditor1 returns txtboxDist, 2 returns
    ''' txtboxSpeed, 3 returns txtboxHR and 4 returns txtboxWork.
    ''' </summary>
    Friend Function GetNumericEditor1() As Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Return txtboxDist
    End Function
    Friend Function GetNumericEditor2() As Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Return txtboxSpeed
    End Function
    Friend Function GetNumericEditor4() As Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Return txtboxWork
    End Function
    Friend Function GetNumericEditor3() As Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Return txtboxHR
    End Function
    ''' <summary>
    ''' GetButton2 returns btnStart and GetButton1 returns btnStop.
    ''' </summary>
    Friend Function GetButton2() As Infragistics.Win.Misc.UltraButton
        Return btnStart
    End Function
    Friend Function GetButton1() As Infragistics.Win.Misc.UltraButton
        Return btnStop
    End Function
    ''' <summary>
    ''' MainTimer is a System.Timers.Timer. Its Elapsed event runs on a thread-pool thread unless
    ''' SynchronizingObject is set, so a handler reached through this timer may not be on the UI
    ''' thread.
    ''' </summary>
    Friend Function GetMainTimer() As System.Timers.Timer
        Return MainTimer
    End Function
    Friend Function GetGroupModeCheckBox() As CheckBox
        Return chkboxGroupMode
    End Function
    Friend Function GetCountDownCheckBox() As CheckBox
        Return chkCountDown
    End Function
    Friend Function GetAutoSaveCheckBox() As CheckBox
        Return chkAutoSave
    End Function
    Friend Function GetAutoStartCheckBox() As CheckBox
        Return chkAutoStart
    End Function
    Friend Function GetEnableGroupModeCheckBox() As CheckBox
        Return chkEnableGroupMode
    End Function
    ''' <summary>
    ''' cloneRcSetting stores this editor's Value as the Weight of a user who joins a group-mode run
    ''' by key fob.
    ''' </summary>
    Friend Function GetWeightEditor() As Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Return txtWeight
    End Function
    ''' <summary>
    ''' nudSampPerSec and SizingNumericEditor both return txtDataColRate.
    ''' </summary>
    Friend Function nudSampPerSec() As Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Return txtDataColRate
    End Function
    Friend Function SizingNumericEditor() As Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Return txtDataColRate
    End Function
    ''' <summary>
    ''' cbDistance and UnitValueTextBox return cboDistance, cbSpeed and UnitTitleTextBox return
    ''' cboSpeed, and cbWork and UnitPathTextBox return cboWork. All six return UltraComboEditor, so
    ''' callers get combo-editor members even through the TextBox names.
    ''' </summary>
    Friend Function cbDistance() As Infragistics.Win.UltraWinEditors.UltraComboEditor
        Return cboDistance
    End Function
    Friend Function cbSpeed() As Infragistics.Win.UltraWinEditors.UltraComboEditor
        Return cboSpeed
    End Function
    Friend Function cbWork() As Infragistics.Win.UltraWinEditors.UltraComboEditor
        Return cboWork
    End Function
    Friend Function UnitValueTextBox() As Infragistics.Win.UltraWinEditors.UltraComboEditor
        Return cboDistance
    End Function
    Friend Function UnitTitleTextBox() As Infragistics.Win.UltraWinEditors.UltraComboEditor
        Return cboSpeed
    End Function
    Friend Function UnitPathTextBox() As Infragistics.Win.UltraWinEditors.UltraComboEditor
        Return cboWork
    End Function
    ''' <summary>
    ''' GetFirstNumericEditor and nvActiveVelEditor both return txtPESpeed. GetCycleEditor returns
    ''' the combo editor cboPEInstruction.
    ''' </summary>
    Friend Function GetTimePicker() As DateTimePicker
        Return txtPETimePik
    End Function
    Friend Function GetFirstNumericEditor() As Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Return txtPESpeed
    End Function
    Friend Function nvActiveVelEditor() As Infragistics.Win.UltraWinEditors.UltraNumericEditor
        Return txtPESpeed
    End Function
    Friend Function GetCycleEditor() As Infragistics.Win.UltraWinEditors.UltraComboEditor
        Return cboPEInstruction
    End Function
    Friend Function GetTimeDistCheckBox() As CheckBox
        Return chkTimeDist
    End Function
    ''' <summary>
    ''' WorkoutNameTextBox, DescriptionTextBox and the txt-prefixed names below all return Labels,
    ''' so text set through them is shown but cannot be edited by the user.
    ''' </summary>
    Friend Function WorkoutNameTextBox() As System.Windows.Forms.Label
        Return lblEditProgramName
    End Function
    Friend Function DescriptionTextBox() As System.Windows.Forms.Label
        Return lblEditDescription
    End Function
    Friend Function txtATName() As System.Windows.Forms.Label
        Return lblDetailsName
    End Function
    Friend Function txtNotes() As System.Windows.Forms.Label
        Return lblNotes
    End Function
    ''' <summary>
    ''' txtATID returns lblUserLastLogIn and txtGroup returns lbFilelDetails.
    ''' </summary>
    Friend Function txtATID() As System.Windows.Forms.Label
        Return lblUserLastLogIn
    End Function
    Friend Function txtGroup() As System.Windows.Forms.Label
        Return lbFilelDetails
    End Function
    ''' <summary>
    ''' lblATName and lblATID return Label22 and Label59.
    ''' </summary>
    Friend Function lblATName() As System.Windows.Forms.Label
        Return Label22
    End Function
    Friend Function lblATID() As System.Windows.Forms.Label
        Return Label59
    End Function
    Friend Function GetWorkoutTypeLabel() As Label
        Return lblWorkoutType
    End Function
    Friend Function GetWorkoutTypeTextLabel() As Label
        Return lblWorkoutTypeText
    End Function
    Friend Function GetPanelCheckBox() As Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Return chkGraph2
    End Function
    Friend Function GetUserNameLabel() As Label
        Return lblUserNameG1
    End Function
    Friend Function GetServerInfoLabelOne() As System.Windows.Forms.Label
        Return lblProgramNameG1
    End Function
    ''' <summary>
    ''' GetServerDbRadioButton returns rbServerDB and DbOptionCheckBox returns rbLocalDB. Despite
    ''' its name, DbOptionCheckBox is typed as a RadioButton.
    ''' </summary>
    Friend Function GetServerNameEditor() As Infragistics.Win.UltraWinEditors.UltraTextEditor
        Return txtServerName
    End Function
    Friend Function GetDbUserNameTextBox() As TextBox
        Return txtUserNameDB
    End Function
    Friend Function GetDbPasswordTextBox() As TextBox
        Return txtPasswordDB
    End Function
    Friend Function GetServerDbRadioButton() As RadioButton
        Return rbServerDB
    End Function
    Friend Function DbOptionCheckBox() As RadioButton
        Return rbLocalDB
    End Function
    Friend Function HeaderPathEditor() As Infragistics.Win.UltraWinEditors.UltraTextEditor
        Return txtReportHeader
    End Function
    ''' <summary>
    ''' FooterPathEditor and txtProgFileMidX both return txtReportFooter, so a write through either
    ''' name replaces the footer text.
    ''' </summary>
    Friend Function FooterPathEditor() As Infragistics.Win.UltraWinEditors.UltraTextEditor
        Return txtReportFooter
    End Function
    Friend Function txtProgFileMidX() As Infragistics.Win.UltraWinEditors.UltraTextEditor
        Return txtReportFooter
    End Function
    ''' <summary>
    ''' GetChartManager returns btnGlobalTabClose, an UltraButton.
    ''' </summary>
    Friend Function GetChartManager() As Infragistics.Win.Misc.UltraButton
        Return btnGlobalTabClose
    End Function
    ''' <summary>
    ''' Six names return the same CurveDBDataSet. DataLookups in frmCurve.Lookups searches its
    ''' tables through GetDataSet, so a row added or deleted through any of these names is seen by
    ''' those lookups.
    ''' </summary>
    Friend Function CurveDataSet() As CurveDBDataSet
        Return CurveDBDataSet
    End Function
    Friend Function CurveDBDataSet1() As CurveDBDataSet
        Return CurveDBDataSet
    End Function
    Friend Function GetDataSet() As CurveDBDataSet
        Return CurveDBDataSet
    End Function
    Friend Function mclsCurveDBDataSet() As CurveDBDataSet
        Return CurveDBDataSet
    End Function
    Friend Function TTMdb() As CurveDBDataSet
        Return CurveDBDataSet
    End Function
    Friend Function g_CurveDB() As CurveDBDataSet
        Return CurveDBDataSet
    End Function
    ''' <summary>
    ''' GetProgramsAdapter returns the RefUsersProgramsTableAdapter, which serves the
    ''' user-to-program link table rather than WorkoutsTableAdapter.
    ''' </summary>
    Friend Function GetUsersTableAdapter() As Global.UsersTableAdapter
        Return UsersTableAdapter
    End Function
    Friend Function GetProgramsAdapter() As Global.RefUsersProgramsTableAdapter
        Return RefUsersProgramsTableAdapter
    End Function
    Friend Function m_tdaDataResults() As Global.DataResultsTableAdapter
        Return DataResultsTableAdapter
    End Function
    ''' <summary>
    ''' StageBindingSource returns StagesBindingSource and WorkoutBindingSource returns
    ''' WorkoutsBindingSource.
    ''' </summary>
    Friend Function GetUsersBindingSource() As BindingSource
        Return UsersBindingSource
    End Function
    Friend Function StageBindingSource() As BindingSource
        Return StagesBindingSource
    End Function
    Friend Function WorkoutBindingSource() As BindingSource
        Return WorkoutsBindingSource
    End Function

    ''' <summary>
    ''' frmCurve.Navigation passes either treePrograms (through GetNavigationTree) or treeUserTree
    ''' (through ultraTreeEquip). On Enter it calls this only for a level-1 program node, or for a
    ''' level-2 node under a program-list parent that is not being edited.
    ''' </summary>
    Friend Sub AddNewNode(ByVal tree As Infragistics.Win.UltraWinTree.UltraTree)
        OpenWorkoutNode(tree)
    End Sub
    ' frmCurve.UnitConversion reads the unit names through the type; they are the fields of the form's Units.
    Partial Structure UnitSettings
        ''' <summary>
        ''' These shared functions read through My.Forms.frmCurve, the default instance, which
        ''' Visual Basic creates on first access. If a different frmCurve instance is the one on
        ''' screen, the units still come from the default instance.
        ''' </summary>
        Friend Shared Function Units_Distance() As String
            Return My.Forms.frmCurve.Units.DistanceUnits
        End Function
        Friend Shared Function Units_Speed() As String
            Return My.Forms.frmCurve.Units.SpeedUnits
        End Function
        Friend Shared Function Units_Pace() As String
            Return My.Forms.frmCurve.Units.PaceUnits
        End Function
        Friend Shared Function Units_Work() As String
            Return My.Forms.frmCurve.Units.WorkUnits
        End Function
        Friend Shared Function Units_Weight() As String
            Return My.Forms.frmCurve.Units.WeightUnits
        End Function
    End Structure
End Class
