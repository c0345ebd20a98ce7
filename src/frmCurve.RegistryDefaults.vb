Imports NGSRegistry
Imports NGSRegistry.clsNGSRegistry
Imports Softgroup.NetResize.ResizeControlManager

Imports Infragistics.Win
Imports Infragistics.Win.UltraWinToolbars
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinTabControl
Imports Infragistics.Win.UltraWinStatusBar
Imports Infragistics.Win.UltraWinTree


Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Writes a first-run set of defaults under the CurrentUser root, but only when the "MARS" key
    ''' is missing. Once that key exists, every later call skips the whole body and writes nothing.
    ''' On the first-run path it starts by saving the toolbar layout as XML to TempView.xml in the
    ''' application folder. Several controls are also given new values here, so the form and the
    ''' stored defaults agree. Any exception is logged and swallowed. Keys and values written before
    ''' the failing line stay, and because "MARS" is created first, a later call will not fill in
    ''' the rest.
    ''' </summary>
    Private Sub SaveLayoutToRegistry()
        Try
            If Not _registry.DoesKeyExist(ERegistryPossibleRoots.CurrentUser, "MARS") Then
                'Save the UI View
                Me.GetToolbarsManager().SaveAsXml(My.Application.Info.DirectoryPath & "\TempView.xml", True)

                'Default Registry Key is missing, create the default reg structure
                _registry.CreateKey(ERegistryPossibleRoots.CurrentUser, "MARS")
                ' These keys, and the ones below, are created before values are written into them.
                ' Value names repeat across keys (Dock, X, Y and so on appear in both toolbar
                ' keys), so only the key argument tells them apart.
                _registry.CreateKey(ERegistryPossibleRoots.CurrentUser, "Toolbar")
                _registry.CreateKey(ERegistryPossibleRoots.CurrentUser, "Toolbar_General")
                _registry.CreateKey(ERegistryPossibleRoots.CurrentUser, "App")


                ' The marker is written as the integer 1, whereas most flags below are
                ' Boolean.ToString text, "True" or "False".
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", "First Time", 1)

                'Create folder keys
                _registry.CreateKey(ERegistryPossibleRoots.CurrentUser, "Explorer")
                ' These two key names are looked up at run time. The same lookups are used again
                ' as key names for values further down, so those values land under the keys
                ' created here.
                _registry.CreateKey(ERegistryPossibleRoots.CurrentUser, NameLookup.Lookup(-1736395228))
                _registry.CreateKey(ERegistryPossibleRoots.CurrentUser, NameLookup.Lookup(-1736395250))
                _registry.CreateKey(ERegistryPossibleRoots.CurrentUser, "Uncheck")
                _registry.CreateKey(ERegistryPossibleRoots.CurrentUser, "Folders")

                'Create Default Folder
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", "AppPath", Me.FirmwareVersion)
                ' My.Forms.frmOptions is the default instance of the options form and is created
                ' on first access if needed. Its Tag is read through ToString, so a Tag of Nothing
                ' throws, sends control to the catch and leaves every value from here on
                ' unwritten.
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Uncheck", "FolderType", My.Forms.frmOptions.OptionGroup.Tag.ToString)

                'Create Folder types
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Uncheck", "FolderLocal", My.Forms.frmOptions.FirstOptionCheckBox.Checked.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Uncheck", "FolderRemote", My.Forms.frmOptions.SecondOptionCheckBox.Checked.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Uncheck", "FolderNone", My.Forms.frmOptions.ThirdOptionCheckBox.Checked.ToString)

                ' Both editors are set to files under the application folder before their text is
                ' stored, so the form shows what the registry holds. With the application in
                ' <app>, "General Location" becomes <app>\General\eng03600.dll.
                Me.GetGeneralLocationEditor().Text = My.Application.Info.DirectoryPath & "\General\eng03600.dll"
                Me.GetEngineLocationEditor().Text = My.Application.Info.DirectoryPath & "\Engine\esk03600.dll"
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", "General Location", Me.GetGeneralLocationEditor().Text)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", "Engine Location", Me.GetEngineLocationEditor().Text)

                ' Check box states are stored as Boolean.ToString text, "True" or "False".
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", "PanelView", Me.GetEnableGroupModeCheckBox().Checked.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", "Status", Me.GetAutoStartCheckBox().Checked.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, NameLookup.Lookup(-1736395228), "PropertiesProfile", Me.GetGroupModeCheckBox().Checked.ToString)

                ' The export folder defaults to the user's Documents folder, and the same text is
                ' then stored as "Documents".
                Me.txtExportCsv.Text = My.Computer.FileSystem.SpecialDirectories.MyDocuments
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", "Documents", Me.txtExportCsv.Text)

                ' The form's connection string is set first, so the value written on the next line
                ' and the form's member hold the same text.
                Me.MyForceDBConnectionString = "PROVIDER=MSOLAP;DATA SOURCE=localhost;USER ID=MARSService;PASSWORD=<password>;INITIAL CATALOG=MARSDW"

                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", "ForceOLAPDBConn", Me.MyForceDBConnectionString)

                ' These values are copied from the editors' current text, so an editor left empty
                ' stores an empty string.
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", "DefaultPath", Me.GetServerNameEditor().Text)

                ' "Database Location" takes the user name text box and "Cross Section Database
                ' Location" takes the password text box.
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", "Database Location", Me.GetDbUserNameTextBox().Text)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", "Cross Section Database Location", Me.GetDbPasswordTextBox().Text)

                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", NameLookup.Lookup(-1736394860), Me.GetServerDbRadioButton().Checked.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "MARS", NameLookup.Lookup(-1736396699), Me.rbLocalDB.Checked.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, NameLookup.Lookup(-1736395228), NameLookup.Lookup(-1736396681), Me.chkLagAlarm.Checked.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, NameLookup.Lookup(-1736395228), NameLookup.Lookup(-1736396680), Me.GetCountDownCheckBox().Checked.ToString)
                ' CheckState is stored as its integer (0 Unchecked, 1 Checked, 2 Indeterminate),
                ' so a three-state value survives, unlike the True/False text used for the two
                ' check boxes above.
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, NameLookup.Lookup(-1736395228), NameLookup.Lookup(-1736396713), CInt(Me.GetAutoSaveCheckBox().CheckState))

                ' The four Options properties are stored with ToString under the second looked-up
                ' key.
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, NameLookup.Lookup(-1736395250), NameLookup.Lookup(-1736411705), Me.Options.ShowDistance.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, NameLookup.Lookup(-1736395250), NameLookup.Lookup(-1736411865), Me.Options.ShowSpeed.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, NameLookup.Lookup(-1736395250), NameLookup.Lookup(-1736396712), Me.Options.ShowHeartRate.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, NameLookup.Lookup(-1736395250), NameLookup.Lookup(-1736411856), Me.Options.ShowTargetSpeed.ToString)

                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, NameLookup.Lookup(-1736396760), "Tool_ToolX", Me.GetToolbarsManager().Toolbars.ToolbarsManager.LockToolbars.ToString)
                ' NavigationMaxGroupHeaders is passed as a number, not as text.
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "App", "MaxBtn", Me.exbarNavigationBar.Groups.ExplorerBar.NavigationMaxGroupHeaders)


                ' Each toolbar's state goes into eight values whose names differ from the
                ' properties. Dock holds DockedColumn, XDock holds DockedPosition and YDock holds
                ' DockedRow, while X, Y, Height and Width hold the floating location and size.
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar", "Dock", Me.GetToolbarsManager().Toolbars("Menubar").DockedColumn)
                ' CStr turns the DockedPosition enum into its underlying number as text, while the
                ' other numbers in this block are passed as integers.
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar", "XDock", CStr(Me.GetToolbarsManager().Toolbars("Menubar").DockedPosition))
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar", "YDock", Me.GetToolbarsManager().Toolbars("Menubar").DockedRow)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar", "X", Me.GetToolbarsManager().Toolbars("Menubar").FloatingLocation.X)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar", "Y", Me.GetToolbarsManager().Toolbars("Menubar").FloatingLocation.Y)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar", "Height", Me.GetToolbarsManager().Toolbars("Menubar").FloatingSize.Height)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar", "Width", Me.GetToolbarsManager().Toolbars("Menubar").FloatingSize.Width)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar", "Visible", Me.GetToolbarsManager().Toolbars("Menubar").Visible.ToString)

                ' ToolbarGeneral is written with the same eight value names under its own key.
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar_General", "Dock", Me.GetToolbarsManager().Toolbars("ToolbarGeneral").DockedColumn)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar_General", "XDock", CStr(Me.GetToolbarsManager().Toolbars("ToolbarGeneral").DockedPosition))
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar_General", "YDock", Me.GetToolbarsManager().Toolbars("ToolbarGeneral").DockedRow)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar_General", "X", Me.GetToolbarsManager().Toolbars("ToolbarGeneral").FloatingLocation.X)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar_General", "Y", Me.GetToolbarsManager().Toolbars("ToolbarGeneral").FloatingLocation.Y)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar_General", "Height", Me.GetToolbarsManager().Toolbars("ToolbarGeneral").FloatingSize.Height)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar_General", "Width", Me.GetToolbarsManager().Toolbars("ToolbarGeneral").FloatingSize.Width)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Toolbar_General", "Visible", Me.GetToolbarsManager().Toolbars("ToolbarGeneral").Visible.ToString)

                ' Each explorer bar's "Defs" group expansion is stored as True/False text.
                ' ServerDB comes from the second bar, Templates from the first and Remote from the
                ' third.
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Explorer", "ServerDB", Me.GetExplorerBar2().Groups("Defs").Expanded.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Explorer", "Templates", Me.GetExplorerBar1().Groups("Defs").Expanded.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Explorer", "Remote", Me.GetExplorerBar3().Groups("Defs").Expanded.ToString)

                ' The value names here do not match the check boxes: Remote holds chkDistanceRep,
                ' Local chkSpeedRep, None chkHeartRateRep, DefX chkTargetSpeedRep and DefY
                ' chkDistSplits.
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Folders", "Remote", Me.chkDistanceRep.Checked.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Folders", "Local", Me.chkSpeedRep.Checked.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Folders", "None", Me.chkHeartRateRep.Checked.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Folders", "DefX", Me.chkTargetSpeedRep.Checked.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Folders", "DefY", Me.chkDistSplits.Checked.ToString)
                _registry.CreateValue(ERegistryPossibleRoots.CurrentUser, "Folders", NameLookup.Lookup(-1736377841), Me.txtDistSplits.Value.ToString)

                ' SaveSettings runs only on this first-run path, after every default above is in
                ' place. Invalidate then queues a repaint so the controls changed here are
                ' redrawn.
                SaveSettings()
                Me.Invalidate()
            End If
        Catch ex As Exception
            ' The error is logged with its message, stack trace and a looked-up context string and
            ' is not rethrown, so the caller cannot tell that the defaults were only partly
            ' written.
            _errorLogger.catchError(ex.Message, ex.StackTrace, NameLookup.Lookup(-1736378785))
        End Try
    End Sub

End Class
