Imports NGSRegistry

Partial Public Class frmCurve
    Inherits System.Windows.Forms.Form


#Region "Global Variables"

#End Region


    ''' <summary>
    ''' Restores toolbar, explorer bar, check box, editor and option state from HKLM under
    ''' SOFTWARE\NGS\Curve\1.8. Each value is assigned in turn, so a read or conversion failure on
    ''' any line skips every line after it. Earlier values stay applied and later controls keep
    ''' whatever they had before.
    ''' </summary>
    Private Sub LoadLayoutFromRegistry()
        ' These two locals are shared by both toolbars. All four fields are reassigned before the
        ' second toolbar uses them, so nothing carries over from URLListToolbar.
        Dim myDefaultSize As Size
        ' Size and Point are structures, so each assignment to FloatingLocation or FloatingSize
        ' below copies the fields as they are at that moment. Changing the locals afterwards does
        ' not move a toolbar already set. Declared without a value, both start at zero.
        Dim myDefaultLocation As Point
        ' Every target below is typed, and each QueryValue result is converted to it implicitly:
        ' "True" or "False" become Booleans and numeric text becomes an Integer. Text that cannot
        ' convert, such as an empty string for a Boolean or Integer target, throws
        ' InvalidCastException and jumps straight to the catch.
        Try
            ' A Boolean target also accepts numeric text, so a stored "1" locks the toolbars and
            ' "0" unlocks them.
            Me.GetToolbarsManager().Toolbars.ToolbarsManager.LockToolbars = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\UltraToolbarsManager", "LockToolbars", String.Empty)
            ' A stored "3" here becomes the Integer 3; any non-numeric text throws.
            Me.exbarNavigationBar.Groups.ExplorerBar.NavigationMaxGroupHeaders = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\UltraExplorerBar", "NavigationMaxGroupHeaders", String.Empty)

            ' Height and Width come from FloatingHeight and FloatingWidth, while X is read from
            ' the value named FloatingTop and Y from the value named FloatingLeft.
            myDefaultSize.Height = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\URLListToolbar", "FloatingHeight", String.Empty)
            myDefaultSize.Width = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\URLListToolbar", "FloatingWidth", String.Empty)
            myDefaultLocation.X = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\URLListToolbar", "FloatingTop", String.Empty)
            myDefaultLocation.Y = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\URLListToolbar", "FloatingLeft", String.Empty)

            ' For this toolbar the three docking values are applied first, then location and size,
            ' then Visible.
            Me.GetToolbarsManager().Toolbars("URLListToolbar").DockedColumn = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\URLListToolbar", "DockedColumn", String.Empty)
            ' DockedPosition is an enum, so its stored value has to be numeric text such as "1",
            ' which converts through its Integer value.
            Me.GetToolbarsManager().Toolbars("URLListToolbar").DockedPosition = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\URLListToolbar", "DockedPosition", String.Empty)
            Me.GetToolbarsManager().Toolbars("URLListToolbar").DockedRow = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\URLListToolbar", "DockedRow", String.Empty)
            ' Location and size are copies of the locals taken here; the refill for the next
            ' toolbar does not reach them.
            Me.GetToolbarsManager().Toolbars("URLListToolbar").FloatingLocation = myDefaultLocation
            Me.GetToolbarsManager().Toolbars("URLListToolbar").FloatingSize = myDefaultSize
            ' Visible converts like the other Boolean targets and is applied only after position
            ' and size are set.
            Me.GetToolbarsManager().Toolbars("URLListToolbar").Visible = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\URLListToolbar", "Visible", String.Empty)
            myDefaultSize.Height = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\UpgradeToolbar", "FloatingHeight", String.Empty)
            myDefaultSize.Width = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\UpgradeToolbar", "FloatingWidth", String.Empty)
            myDefaultLocation.X = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\UpgradeToolbar", "FloatingTop", String.Empty)
            myDefaultLocation.Y = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\UpgradeToolbar", "FloatingLeft", String.Empty)
            Me.GetToolbarsManager().Toolbars("UpgradeToolbar").DockedColumn = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\UpgradeToolbar", "DockedColumn", String.Empty)
            Me.GetToolbarsManager().Toolbars("UpgradeToolbar").DockedPosition = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\UpgradeToolbar", "DockedPosition", String.Empty)
            Me.GetToolbarsManager().Toolbars("UpgradeToolbar").DockedRow = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\UpgradeToolbar", "DockedRow", String.Empty)
            ' Size is applied before location here, the reverse of the first toolbar. No Visible
            ' value is read, so UpgradeToolbar keeps whatever visibility it already had.
            Me.GetToolbarsManager().Toolbars("UpgradeToolbar").FloatingSize = myDefaultSize
            Me.GetToolbarsManager().Toolbars("UpgradeToolbar").FloatingLocation = myDefaultLocation
            ' All three explorer bars look up a group keyed "URLList" and read one shared key,
            ' each under its own value name. The second bar takes URLListExpanded, the first
            ' VenueURLListExpanded and the third TradingToolsURLListExpanded.
            Me.GetExplorerBar2().Groups("URLList").Expanded = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\UltraExplorerBar\UltraExplorerBar.Groups.Add", "URLListExpanded", String.Empty)
            Me.GetExplorerBar1().Groups("URLList").Expanded = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\UltraExplorerBar\UltraExplorerBar.Groups.Add", "VenueURLListExpanded", String.Empty)
            Me.GetExplorerBar3().Groups("URLList").Expanded = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\UltraExplorerBar\UltraExplorerBar.Groups.Add", "TradingToolsURLListExpanded", String.Empty)
            ' ShowSystemAccess fills this check box. Like the other Checked targets, it accepts
            ' True/False or numeric text.
            Me.GetShowSystemAccessCheckBox().Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SortOrder", "ShowSystemAccess", String.Empty)
            ' The countdown check box is filled from the value named ShowURLList.
            Me.GetCountDownCheckBox().Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SortOrder", "ShowURLList", String.Empty)
            ' This sets CheckState, not Checked, so the stored value must convert to that enum: 0
            ' Unchecked, 1 Checked, 2 Indeterminate.
            Me.GetAutoSaveCheckBox().CheckState = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SortOrder", "URLListSortOrder", String.Empty)
            ' Tag is an Object, so the stored value is kept as returned with no type conversion.
            ' This line cannot fail on type.
            AppHost.GetApplication().GetMainForm().GetSortOrderComboBox().Tag = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\IndividualTradingTool", "Link", String.Empty)
            ' These three buttons belong to the main form reached through AppHost, not to this
            ' form, so loading here changes another window's state. Each line fetches the main
            ' form again.
            AppHost.GetApplication().GetMainForm().GetToggleHintsButton().Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\IndividualTradingTool", "ToggleViewTradingToolHints", String.Empty)
            AppHost.GetApplication().GetMainForm().GetViewSimpleHelpButton().Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\IndividualTradingTool", "ViewSimpleHelp", String.Empty)
            AppHost.GetApplication().GetMainForm().GetViewDetailedHelpButton().Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\IndividualTradingTool", "ViewDetailedHelp", String.Empty)
            ' The four Options flags read values whose names differ from the properties. Each is
            ' converted to the property's type, so text that does not fit throws as above.
            Me.Options.ShowDistance = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SettingsForm", "PayoutUseDollars", String.Empty)
            Me.Options.ShowSpeed = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SettingsForm", "PayoutUseMillions", String.Empty)
            Me.Options.ShowHeartRate = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SettingsForm", "AllowExternalConnections", String.Empty)
            Me.Options.ShowTargetSpeed = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SettingsForm", "AutoUpdateURLList", String.Empty)
            ' Text targets take the stored value as text, so an empty stored string simply clears
            ' the editor.
            Me.GetSmtpServerEditor().Text = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\MySettings", "SMTPServer", String.Empty)
            ' This is the only value here read from the CurrentUser root rather than HKLM, so the
            ' DeleteKey in the catch, which targets HKLM, leaves it in place.
            Me.GetMailPasswordEditor().Text = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.CurrentUser, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\MySettings", "Password", String.Empty)
            ' The group mode and auto start check boxes take ConfirmSuggestions and OutlookLinks.
            ' The other group mode box, two lines down, is read from SortOrder, not MySettings.
            Me.GetEnableGroupModeCheckBox().Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\MySettings", "ConfirmSuggestions", String.Empty)
            Me.GetAutoStartCheckBox().Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\MySettings", "OutlookLinks", String.Empty)
            Me.GetGroupModeCheckBox().Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SortOrder", "GroupMode", String.Empty)
            ' The stored text replaces the form's connection string, the same member
            ' SaveLayoutToRegistry writes under "ForceOLAPDBConn".
            MyForceDBConnectionString = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\MySettings", "DBConnectionString", String.Empty)
            ' The server name editor takes SMTPUsername, and the two text boxes below take
            ' MapColour and MapPrices.
            Me.GetServerNameEditor().Text = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\MySettings", "SMTPUsername", String.Empty)
            Me.GetDbUserNameTextBox().Text = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\MySettings", "MapColour", String.Empty)
            Me.GetDbPasswordTextBox().Text = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\MySettings", "MapPrices", String.Empty)
            ' If AutoCheck is on, setting a RadioButton's Checked to True also clears the other
            ' radio buttons in the same container.
            Me.GetServerDbRadioButton().Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\MySettings", "HideBrokerList", String.Empty)
            Me.GetRefreshDataCheckBox().Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\MySettings", "RefreshEmailControlData", String.Empty)
            Me.txtExportCsv.Text = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\MySettings", "SearchText", String.Empty)
            ' The report check boxes read the TradeExport values in order, from chkDistanceRep
            ' with TradeExportExcludeIPBroker down to chkDistSplits with TradeExportFifthOption.
            Me.chkDistanceRep.Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SettingsForm", "TradeExportExcludeIPBroker", String.Empty)
            Me.chkSpeedRep.Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SettingsForm", "TradeExportExcludeCurrencySplits", String.Empty)
            Me.chkHeartRateRep.Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SettingsForm", "TradeExportExcludeMappedData", String.Empty)
            Me.chkTargetSpeedRep.Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SettingsForm", "TradeExportCalculateInUSD", String.Empty)
            Me.chkDistSplits.Checked = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SettingsForm", "TradeExportFifthOption", String.Empty)
            ' The value is converted to whatever type Value has. Apart from the path check, this
            ' is the last assignment in the Try, so once it succeeds every control above has been
            ' restored.
            Me.txtDistSplits.Value = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\SettingsForm", "EmailPriority", String.Empty)
            ' In Visual Basic, Nothing = String.Empty is True, so an unassigned path also takes
            ' the stored CurveURL. A path set before loading wins over the stored one.
            If FirmwareVersion = String.Empty Then FirmwareVersion = _registry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\TradingToolsForm\MySettings", "CurveURL", String.Empty)
        Catch ex As Exception
            ' Reports the failure first, while ex still describes the value that could not be
            ' applied.
            _errorLogger.SendCurveErrorEmail(ex.Message, ex.StackTrace, "Me.LoadSettings")
            ' Clears the whole stored settings tree, not just the failing value. The next start
            ' therefore reads only what the following save writes.
            _registry.DeleteKey(clsNGSRegistry.ERegistryPossibleRoots.hKeyLocalMachine, "SOFTWARE\NGS\Curve\1.8\", True)
            ' Must come after the delete, or the delete would remove what was just saved. It
            ' writes the current state, which mixes the values restored before the failure with
            ' the controls' existing values.
            SaveLayoutToRegistry()
            ' Tells the user after the reset is complete. The settings already applied before the
            ' failure stay in effect for this session.
            MsgBox("Due to a recent upgrade the settings were reset to their default values.", MsgBoxStyle.OkOnly)
        End Try
    End Sub

End Class
