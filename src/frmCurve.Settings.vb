Imports NGSRegistry

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

    ' Save Registry
    ' --------------------------------------------------------------------------
    Private Sub SaveLayout()
        ' Writes the form's whole layout and option state in one pass. It saves the toolbar layout
        ' to a file beside the executable, then writes registry values grouped by key. Last it
        ' calls SaveSettings, which writes the unit, report and database values and refreshes the
        ' dependent UI. Each write runs in order inside one Try, so the first exception skips
        ' every later write and SaveSettings too. The exception is only logged, and the values
        ' already written stay in the registry.
        Try
            ' The toolbar layout goes to a file in the application directory, so it does not
            ' depend on the registry writes below. The registry values then record the dock and
            ' float details for two toolbars separately.
            Me.MainToolbarsManager.SaveAsXml(My.Application.Info.DirectoryPath & NameLookup.Lookup(-1736390471), True)

            ' CStr of a Boolean stores the text "True" or "False", so any reader must compare or
            ' convert that text rather than a number.
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736396760), NameLookup.Lookup(-1736396782), CStr(Me.MainToolbarsManager.Toolbars.ToolbarsManager.LockToolbars))
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395351), NameLookup.Lookup(-1736396561), Me.exbarNavigationBar.Groups.ExplorerBar.NavigationMaxGroupHeaders)

            ' The same set of value names is written under one key per toolbar. This block also
            ' records Visible for this toolbar, while the block for the second toolbar below stops
            ' at the floating size.
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395499), NameLookup.Lookup(-1736396602), Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378545)).DockedColumn)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395499), NameLookup.Lookup(-1736396589), CStr(Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378545)).DockedPosition))
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395499), NameLookup.Lookup(-1736396626), Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378545)).DockedRow)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395499), NameLookup.Lookup(-1736396610), Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378545)).FloatingLocation.X)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395499), NameLookup.Lookup(-1736396650), Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378545)).FloatingLocation.Y)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395499), NameLookup.Lookup(-1736396434), Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378545)).FloatingSize.Height)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395499), NameLookup.Lookup(-1736396475), Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378545)).FloatingSize.Width)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395499), NameLookup.Lookup(-1736396451), CStr(Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378545)).Visible))

            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395321), NameLookup.Lookup(-1736396602), Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378605)).DockedColumn)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395321), NameLookup.Lookup(-1736396589), CStr(Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378605)).DockedPosition))
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395321), NameLookup.Lookup(-1736396626), Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378605)).DockedRow)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395321), NameLookup.Lookup(-1736396610), Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378605)).FloatingLocation.X)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395321), NameLookup.Lookup(-1736396650), Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378605)).FloatingLocation.Y)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395321), NameLookup.Lookup(-1736396434), Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378605)).FloatingSize.Height)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395321), NameLookup.Lookup(-1736396475), Me.MainToolbarsManager.Toolbars.Item(NameLookup.Lookup(-1736378605)).FloatingSize.Width)

            ' One group name is looked up in three different explorer bars, and each bar's
            ' expanded state is stored under its own value name in the same key.
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395137), NameLookup.Lookup(-1736396497), Me.exbarWorkoutPane.Groups.Item(NameLookup.Lookup(-1736384108)).Expanded.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395137), NameLookup.Lookup(-1736396488), Me.GetExplorerBar1.Groups.Item(NameLookup.Lookup(-1736384108)).Expanded.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395137), NameLookup.Lookup(-1736396514), Me.GetExplorerBar3.Groups.Item(NameLookup.Lookup(-1736384108)).Expanded.ToString)

            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395228), NameLookup.Lookup(-1736396681), Me.chkLagAlarm.Checked.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395228), NameLookup.Lookup(-1736396680), Me.GetCountDownCheckBox.Checked.ToString)
            ' Unlike the Boolean flags around it, the auto-save box keeps its CheckState as an
            ' integer (Unchecked 0, Checked 1, Indeterminate 2), so the third state survives the
            ' round trip.
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395228), NameLookup.Lookup(-1736396713), CInt(Me.GetAutoSaveCheckBox.CheckState))

            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395250), NameLookup.Lookup(-1736411705), Me.Options.ShowDistance.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395250), NameLookup.Lookup(-1736411865), Me.Options.ShowSpeed.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395250), NameLookup.Lookup(-1736396712), Me.Options.ShowHeartRate.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395250), NameLookup.Lookup(-1736411856), Me.Options.ShowTargetSpeed.ToString)

            ' These four values are read from the options form through My.Forms. They reflect
            ' whatever that form's instance holds at this moment. OptionGroup.Tag must be
            ' non-null, or ToString throws and the rest of the save is skipped.
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395029), NameLookup.Lookup(-1736395120), My.Forms.frmOptions.OptionGroup.Tag.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395029), NameLookup.Lookup(-1736394897), My.Forms.frmOptions.FirstOptionCheckBox.Checked.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395029), NameLookup.Lookup(-1736394884), My.Forms.frmOptions.SecondOptionCheckBox.Checked.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395029), NameLookup.Lookup(-1736394934), My.Forms.frmOptions.ThirdOptionCheckBox.Checked.ToString)

            ' These five values go under the main settings key. SaveSettings writes the same five
            ' values again, so they are also stored when it runs on its own path.
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394981), Me.HeaderPathEditor.Text)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394770), Me.FooterPathEditor.Text)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394827), Me.txtExportCsv.Text)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394767), Me.GetEnableGroupModeCheckBox.Checked.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394805), Me.GetAutoStartCheckBox.Checked.ToString)


            ' The group-mode value is written only while the feature is enabled. When it is
            ' disabled, the value stored earlier stays in the registry unchanged.
            If Me.GetEnableGroupModeCheckBox.Checked Then
                _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395228), NameLookup.Lookup(-1736394843), Me.GetGroupModeCheckBox.Checked.ToString)
            End If

            ' With the server option chosen, the connection string is built from four fixed
            ' fragments around the server name, user name and password. For example, a server "S",
            ' user "U" and password "P" give fragment1 + "S" + fragment2 + "U" + fragment3 + "P" +
            ' fragment4. Otherwise a single fixed value is used.
            If Me.GetServerDbRadioButton.Checked Then
                Me.MyForceDBConnectionString = NameLookup.Lookup(-1736396226) & Me.GetServerNameEditor.Text & NameLookup.Lookup(-1736396277) & Me.GetDbUserNameTextBox.Text & NameLookup.Lookup(-1736396040) & Me.GetDbPasswordTextBox.Text & NameLookup.Lookup(-1736396073)
            Else
                Me.MyForceDBConnectionString = NameLookup.Lookup(-1736388729)
            End If
            ' The connection string and the password are written under the current-user root,
            ' while the server name, user name and flags go under the local-machine root. Readers
            ' must query each one from the same root it was written to.
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_CURRENT_USER, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736388697), Me.MyForceDBConnectionString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394875), Me.GetServerNameEditor.Text)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736412273), Me.GetDbUserNameTextBox.Text)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_CURRENT_USER, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736419638), Me.GetDbPasswordTextBox.Text)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394860), Me.GetServerDbRadioButton.Checked.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736396699), Me.DbOptionCheckBox.Checked.ToString)

            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395041), NameLookup.Lookup(-1736377891), Me.chkDistanceRep.Checked.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395041), NameLookup.Lookup(-1736377944), Me.chkSpeedRep.Checked.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395041), NameLookup.Lookup(-1736377873), Me.chkHeartRateRep.Checked.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395041), NameLookup.Lookup(-1736378089), Me.chkTargetSpeedRep.Checked.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395041), NameLookup.Lookup(-1736377747), Me.chkDistSplits.Checked.ToString)
            ' The numeric editor's Value is stored as text through ToString, next to the Boolean
            ' flags for the report columns.
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736395041), NameLookup.Lookup(-1736377841), Me.txtDistSplits.Value.ToString)

            ' An empty firmware version skips the write, so the version stored last time is kept.
            If FirmwareVersion <> String.Empty Then
                _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736395130), FirmwareVersion)
            End If

            ' SaveSettings runs only after every write above has succeeded. It compares the
            ' database values it reads back with the controls and refreshes the labels and gauges.
            SaveSettings()
        Catch ex As Exception
            ' The same log tag is used here and in SaveSettings, so a logged failure does not show
            ' which of the two methods raised it.
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Persists the unit choices and report paths and pushes the unit texts into the Units object.
    ''' If any stored database setting differs from the controls, it rewrites those settings, warns
    ''' the user and closes the form. It then updates the Reports row in the database, refreshes the
    ''' labels and reapplies the gauge ranges. Any exception is logged and skips the steps that
    ''' remain.
    ''' </summary>
    Private Sub SaveSettings()

        Try
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736396065), Me.UnitValueTextBox.Text)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736396116), Me.UnitTitleTextBox.Text)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736396100), Me.UnitPathTextBox.Text)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736396147), Me.cboWeight.Text)

            ' The Units object is updated from the controls after their registry writes. PaceUnits
            ' is taken straight from the pace combo box.
            Me.Units.PaceUnits = Me.cboPace.Text

            Me.Units.WeightUnits = Me.cboWeight.Text
            Me.Units.DistanceUnits = Me.UnitValueTextBox.Text
            Me.Units.SpeedUnits = Me.UnitTitleTextBox.Text
            Me.Units.WorkUnits = Me.UnitPathTextBox.Text
            ' SampPerSecUnit takes the editor's display Text, while the registry value below
            ' stores its Value.
            Me.Units.SampPerSecUnit = Me.SizingNumericEditor.Text

            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736395926), Me.SizingNumericEditor.Value)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736395967), CStr(_distanceSetpoint))


            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394981), Me.HeaderPathEditor.Text)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394770), Me.FooterPathEditor.Text)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394827), Me.txtExportCsv.Text)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394767), Me.GetEnableGroupModeCheckBox.Checked.ToString)
            _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394805), Me.GetAutoStartCheckBox.Checked.ToString)

            ' Each clause reads as (stored = control) = False, which is True when the stored text
            ' differs from the control. Or does not short-circuit, so all four registry reads
            ' always run. For example, a stored server name "A" against the control text "B" is
            ' enough on its own to enter the branch. A missing value reads back as String.Empty.
            If _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736396699), String.Empty) = Me.DbOptionCheckBox.Checked.ToString = False Or _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394875), String.Empty) = Me.GetServerNameEditor.Text = False Or _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736412273), String.Empty) = Me.GetDbUserNameTextBox.Text = False Or _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_CURRENT_USER, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736419638), String.Empty) = Me.GetDbPasswordTextBox.Text = False Then

                If Me.GetServerDbRadioButton.Checked Then

                    Me.MyForceDBConnectionString = NameLookup.Lookup(-1736396226) & Me.GetServerNameEditor.Text & NameLookup.Lookup(-1736396277) & Me.GetDbUserNameTextBox.Text & NameLookup.Lookup(-1736396040) & Me.GetDbPasswordTextBox.Text & NameLookup.Lookup(-1736396073)
                Else
                    Me.MyForceDBConnectionString = NameLookup.Lookup(-1736388729)
                End If
                _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_CURRENT_USER, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736388697), Me.MyForceDBConnectionString)
                _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394875), Me.GetServerNameEditor.Text)
                _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736412273), Me.GetDbUserNameTextBox.Text)
                _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_CURRENT_USER, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736419638), Me.GetDbPasswordTextBox.Text)
                _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394860), Me.GetServerDbRadioButton.Checked.ToString)
                _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736396699), Me.DbOptionCheckBox.Checked.ToString)


                ' The message is shown only after the new database values have been written, so
                ' they are in place before the form closes.
                MsgBox(NameLookup.Lookup(-1736395941), MsgBoxStyle.Exclamation)
                _closedByValidation = True
                ' The flag is set before Close, so the closing handlers can see that validation
                ' caused the close. Close does not leave this method, so the group-mode, report
                ' and gauge steps below still run.
                Me.Close()
            End If

            ' Disabling group mode also unchecks and hides its sub-option. This happens after the
            ' registry writes, so the unchecked state reaches the registry only on a later save.
            If Me.GetEnableGroupModeCheckBox.Checked Then
                Me.treeUserTree.Nodes.Item(NameLookup.Lookup(-1736390409)).Visible = True
                Me.GetGroupModeCheckBox.Visible = True
            Else
                Me.treeUserTree.Nodes.Item(NameLookup.Lookup(-1736390409)).Visible = False
                Me.GetGroupModeCheckBox.Checked = False
                Me.GetGroupModeCheckBox.Visible = False
            End If


            Dim bLagi As CurveDBDataSet.ReportsRow

            ' This code expects the Reports table to contain the row at index 0. If it is not
            ' there, the exception goes to the Catch and the labels and gauges are not refreshed.
            bLagi = Me.CurveDataSet.GetReportsTable.GetRow(0)
            ' Each path gets the same looked-up prefix, and the graph path is built from the
            ' application directory plus a fixed suffix.
            bLagi.HeaderPath = NameLookup.Lookup(-1736395826) & Me.HeaderPathEditor.Text
            bLagi.FooterPath = NameLookup.Lookup(-1736395826) & Me.FooterPathEditor.Text
            bLagi.Graph = NameLookup.Lookup(-1736395826) & My.Application.Info.DirectoryPath & NameLookup.Lookup(-1736390212)

            ' EndEdit commits any pending edit in the bound controls to the row before Update.
            ' Without it, a value still being typed would not reach the database.
            Me.ReportsBindingSource.EndEdit()

            Me.ReportsTableAdapter.Update(Me.CurveDataSet.GetReportsTable)
            ' AcceptChanges runs after the adapter has written the rows. It marks them unchanged
            ' so a later Update does not send them again.
            Me.CurveDataSet.AcceptChanges()


            ' The labels are refreshed only after the Units object holds the new unit texts.
            UpdateLabels()

            ' With no user logged in (id 0), the weight editor gets a default. A weight unit equal
            ' to the looked-up text gives 70, and any other text, including an empty one, gives
            ' 150.
            If LoggedInUserId = 0 Then
                If Me.Units.WeightUnits = NameLookup.Lookup(-1736384740) Then
                    Me.GetWeightEditor.Value = 70
                Else
                    Me.GetWeightEditor.Value = 150
                End If
            End If

            ' Both gauge updates come last so they use the units and sampling value set above.
            ApplyCircularGaugeMaximum()

            ApplyLinearGaugeRanges()

        Catch ex As Exception
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try
    End Sub

    ''' <summary>
    ''' Loads the saved settings into the form's controls and the Units object when the main
    ''' settings key exists. Whether or not it exists, the gauge maximum and ranges are reapplied
    ''' afterwards. Any exception rejects the pending DataSet changes and is logged under its own
    ''' tag.
    ''' </summary>
    Private Sub LoadSettings()
        Try


            ' If the key is missing, for example before the first save, the controls keep their
            ' current values and only the gauge updates run.
            If _registry.DoesKeyExist(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644)) Then

                Me.UnitValueTextBox.Text = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736396065), String.Empty)
                Me.UnitTitleTextBox.Text = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736396116), String.Empty)
                Me.UnitPathTextBox.Text = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736396100), String.Empty)
                Me.cboWeight.Text = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736396147), String.Empty)
                ' PaceUnits comes from the pace combo box's current text, not from the registry.
                Me.Units.PaceUnits = Me.cboPace.Text

                Me.Units.WeightUnits = Me.cboWeight.Text

                Me.Units.DistanceUnits = Me.UnitValueTextBox.Text
                Me.Units.SpeedUnits = Me.UnitTitleTextBox.Text
                Me.Units.WorkUnits = Me.UnitPathTextBox.Text

                ' The stored text is converted implicitly to the editor's numeric Value, and
                ' SampPerSecUnit is then read back as the editor's Text. If the value is missing,
                ' an empty string that cannot convert throws, and control goes to the Catch.
                Me.SizingNumericEditor.Value = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736395926), String.Empty)
                Me.Units.SampPerSecUnit = Me.SizingNumericEditor.Text


                Me.HeaderPathEditor.Text = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394981), String.Empty)
                Me.FooterPathEditor.Text = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394770), String.Empty)

                ' The connection string and password are read from the current-user root, the same
                ' root they were written to, and the other database values from the local-machine
                ' root.
                Me.MyForceDBConnectionString = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_CURRENT_USER, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736388697), String.Empty)
                Me.GetServerNameEditor.Text = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394875), String.Empty)
                Me.GetDbUserNameTextBox.Text = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736412273), String.Empty)
                Me.GetDbPasswordTextBox.Text = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_CURRENT_USER, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736419638), String.Empty)
                ' These assignments convert the stored "True"/"False" text to Boolean implicitly.
                ' Any other text, including the empty default for a missing value, throws, and the
                ' remaining loads and the gauge updates are skipped.
                Me.GetServerDbRadioButton.Checked = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394860), String.Empty)
                Me.DbOptionCheckBox.Checked = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736396699), String.Empty)

                Me.txtExportCsv.Text = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394827), String.Empty)

                Me.GetEnableGroupModeCheckBox.Checked = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394767), String.Empty)
                Me.GetAutoStartCheckBox.Checked = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, NameLookup.Lookup(-1736390644), NameLookup.Lookup(-1736394805), String.Empty)


            End If

            ' These gauge updates run after the key check, so they run on every successful load
            ' even when nothing was read.
            ApplyCircularGaugeMaximum()

            ApplyLinearGaugeRanges()
        Catch ex As Exception
            ' RejectChanges discards every pending change in the DataSet, not only the changes
            ' made during this load, before the error is logged.
            Me.CurveDataSet.RejectChanges()
            Me._errorLogger.LogError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736395822))


        End Try

    End Sub

    ' -------------------------------------------------------------------------

End Class
