' Starts up the main form and handles its toolbar commands. On load it checks the database
' connection and identifies the attached device through the device listing call. It then opens the
' device's serial port, reads a firmware reply, points every table adapter at the connection
' string kept in the registry, fills the dataset and builds the trees and layout. The serial
' routines share IsCommReady, the MyForce port and the device listing result: each send is guarded
' by IsCommReady plus a listing result of 0 or 1, and writes single command bytes separated by
' short sleeps. HandleToolClick maps toolbar keys onto the form's other routines, and every
' routine here logs exceptions through _errorLogger instead of letting them escape.
Imports Infragistics.Win.UltraWinTree
Imports Curve.clsCurve

Partial Public Class frmCurve
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' The steps run in a fixed order: database check, device handshake, connection strings and
  ''' fills, tree, layout and settings, then the data-rate exchange. An exception not caught by an
  ''' inner Try skips everything after it and is logged with a message box.
  ''' </summary>
  Private Sub HandleFormLoad(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      Softgroup.NetResize.License.LicenseName = "Example Company"
      Softgroup.NetResize.License.LicenseUser = "Example Company - 1 developer"
      Softgroup.NetResize.License.LicenseKey = "YOUR-LICENSE-KEY"

      'This code is spuriously called to speed program loading

      My.Forms.frmCurve.CreateGraphics().Dispose()

      _activeDataRow = New CurveDBDataSet.DataResultsDataTable

      NodeSelected = False

      ' Chart options start with every overlay off, axes inverted and fixed scaling, before
      ' LoadSettings runs further down.
      Options.ShowDistance = False
      Options.ShowSpeed = False
      Options.ShowLegend = False
      Options.ShowHeartRate = False
      Options.ShowTargetSpeed = False
      Options.InvertAxes = True
      Options.AutoScale = False

      Dim openstatus As Boolean = True

      'If DB is closed then activate the connect dialogue box

      Dim activesessions As Integer = QueryDBConnectionCount()

      ' With open sessions, the count is replaced by an active record count for the last selected
      ' item and device status. With none, a new connection is attempted and activesessions stays
      ' 0. Example: 2 sessions and a record count of -1 lead to the failure dialog below.
      If activesessions > 0 Then
        activesessions = QueryDBActiveRecordCount(1, CInt(_lastSelectedItem), _deviceStatus)
      Else
        openstatus = ConnectMyForceDB()
      End If

      ' Or evaluates both sides. Either a failed connect or a negative record count skips the
      ' device setup and leaves IsCommReady False, which blocks every guarded serial send later.
      If openstatus = False Or activesessions < 0 Then
        'DB could not be opened
        frmConnection.lblmessage.Text = "The program can not be run without" + System.Environment.NewLine + System.Environment.NewLine + "a valid database connection"
        frmConnection.ShowDialog()
        IsCommReady = False
      Else

        ' A nonzero return from the device listing is treated as failure; only 0 continues to the
        ' port handshake.
        _deviceIndex = FT_ListDevices(DeviceIndex, DeviceDescription, 1073741825)

        If _deviceIndex <> 0 Then
          frmConnection.lblmessage.Text = "Selected DB does not seem to be a valid myforce project"
          frmConnection.ShowDialog()
        Else
          ' The serial is the description text before the first '['. For example, 'AB12C[...'
          ' gives InStr 6 and Left 5, which is 'AB12C'. A description without '[' gives a length
          ' of -1, and the resulting exception goes to the outer handler.
          _deviceSerial = Strings.Left(DeviceDescription, InStr(1, DeviceDescription, "[") - 1)

          _comPortKey = "NGS Test Lock CNT" + _deviceSerial + " - LPT1"

          _comPortKey = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_LOCAL_MACHINE, _comPortKey, "PortName", String.Empty)

          ' The port name must have three characters before the number. For example, 'COM3' gives
          ' Substring(3) = '3' and CommPort 3. An empty name throws and ends the load through the
          ' outer catch.
          MyForce.CommPort = CShort(_comPortKey.Substring(3))
          MyForce.PortOpen = True
          ' Both buffers are cleared and RThreshold is set to 0 so no receive event fires during
          ' the handshake; the reply is read directly from Input below.
          MyForce.InBufferCount = 0
          MyForce.OutBufferCount = 0
          MyForce.RThreshold = 0

          MyForce.Output = RTrim(Chr(CInt("13")))         'Carriage return
          Sleep(30)
          MyForce.Output = RTrim(Chr(CInt("81")))         'Initialize lock to accept commands
          Sleep(30)

          ' Nothing from Input means no reply was buffered, and FirmwareVersion is left unchanged.
          ' The loop starts at index 1, so the first byte is not appended: a 5-byte reply adds
          ' bytes 1 to 4.
          mybyte = CType(MyForce.Input, Byte())
          If Not mybyte Is Nothing Then
            For cbytecount As Integer = 1 To UBound(mybyte)
              FirmwareVersion &= Chr(mybyte(cbytecount))
            Next
          End If

          MyForce.InBufferCount = 0
          MyForce.OutBufferCount = 0
          ' After the buffers are emptied again, RThreshold = 1 makes the port raise its receive
          ' event for each incoming character.
          MyForce.RThreshold = 1

          _pendingBytes = Nothing

          mybyte = Nothing

        End If

        ' IsCommReady becomes True whichever branch ran above; the later sends still recheck the
        ' device listing themselves.
        IsCommReady = True

      End If

      Try

        ' A missing or empty registry value means the default connection string is used and
        ' written back, so the next start reads it from the registry.
        If My.Computer.Registry.GetValue("HKEY_CURRENT_USER\Software\Curve", "DBConnectionString", String.Empty) = String.Empty Then
          'Write Default Connection String Value
          MyForceDBConnectionString = "Data Source=.\SQLEXPRESS;Initial Catalog=CurveDB;Integrated Security=True"
          _registry.CreateValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_CURRENT_USER, "Software\Curve", "DBConnectionString", MyForceDBConnectionString)
        Else
          MyForceDBConnectionString = _registry.QueryValue(NGSRegistry.clsNGSRegistry.ERegistryPossibleRoots.HKEY_CURRENT_USER, "Software\Curve", "DBConnectionString", String.Empty)
        End If

        ' All six adapters share one connection string, set before any Fill runs.
        DataResultsTableAdapter.Connection.ConnectionString = MyForceDBConnectionString
        RefUsersProgramsTableAdapter.Connection.ConnectionString = MyForceDBConnectionString
        ReportsTableAdapter.Connection.ConnectionString = MyForceDBConnectionString
        ResultsTableAdapter.Connection.ConnectionString = MyForceDBConnectionString
        WorkoutsTableAdapter.Connection.ConnectionString = MyForceDBConnectionString
        UsersTableAdapter.Connection.ConnectionString = MyForceDBConnectionString

        ' Five tables are filled before PopulateNodes runs. A failure anywhere in this block skips
        ' the rest of it and is logged and shown, but the load continues.
        ReportsTableAdapter.Fill(CurveDBDataSet1.GetReportsTable())
        UsersTableAdapter.Fill(CurveDBDataSet1.GetUsersTable())
        WorkoutsTableAdapter.Fill(CurveDBDataSet1.GetProgramsTable())
        ResultsTableAdapter.Fill(CurveDBDataSet1.GetResultsTable())
        RefUsersProgramsTableAdapter.Fill(CurveDBDataSet1.GetRefUsersProgramsTable())

        PopulateNodes(Nothing)

        ResultsTree.Nodes.Item("Model subgroup").Visible = False                 'Can't edit at this time.

      Catch ex As Exception
        _errorLogger.WriteError(ex.Message, ex.StackTrace, "frmCurve")
        MsgBox("Failed to set program locations:" & ex.Message.ToString())
      End Try


      SaveLayoutToRegistry()
      LoadLayoutFromRegistry()
      LoadSettings()

      If Units.WeightUnits = "New Programme" Then
        GetWeightEditor.Value = 70
      End If

      Try
        ' A missing or unreadable toolbar layout file is ignored, and the toolbars stay as they
        ' are.
        fileToolbarsManager.LoadFromXml(My.Application.Info.DirectoryPath + "\NgsCurve.xml")
      Catch ex As Exception
      End Try

      UltraExplorerBar1.CreationFilter = theUltraExplorerBarCreationFilter


      ' The data-rate exchange runs only when the handshake marked the port ready and a fresh
      ' device listing returns 0 or 1; otherwise the port is closed below.
      If IsCommReady And (FT_ListDevices(DeviceIndex, DeviceDescription, 1073741825) = 0 Or FT_ListDevices(DeviceIndex, DeviceDescription, 1073741825) = 1) Then

        Try

          ' The port is reopened if it was closed, with both buffers cleared first and a pause
          ' before the first command.
          If Not MyForce.PortOpen Then
            'turn on
            MyForce.InBufferCount = 0
            MyForce.OutBufferCount = 0
            MyForce.PortOpen = True
            Sleep(30)
          End If

          MyForce.Output = RTrim(Chr(CInt("184")))         'b8: query the data rate
          Sleep(30)
          SetSamplesPerSec()
          Sleep(30)


        Catch ex As Exception


          ' On failure both ports are closed so neither stays held, and the error is reported as a
          ' busy or undefined port.
          If OptionsComm.PortOpen Then OptionsComm.PortOpen = False

          If MyForce.PortOpen Then MyForce.PortOpen = False


          MsgBox("COMMS Port in use or undefined:" & System.Environment.NewLine & System.Environment.NewLine & ex.TargetSite.ToString & "-" & ex.Source.ToString)

          _errorLogger.WriteError(ex.Message, ex.StackTrace, "frmCurve")

        End Try
      Else
        If MyForce.PortOpen Then MyForce.PortOpen = False
      End If

      'create the series

      ResultChart.Series(0).Color = Color.Green
      ResultChart.Series(1).Color = Color.Purple

      ResultChart.Refresh()

      UpdateLabels()

    Catch ex As Exception
      _errorLogger.WriteError(ex.Message, ex.StackTrace, "frmCurve")
      MsgBox("Unexpected exception" + ex.TargetSite.ToString())

    End Try

  End Sub

  ''' <summary>
  ''' Sends the sampling-rate enquiry byte, then the rate as one character whose code is the number
  ''' in txtDataColRate; for example, text '100' sends Chr(100). The 50 ms pauses separate the two
  ''' bytes and whatever follows. Non-numeric text makes CInt throw, which is only logged.
  ''' </summary>
  Public Sub SetSamplesPerSec()
    Try
      If IsCommReady And (FT_ListDevices(DeviceIndex, DeviceDescription, 1073741825) = 0 Or FT_ListDevices(DeviceIndex, DeviceDescription, 1073741825) = 1) Then
        MyForce.Output = RTrim(Chr(CInt("185")))  'enquire the sampling rate
        Sleep(50)
        MyForce.Output = RTrim(Chr(CInt(Me.txtDataColRate.Text))) 'send the sample rate to FIFO buffer
        Sleep(50)
      End If
    Catch ex As Exception
      _errorLogger.WriteError(ex.Message, ex.StackTrace, "SetSamplesPerSec")
    End Try
  End Sub

  ''' <summary>
  ''' Makes the same two writes as SetSamplesPerSec, but with no pause after the rate byte, and logs
  ''' errors under 'DataRate'.
  ''' </summary>
  Private Sub SendMaskedValue()
    Dim counttimespan As New TimeSpan(0)
    Dim startstopwatch As DateTime = DateTime.Now
    Dim stopstopwatch As DateTime = DateTime.Now

    Try
      If IsCommReady And (FT_ListDevices(DeviceIndex, DeviceDescription, 1073741825) = 0 Or FT_ListDevices(DeviceIndex, DeviceDescription, 1073741825) = 1) Then

        MyForce.Output = RTrim(Chr(CInt("185")))  'enquire the sampling rate
        Sleep(50)

        MyForce.Output = RTrim(Chr(CInt(Me.txtDataColRate.Text))) 'send the sample rate to FIFO buffer

      End If

    Catch ex As Exception
      _errorLogger.WriteError(ex.Message, ex.StackTrace, "DataRate")
    End Try
  End Sub

  ''' <summary>
  ''' Background-work handler in two phases. It sends the enquiry byte repeatedly until
  ''' DataRateACKTrigger1 is set or about 0.45 s has passed, then sends the worker argument
  ''' repeatedly until DataRateACKTrigger2 is set or another 0.45 s passes. Neither loop sets its
  ''' own flag, so an early exit depends on code run elsewhere, such as during DoEvents.
  ''' </summary>
  Private Sub ProcessSerialWork(ByVal sender As Object, ByVal dwea As System.ComponentModel.DoWorkEventArgs)
    Dim counttimespan As New TimeSpan(0)
    Dim startstopwatch As DateTime = DateTime.Now
    Dim stopstopwatch As DateTime = DateTime.Now

    Try

      If IsCommReady And (FT_ListDevices(DeviceIndex, DeviceDescription, 1073741825) = 0 Or FT_ListDevices(DeviceIndex, DeviceDescription, 1073741825) = 1) Then

        DataRateACKTrigger1 = False
        counttimespan = New TimeSpan(0)

        'ensure data rate is still behaving as expected

        Dim counter As Integer = 0

        Do While counttimespan.TotalSeconds < 0.45 And Not DataRateACKTrigger1

          MyForce.Output = RTrim(Chr(CInt("185")))  'enquire the sampling rate
          Sleep(50)

          My.Application.DoEvents()

          stopstopwatch = DateTime.Now

          ' Each pass adds the gap since the previous pass. With 50 ms sleeps, the loop makes
          ' about nine passes when no acknowledgement arrives. The first gap also counts the time
          ' since the method began.
          counttimespan = counttimespan.Add(stopstopwatch.Subtract(startstopwatch))

          startstopwatch = stopstopwatch
          counter = counter + 1

        Loop

        ' The second phase resets its flag, its total and both timestamps, so its 0.45 s budget
        ' starts fresh.
        DataRateACKTrigger2 = False
        counttimespan = New TimeSpan(0)

        startstopwatch = DateTime.Now
        stopstopwatch = DateTime.Now

        Do While counttimespan.TotalSeconds < 0.45 And Not DataRateACKTrigger2

          ' dwea.Argument is written unchanged, so the caller must pass a value the port's Output
          ' accepts.
          MyForce.Output = dwea.Argument                       'Params of Worker
          Sleep(50)

          My.Application.DoEvents()

          stopstopwatch = DateTime.Now

          counttimespan = counttimespan.Add(stopstopwatch.Subtract(startstopwatch))

          startstopwatch = stopstopwatch
          counter = counter + 1

        Loop

      End If

    Catch ex As Exception
      _errorLogger.WriteError(ex.Message, ex.StackTrace, "DataRate")
    End Try
  End Sub

  ''' <summary>
  ''' Checks only against the invalid file-name characters, which include path separators, so a
  ''' string containing '\' returns False. An empty string returns True, and Nothing returns False.
  ''' </summary>
  Function IsValidFileNameOrPath(ByVal name As String) As Boolean
    ' Determines if the name Is Valid as a File Or path name.
    If name Is Nothing Then Return False
    ' Check for illegal characters in path.
    For Each badChar As Char In System.IO.Path.GetInvalidFileNameChars()
      If InStr(name, badChar) > 0 Then Return False
    Next
    ' No Bad Chars.
    Return True
  End Function




  Private Sub ExportResultToFile()
    Try
      ' The active node's DataKey is the run number of a results row. A key with no matching row
      ' ends the export quietly, and no active node throws into the catch.
      Dim resultsrow As CurveDBDataSet.ResultsRow = CurveDBDataSet1.GetResultsTable().FindByrun(CLng(ResultsTree.ActiveNode.DataKey))

      If resultsrow Is Nothing Then
        Exit Sub
      End If

      SaveDialog.InitialDirectory = My.Computer.FileSystem.SpecialDirectories.MyDocuments + "\My Forces"

      If IsValidFileNameOrPath(resultsrow.UserName) Then
        ' The suggested name is the user name, when it passes the check, joined to the completion
        ' time with slashes and colons turned into underscores; for example, a time part
        ' '12:30:05' becomes '12_30_05'.
        SaveDialog.FileName = resultsrow.UserName & "-" & resultsrow.DateTimeCompleted.ToString.Replace("/"c, "_"c).Replace(":"c, "_"c)
      Else

        SaveDialog.FileName = resultsrow.DateTimeCompleted.ToString.Replace("/"c, "_"c).Replace(":"c, "_"c)

      End If

      Dim result As DialogResult = SaveDialog.ShowDialog()

      ' Cancelling the dialog stops before the worker starts.
      If result <> DialogResult.OK Then Exit Sub

      ' The export runs on the background worker with the same run key, while the progress form is
      ' shown modally.
      BackgroundWorkerExportCSV.RunWorkerAsync(ResultsTree.ActiveNode.DataKey)

      frmDownloadDataResults.ToolStripStatusLabel1.Text = "Extracting Samples to local machine database..."

      frmDownloadDataResults.ShowDialog()

    Catch ex As Exception
      _errorLogger.WriteError(ex.Message, ex.StackTrace, "DownloadData")
    End Try
  End Sub

  Private Sub HandleToolClick(ByVal sender As Object, ByVal e As Infragistics.Win.UltraWinToolbars.ToolClickEventArgs)
    Try


      ' Each toolbar key runs one action; unlisted keys and 'New task' do nothing.
      Select Case e.Tool.Key
        Case "RA"
          ' Ensure the "RA" tab Is In view (make no changes).
          Me.UltraExplorerBar1.Groups("RA").EnsureGroupInView()
        Case "FA"
          ' Ensure the "FA" tab Is In view (make no changes).
          Me.UltraExplorerBar1.Groups("FA").EnsureGroupInView()
          Me.GetNavigationTree.ExpandAll(ExpandAllType.Always)
        Case "GA"
          UltraTabControl1.Tabs.Item("GA").Visible = True
          UltraTabControl1.Tabs.Item("GA").Selected = True
          Me.UltraExplorerBar1.Groups("GA").Visible = True
          Me.UltraExplorerBar1.Groups("GA").EnsureGroupInView()

          GetTabControl.Tabs.Item("GA").Selected = True

          ResetGauges()
          ClearStatusPanel()

        Case "LAP"
          ShowNewUserForm()
        Case "PTA"
          ResetEditor()
        Case "Model Sample"
          ResetSessionState()
        Case "SA"
          ' The tab is shown and selected only when it is not already active.
          If Not UltraTabControl1.Tabs("SA").Active Then
            UltraTabControl1.Tabs.Item("SA").Visible = True
            UltraTabControl1.Tabs.Item("SA").Selected = True
          End If
        Case "DNS"
          ExpandActiveNode()
        Case "SS"
          HasPendingEdit = True
          ' The key comes from the results tree's active node; with no active node this throws and
          ' is logged, and the editor does not open.
          SelectedNodeKey = CInt(ResultsTree.ActiveNode.DataKey)
          frmNodeEdit.ShowDialog()

        Case "SaveSampleAs"
          DeleteSelectedUser()
        Case "New folder"
          ShowReport()
        Case "New task"
        Case "New Samples"
          OpenResultView(1)
        Case "New Models"
          OpenResultView(2)
        Case "Rename node"
          ExportResultToFile()
        Case "Run"
          StartRun()
        Case "Interrupt run"
          DeleteSelectedResultNode()
        Case "Model Sequence"
          CopySelectedItem()
        Case "Sequence Sample"
          CutItem()
        Case "Results Sample"
          PasteItem()
        Case "Insert step"
          InsertStepBefore()
        Case "Remove step"
          RemoveSelectedStep()
        Case "New workout"
          OpenWorkoutNode(GetNavigationTree)
        Case "Open workout"
          ' Opening from either tree makes the Workout tab and group visible and in view unless
          ' the tab is already active.
          ShowSelectedWorkout(GetNavigationTree)
          If Not UltraTabControl1.Tabs("Workout").Active Then
            UltraTabControl1.Tabs.Item("Workout").Visible = True
            UltraTabControl1.Tabs.Item("Workout").Selected = True
            Me.UltraExplorerBar1.Groups("Workout").Visible = True
            Me.UltraExplorerBar1.Groups("Workout").EnsureGroupInView()
          End If
        Case "Workout properties"
          frmOptions.ShowDialog()
        Case "Delete workout"
          DeleteNode(GetNavigationTree)
        Case "New result"
          OpenWorkoutNode(ResultsTree)
        Case "Open result"
          ShowSelectedWorkout(ResultsTree)
          If Not UltraTabControl1.Tabs("Workout").Active Then
            UltraTabControl1.Tabs.Item("Workout").Visible = True
            UltraTabControl1.Tabs.Item("Workout").Selected = True
            Me.UltraExplorerBar1.Groups("Workout").Visible = True
            Me.UltraExplorerBar1.Groups("Workout").EnsureGroupInView()
          End If
        Case "Remove program"
          RemoveUserProgram()
        Case "Delete result"
          DeleteNode(ResultsTree)
        Case "Help Topics"
          Help.ShowHelp(Me, HelpHints.HelpNamespace, HelpNavigator.Find, String.Empty)
        Case "Help"
          Help.ShowHelp(Me, HelpHints.HelpNamespace)
        Case "Help Index"
          Help.ShowHelpIndex(Me, HelpHints.HelpNamespace)
        Case "Help Contents"
          Help.ShowHelp(Me, HelpHints.HelpNamespace, HelpNavigator.TableOfContents)
          ' Shows the table of contents, then the keyword index searched for 'Help Contents'.
          Help.ShowHelp(Me, HelpHints.HelpNamespace, HelpNavigator.KeywordIndex, "Help Contents")
        Case "PP"
          frmPropertiesPoints.ShowDialog()
        Case "Rename RA Node"
          RenameTreeNode(GetNavigationTree)
        Case "Rename Results Node"
          RenameTreeNode(ResultsTree)
        Case "SC"
          CleanUnlinkedPrograms()
      End Select
    Catch ex As Exception
      _errorLogger.WriteError(ex.Message, ex.StackTrace, "frmCurve")
    End Try
  End Sub

  Public Sub RenameTreeNode(ByVal Tree As UltraTree)
    Try
      If Tree Is Nothing Then Exit Sub

      ' Only the navigation tree is matched by reference; any other non-null tree starts editing
      ' the results tree's active node. With no active node, the call throws and is logged.
      If Tree Is GetNavigationTree Then
        GetNavigationTree.ActiveNode.BeginEdit()
        Exit Sub
      End If

      ResultsTree.ActiveNode.BeginEdit()
    Catch ex As Exception
      _errorLogger.WriteError(ex.Message, ex.StackTrace, "frmCurve")
    End Try
  End Sub

  Private Sub UpdateNavigationOverflowState(ByVal sender As Object, ByVal e As System.EventArgs)
    Try
      ' IsReady mirrors whether the explorer bar's navigation overflow button area is enabled,
      ' refreshed each time this handler runs.
      IsReady = UltraExplorerBar1.NavigationOverflowButtonAreaUIElement.Enabled
    Catch ex As Exception
      _errorLogger.WriteError(ex.Message, ex.StackTrace, "frmCurve")
    End Try
  End Sub

End Class
