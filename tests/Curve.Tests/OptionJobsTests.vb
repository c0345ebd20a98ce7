Imports System.Windows.Forms
Imports Curve
Imports Microsoft.Win32
Imports Xunit

''' <summary>The options tab, the option dialogs, navigation, shortcut keys and the close, as a user does them.</summary>
Public Class OptionJobsTests

    ''' <summary>The machine key under which the options tab's settings are kept.</summary>
    Private Shared ReadOnly SettingsKey As String = "HKEY_LOCAL_MACHINE\" & StringTable.Lookup(-1736390644)

    ''' <summary>
    ''' Registry.GetValue gives Nothing when the value is missing, and also when the key is missing.
    ''' </summary>
    Private Shared Function Setting(ByVal id As Integer) As Object
        Return Registry.GetValue(SettingsKey, StringTable.Lookup(id), Nothing)
    End Function

    Private Shared Function CircularMaximum(ByVal curve As frmCurve) As Double
        ' The gauge and its scale are looked up under the same name. The cast to CircularScale is
        ' needed to reach Maximum.
        Return CType(curve.gaugeSpeed.CircularGauges(StringTable.Lookup(-1736383311)).Scales(StringTable.Lookup(-1736383311)), Dundas.Gauges.WinControl.CircularScale).Maximum
    End Function

    ' Jobs 32, 33 and 40: units and sample rate chosen on the options tab (Start is locked there)
    ' are saved at close and put back, with their labels and gauge ranges, at the next start.
    <Fact>
    Public Sub UnitsAndSampleRateAreSavedAtCloseAndRestoredAtTheNextStart()
        Using program As New RunningProgram()
            Dim startLockedOnOptions As Boolean = True
            ' Each Run is a separate start of the window. The second Run can see only what the
            ' first one saved when it closed, which is what proves the values survive a restart.
            program.Run(
                Sub(curve)
                    curve.GetMainTab().Tabs(c.cfTab1).Selected = True
                    ' While the options tab is selected, Start is expected to be disabled.
                    startLockedOnOptions = Not curve.btnStart.Enabled
                    curve.cboDistance.Text = StringTable.Lookup(-1736386350)
                    curve.cboSpeed.Text = StringTable.Lookup(-1736386465)
                    curve.cboWeight.Text = StringTable.Lookup(-1736384740)
                    curve.txtDataColRate.Value = 7
                End Sub)
            Assert.True(startLockedOnOptions)

            Dim distance As String = Nothing, distanceLabel As String = Nothing, rate As Object = Nothing
            Dim maximum As Double, startFreedAfterOptions As Boolean
            program.Run(
                Sub(curve)
                    distance = curve.cboDistance.Text
                    distanceLabel = curve.lblUnitDistance1.Text
                    maximum = CircularMaximum(curve)
                    rate = curve.txtDataColRate.Value
                    curve.GetMainTab().Tabs(c.cfTab1).Selected = True
                    ' Selecting the options tab and then another one is what a user's leaving the
                    ' tab looks like. IsDisposed is checked as well, because leaving with changed
                    ' database settings closes the window, as the next test shows.
                    curve.GetMainTab().Tabs(c.RPTab).Selected = True
                    startFreedAfterOptions = curve.btnStart.Enabled AndAlso Not curve.IsDisposed
                End Sub)
            Assert.Equal(StringTable.Lookup(-1736386350), distance)
            Assert.Contains(StringTable.Lookup(-1736386350), distanceLabel)
            ' 25.0 is the gauge maximum expected for the speed unit chosen in the first Run.
            Assert.Equal(25.0, maximum)
            Assert.Equal(7, CInt(rate))
            Assert.True(startFreedAfterOptions)
        End Using
    End Sub

    ' Choosing the server database opens its fields; leaving the options tab with a new
    ' server stores it, the password for this user alone, and closes the program for a restart.
    <Fact>
    Public Sub ChangedDatabaseSettingsAreStoredAndRestartTheProgram()
        ' These machine-wide settings are shared by every run on the machine. They are read first
        ' so the Finally block can put them back.
        Dim names = {-1736394875, -1736394860, -1736396699}
        Dim before = names.Select(Function(id) Setting(id)).ToArray()
        ' The per-user key uses the same subkey path as the machine key, under the current user's
        ' hive.
        Dim userKey = "HKEY_CURRENT_USER\" & StringTable.Lookup(-1736390644)
        Try
            Using program As New RunningProgram()
                ' Unique values mean nothing left over from an earlier run can satisfy the
                ' asserts.
                Dim server = "server-" & Guid.NewGuid().ToString("N")
                Dim password = "password-" & Guid.NewGuid().ToString("N")
                Dim fieldsOpen As Boolean, closedForRestart As Boolean
                program.Run(
                    Sub(curve)
                        curve.GetMainTab().Tabs(c.cfTab1).Selected = True
                        curve.rbServerDB.Checked = True
                        fieldsOpen = curve.gbxServerInf.Enabled
                        curve.txtServerName.Text = server
                        curve.txtPasswordDB.Text = password
                        curve.GetMainTab().Tabs(c.RPTab).Selected = True
                        ' The window closing here, during the lambda, is the restart the test
                        ' expects.
                        closedForRestart = curve.IsDisposed
                    End Sub)
                Assert.True(fieldsOpen)
                Assert.True(closedForRestart)
                Assert.Equal(server, Setting(-1736394875))
                Assert.Equal(True.ToString(), Setting(-1736394860))
                ' The machine-wide value under the password's name must not hold the typed
                ' password, while the current user's key holds it verbatim.
                Assert.NotEqual(password, Setting(-1736419638))
                Assert.Equal(password, Registry.GetValue(userKey, StringTable.Lookup(-1736419638), Nothing))
            End Using
        Finally
            ' ?. skips the cleanup when the user key is missing, and DeleteValue with False does
            ' not throw for a value that is missing.
            Registry.CurrentUser.OpenSubKey(StringTable.Lookup(-1736390644), True)?.DeleteValue(StringTable.Lookup(-1736419638), False)
            For i = 0 To names.Length - 1
                ' A setting that was missing before comes back as an empty string, so after the
                ' test the value exists either way.
                Registry.SetValue(SettingsKey, StringTable.Lookup(names(i)), If(before(i), ""))
            Next
        End Try
    End Sub

    ' The auto-save switch names its state; a manual end condition opens its field.
    <Fact>
    Public Sub RunSwitchesShowTheirState()
        Using program As New RunningProgram()
            Dim texts As New List(Of String), timeField As New List(Of Boolean)
            program.Run(
                Sub(curve)
                    ' The three states are set in the same order as the expected texts.
                    For Each state In {CheckState.Indeterminate, CheckState.Checked, CheckState.Unchecked}
                        curve.chkAutoSave.CheckState = state
                        texts.Add(curve.chkAutoSave.Text)
                    Next
                    For Each checked In {True, False}
                        curve.chkboxTime.Checked = checked
                        ' The time field is expected to be enabled only while its checkbox is
                        ' ticked.
                        timeField.Add(curve.txtboxTime.Enabled)
                    Next
                End Sub)
            Assert.Equal({StringTable.Lookup(-1736399853), StringTable.Lookup(-1736399640), StringTable.Lookup(-1736376837)}, texts)
            Assert.Equal({True, False}, timeField)
        End Using
    End Sub

    ' The workout properties and points tools open their dialogs.
    <Fact>
    Public Sub ToolsOpenTheWorkoutPropertiesAndPointsDialogs()
        Using program As New RunningProgram()
            Dim answers As New List(Of DialogResult)
            program.Run(
                Sub(curve)
                    For Each key In {"Workout properties", "PP"}
                        ' Each tool is found by its key and its click is raised through the
                        ' manager, as a click on the toolbar would raise it.
                        curve.fileToolbarsManager.OnToolClick(New Infragistics.Win.UltraWinToolbars.ToolClickEventArgs(curve.fileToolbarsManager.Tools(key)))
                    Next
                    ' Both dialogs are expected to have returned by now and to hold OK.
                    answers.Add(Global.Curve.My.MyProject.Forms.frmOptions.DialogResult)
                    answers.Add(Global.Curve.My.MyProject.Forms.frmPropertiesPoints.DialogResult)
                End Sub)
            Assert.Equal(New DialogResult() {DialogResult.OK, DialogResult.OK}, answers.ToArray())
        End Using
    End Sub

    ' The About and Help tools, clicked on the toolbar: About shows the About box (no firmware
    ' without a device); Help hands the program's help file to the system's help viewer.
    <Fact>
    Public Sub TheAboutAndHelpToolsShowTheAboutBoxAndTheHelpFile()
        Dim viewerOutput = IO.Path.Combine(IO.Path.GetTempPath(), "curve-help-" & Guid.NewGuid().ToString("N"))
        Dim viewer = viewerOutput & ".sh"
        ' The script writes whatever arguments it is given into viewerOutput, so the test can read
        ' which file was handed to the help viewer.
        IO.File.WriteAllText(viewer, "#!/bin/sh" & vbLf & "echo ""$@"" > " & viewerOutput & vbLf)
        Process.Start("chmod", "+x " & viewer).WaitForExit()
        ' MONO_HELP_VIEWER points Mono's help at the script. chmod first makes it executable,
        ' which needs a Unix shell.
        Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", viewer)
        Try
            Using program As New RunningProgram()
                Dim firmware As String = Nothing, helpFile As String = Nothing
                program.Run(
                    Sub(curve)
                        ' This takes the items of every ToolStrip placed directly on the form.
                        ' Single with Visible requires exactly one visible item of each name.
                        Dim toolItems = curve.Controls.OfType(Of ToolStrip)().SelectMany(Function(strip) strip.Items.Cast(Of ToolStripItem)())
                        toolItems.Single(Function(item) item.Text = "About" AndAlso item.Visible).PerformClick()
                        firmware = Global.Curve.My.MyProject.Forms.frmAboutBox.lblFirmVer.Text
                        helpFile = curve.hpAdvancedCHM.HelpNamespace
                        toolItems.Single(Function(item) item.Text = "Help" AndAlso item.Visible).PerformClick()
                    End Sub)
                ' With no device, the firmware label keeps only its prefix.
                Assert.Equal("Firmware: ", firmware)
                Assert.True(IO.File.Exists(helpFile), helpFile)
                Dim waited = Stopwatch.StartNew()
                ' The viewer runs as a separate process. The test polls for up to 10 s in 100 ms
                ' steps; if no file appears, ReadAllText throws and the test fails.
                While Not IO.File.Exists(viewerOutput) AndAlso waited.Elapsed.TotalSeconds < 10
                    Threading.Thread.Sleep(100)
                End While
                ' Trim removes the newline that echo adds.
                Assert.Equal(helpFile, IO.File.ReadAllText(viewerOutput).Trim())
            End Using
        Finally
            ' The variable is cleared so later tests in the same process do not launch the script.
            Environment.SetEnvironmentVariable("MONO_HELP_VIEWER", Nothing)
            IO.File.Delete(viewer)
            IO.File.Delete(viewerOutput)
        End Try
    End Sub

    ' Leaving the options tab hides it; choosing the options group shows and selects it again.
    <Fact>
    Public Sub TheOptionsGroupShowsTheOptionsTabAgainAfterItWasLeft()
        Using program As New RunningProgram()
            Dim hiddenWhenLeft As Boolean, shownAgain As Boolean
            program.Run(
                Sub(curve)
                    Dim bar = curve.exbarNavigationBar
                    curve.GetMainTab().Tabs(c.cfTab1).Selected = True
                    curve.GetMainTab().Tabs(c.RPTab).Selected = True
                    ' After another tab is chosen, the options tab is expected to be hidden, not
                    ' just deselected.
                    hiddenWhenLeft = Not curve.GetMainTab().Tabs(c.cfTab1).Visible
                    bar.OnGroupClick(bar.Groups(StringTable.Lookup(-1736378810)))
                    ' The options tab must be visible again and also be the active tab.
                    shownAgain = curve.GetMainTab().Tabs(c.cfTab1).Visible AndAlso curve.tabMainCtl.ActiveTab.Key = c.cfTab1
                End Sub)
            Assert.True(hiddenWhenLeft)
            Assert.True(shownAgain)
        End Using
    End Sub

    ' Leaving the options tab stores the report header and footer in the Reports row; "enable group
    ' mode" shows the users tree's group node and the group-mode box, and unticking it hides both.
    <Fact>
    Public Sub LeavingOptionsStoresTheReportRowAndGroupModeShowsTheGroupNode()
        Using program As New RunningProgram()
            program.StoreDatabaseChoice()
            Dim shown As New List(Of Boolean)
            program.Run(
                Sub(curve)
                    curve.GetMainTab().Tabs(c.cfTab1).Selected = True
                    curve.txtReportHeader.Text = "header.png"
                    curve.txtReportFooter.Text = "footer.png"
                    ' Each pass records the group node and the group-mode box, so True then False
                    ' must give True, True, False, False.
                    For Each enabled In {True, False}
                        curve.chkEnableGroupMode.Checked = enabled
                        shown.Add(curve.GetUsersTree().Nodes(StringTable.Lookup(-1736390409)).Visible)
                        shown.Add(curve.chkboxGroupMode.Visible)
                    Next
                    curve.GetMainTab().Tabs(c.RPTab).Selected = True
                End Sub)
            ' The row is read straight from the database after the window has closed, so it shows
            ' what leaving the options tab wrote.
            Dim reports As New CurveDBDataSet.ReportsDataTable()
            program.Adapter(Of ReportsTableAdapter)().Fill(reports)
            Assert.Equal({True, True, False, False}, shown)
            ' The stored path is a fixed prefix followed by the name typed into the box.
            Assert.Equal(StringTable.Lookup(-1736395826) & "header.png", reports(0).HeaderPath)
            Assert.Equal(StringTable.Lookup(-1736395826) & "footer.png", reports(0).FooterPath)
        End Using
    End Sub

    ' The report header's browse button puts the chosen file into the header box, the footer's
    ' into the footer box.
    <Fact>
    Public Sub EachBrowseButtonPutsTheChosenFileIntoItsOwnBox()
        Using program As New RunningProgram()
            ' A unique folder keeps this run's files apart from others. It is deleted before the
            ' asserts, which compare strings only.
            Dim folder = IO.Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "curve-browse-" & Guid.NewGuid().ToString("N"))).FullName
            Dim boxes As New List(Of String)
            program.Run(
                Sub(curve)
                    ' The group is chosen first because Button.PerformClick does nothing unless
                    ' the button can be selected, which needs it visible and enabled.
                    curve.exbarNavigationBar.OnGroupClick(curve.exbarNavigationBar.Groups(StringTable.Lookup(-1736412246)))
                    For Each pair In {Tuple.Create(curve.txtReportHeader, "header"), Tuple.Create(curve.txtReportFooter, "footer")}
                        Dim chosen = IO.Path.Combine(folder, pair.Item2 & ".png")
                        ' An empty file is written so the chosen path names a real file.
                        IO.File.WriteAllText(chosen, "")
                        curve.openReportFileDialog1.FileName = chosen
                        ' Each box must hold exactly one Button among its child controls, or
                        ' Single throws.
                        Dim browse = pair.Item1.Controls.OfType(Of Button)().Single()
                        ' Each button is focused before it is clicked, as a user's click would
                        ' focus it.
                        browse.Focus()
                        browse.PerformClick()
                    Next
                    boxes.Add(curve.txtReportHeader.Text)
                    boxes.Add(curve.txtReportFooter.Text)
                End Sub)
            IO.Directory.Delete(folder, True)
            Assert.Equal({"header.png", "footer.png"}.Select(Function(f) IO.Path.Combine(folder, f)), boxes)
        End Using
    End Sub

    ' A navigation group selects its tab and status panels; the close button hides the tab.
    <Fact>
    Public Sub NavigationGroupsSelectTabsAndTheCloseButtonHidesOne()
        Using program As New RunningProgram()
            ' The same key picks both the navigation group and its tab.
            Dim graphs = StringTable.Lookup(-1736388462)
            Dim selected As String = Nothing, graphPanels As Boolean, editorPanels As Boolean, graphsShown As Boolean = True
            program.Run(
                Sub(curve)
                    Dim bar = curve.exbarNavigationBar
                    bar.OnGroupClick(bar.Groups(graphs))
                    selected = curve.tabMainCtl.ActiveTab.Key
                    ' The "FirstTab" and "UpperGraph" panels are expected to swap as the group
                    ' changes: one is shown and the other hidden.
                    graphPanels = curve.StatusBar.Panels("FirstTab").Visible AndAlso Not curve.StatusBar.Panels("UpperGraph").Visible
                    ' The close button acts on the active tab, here the one just selected.
                    curve.btnGlobalTabClose.PerformClick()
                    graphsShown = curve.tabMainCtl.Tabs(graphs).Visible
                    bar.OnGroupClick(bar.Groups(StringTable.Lookup(-1736387289)))
                    editorPanels = curve.StatusBar.Panels("UpperGraph").Visible AndAlso Not curve.StatusBar.Panels("FirstTab").Visible
                End Sub)
            Assert.Equal(graphs, selected)
            Assert.True(graphPanels)
            Assert.False(graphsShown)
            Assert.True(editorPanels)
        End Using
    End Sub

    ' F5 typed on the reports tab exports the report chart with the chosen series.
    <Fact>
    Public Sub F5OnTheReportsTabExportsTheChosenSeries()
        Using program As New RunningProgram()
            Dim shown As New List(Of Boolean)
            program.Run(
                Sub(curve)
                    curve.exbarNavigationBar.OnGroupClick(curve.exbarNavigationBar.Groups(StringTable.Lookup(-1736412246)))
                    curve.chkDistanceRep.Checked = False
                    curve.chkSpeedRep.Checked = True
                    curve.chkTargetSpeedRep.Checked = False
                    ' The key as the message loop hands it to the hook.
                    curve.kbHook.PreFilterMessage(Message.Create(curve.tabMainCtl.Handle, &H100, New IntPtr(Keys.F5), IntPtr.Zero))
                    ' Visible is read through late binding on the first four series. Only the
                    ' second is expected to show, with only the speed box ticked.
                    shown.AddRange(curve.TChartReport.Series.Cast(Of Object).Take(4).Select(Function(s) CBool(CObj(s).Visible)))
                End Sub)
            Assert.Equal({False, True, False, False}, shown)
        End Using
    End Sub

    ' The close, once confirmed, saves the layout and switches and ends the program; a
    ' close answered No leaves a run without a device going.
    <Fact>
    Public Sub ConfirmedCloseSavesTheSwitchesAndEnds()
        Using program As New RunningProgram()
            Dim alarm As Boolean, runKept As Boolean
            ' Run returns the main form so the test can check, after the lambda ends, that the
            ' window was disposed.
            Dim mainForm = program.Run(
                Sub(curve)
                    ' The alarm switch is flipped from its current value so the saved value has to
                    ' change.
                    alarm = Not curve.chkLagAlarm.Checked
                    curve.chkLagAlarm.Checked = alarm
                    ' A run that would not tick during the test.
                    curve.RefreshTimer.Interval = TimeSpan.FromHours(1).TotalMilliseconds
                    curve.RefreshTimer.Enabled = True
                    ' Decline is set only around this Close. The test expects that close to be
                    ' refused, with the window and timer kept.
                    program.Decline = True
                    curve.Close()
                    program.Decline = False
                    runKept = curve.RefreshTimer.Enabled AndAlso Not curve.IsDisposed
                    ' The timer is stopped before the lambda returns, so no run is going at the
                    ' confirmed close that the IsDisposed assert expects.
                    curve.RefreshTimer.Enabled = False
                End Sub)
            Assert.True(runKept)
            Assert.True(mainForm.IsDisposed)
            ' The switch is stored under another machine key, as the Boolean's ToString text.
            Assert.Equal(alarm.ToString(), Registry.GetValue("HKEY_LOCAL_MACHINE\" & StringTable.Lookup(-1736395228), StringTable.Lookup(-1736396681), Nothing))
        End Using
    End Sub

End Class
