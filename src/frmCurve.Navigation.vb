' Routes clicks, key presses and mouse events from the explorer bar and the two navigation trees
' to the form's editing, reporting, charting and printing actions on frmCurve. Each handler
' switches on an item or group key, usually obtained from NameLookup.Lookup, and logs any
' exception instead of rethrowing it. Printing is split in two: CaptureScreenToBitmap fills the
' shared CaptureBitmap field, and DrawPrintPage later draws that same field. Right mouse clicks
' turn label editing off and send a synthetic click, and separate handlers turn label editing back
' on.
Imports System.Runtime.InteropServices
Imports Infragistics.Win
Imports Infragistics.Win.UltraWinExplorerBar
Imports Infragistics.Win.UltraWinTree


Partial Public Class frmCurve
	Inherits Form

#Region "Member Functions and Variables"

#End Region
#Region "Explorer Bar - Events"


	Private Sub HandleGroupCancel(ByVal sender As Object, ByVal e As CancelableGroupEventArgs)
		Try

		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub

	''' <summary>
	''' Reacts only while the overflow button area is enabled. Most group keys select the tab that
	''' has the same key, so each group and its tab must share one key.
	''' </summary>
	Private Sub HandleGroupChanged(ByVal sender As Object, ByVal e As GroupEventArgs)
		Try

			If ultraExplorerBar.NavigationOverflowButtonAreaUIElement.Enabled = True Then

				Select Case ultraExplorerBar.ActiveGroup.Key
					Case NameLookup.Lookup(-1736378395)
						' This group expands the navigation tree instead of switching tabs.
						GetNavigationTree.ExpandAll(ExpandAllType.Always)
					Case NameLookup.Lookup(-1736378517)
						tabControlDB.Tabs(NameLookup.Lookup(-1736378517)).Selected = True
					Case NameLookup.Lookup(-1736387289)
						tabControlDB.Tabs(NameLookup.Lookup(-1736387289)).Selected = True
					Case NameLookup.Lookup(-1736388462)
						tabControlDB.Tabs(NameLookup.Lookup(-1736388462)).Selected = True
					Case NameLookup.Lookup(-1736412246)
						tabControlDB.Tabs(NameLookup.Lookup(-1736412246)).Selected = True
					Case NameLookup.Lookup(-1736378810)
						' This tab is made visible before it is selected, unlike the cases above.
						tabControlDB.Tabs(NameLookup.Lookup(-1736378810)).Visible = True
						tabControlDB.Tabs(NameLookup.Lookup(-1736378810)).Selected = True
				End Select

			End If
		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub

	''' <summary>
	''' Handles the main item clicks. The show-workout case does the same tab and group work as the
	''' matching case in HandleTreeItemClick.
	''' </summary>
	Private Sub HandleItemClick(ByVal sender As Object, ByVal e As ItemEventArgs)
		Try

			Select Case e.Item.Key
				Case NameLookup.Lookup(-1736383911)
					ResetEditor()
				Case NameLookup.Lookup(-1736384156)
					AddNewNode(GetNavigationTree)
				Case NameLookup.Lookup(-1736384172)
					ShowSelectedWorkout(GetNavigationTree)
					' The tab and its explorer group are revealed only when that tab is not
					' already active. EnsureGroupInView then scrolls the group into sight.
					If tabControlDB.Tabs(NameLookup.Lookup(-1736387289)).Active = False Then
						tabControlDB.Tabs(NameLookup.Lookup(-1736387289)).Visible = True
						tabControlDB.Tabs(NameLookup.Lookup(-1736387289)).Selected = True
						ultraExplorerBar.Groups(NameLookup.Lookup(-1736387289)).Visible = True
						ultraExplorerBar.Groups(NameLookup.Lookup(-1736387289)).EnsureGroupInView()
					End If

				' This key is a literal string rather than a NameLookup value, so it must match
				' the item key exactly.
				Case "itemChangePassword"
					My.Forms.frmChangePassword.ShowDialog()
				Case NameLookup.Lookup(-1736383846)
					DeleteNode(GetNavigationTree)
				Case NameLookup.Lookup(-1736383803)
					My.Forms.frmLinkProgram.ShowDialog()
			End Select


		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub

	''' <summary>
	''' Shares several keys with HandleToolbarItemClick and HandleItemClick, and each shared key
	''' calls the same action.
	''' </summary>
	Private Sub HandlePrintItemClick(ByVal sender As Object, ByVal e As ItemEventArgs)
		Dim result As System.Windows.Forms.DialogResult

		Try
			Select Case e.Item.Key
				Case NameLookup.Lookup(-1736382511)
					ShowNewUserForm()
				Case NameLookup.Lookup(-1736378499)
					ResetSessionState()
				Case NameLookup.Lookup(-1736383911)
					ResetEditor()
				Case NameLookup.Lookup(-1736380791)
					UndoZoom()
				Case NameLookup.Lookup(-1736380549)
					' The order matters here. The document and landscape setting are set first,
					' then the graph tab is captured into CaptureBitmap, and only then is the
					' preview shown, so the preview has an image to draw.
					PrintPreviewDialogFD.Document = docToPrint
					PrintPreviewDialogFD.Document.DefaultPageSettings.Landscape = True
					CaptureScreenToBitmap()
					result = PrintPreviewDialogFD.ShowDialog(tabPageGraphFD)
					' Printing happens only when the preview dialog returns OK. Any other result
					' ends without printing.
					If result = Windows.Forms.DialogResult.OK Then
						docToPrint.Print()
					End If
				Case "itemChangePassword"
					My.Forms.frmChangePassword.ShowDialog()
				Case NameLookup.Lookup(-1736383846)
					DeleteNode(GetNavigationTree)
			End Select

		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub
	''' <summary>
	''' Copies the visible client area of tabPageGraphFD into a new CaptureBitmap, replacing any
	''' earlier capture. The bitmap takes its size from ClientRectangle. For example, a 900 by 400
	''' client area gives a 900 by 400 image copied from origin 0,0.
	''' </summary>
	Private Sub CaptureScreenToBitmap()
		Dim g1 As Graphics
		Dim memoryImage As System.Drawing.Graphics
		Dim dc1, dc2 As IntPtr

		Try
			g1 = tabPageGraphFD.CreateGraphics()

			'Create the new bitmap and associated graphics object
			CaptureBitmap = New Bitmap(tabPageGraphFD.ClientRectangle.Width, tabPageGraphFD.ClientRectangle.Height, g1)
			' The bitmap is created compatible with the screen Graphics, and its own Graphics
			' supplies the destination device context for BitBlt.
			memoryImage = Graphics.FromImage(CaptureBitmap)

			'Get the device context of the screen
			dc1 = g1.GetHdc
			'Get the device context for the memory bitmap
			dc2 = memoryImage.GetHdc

			'Transfer the screen image to the bitmap
			BitBlt(dc2, 0, 0, tabPageGraphFD.ClientRectangle.Width, tabPageGraphFD.ClientRectangle.Height, dc1, 0, 0, CopyPixelOperation.SourceCopy)

			'Release the device context
			g1.ReleaseHdc(dc1)
			' Each device context taken with GetHdc is released before its Graphics object is
			' disposed.
			memoryImage.ReleaseHdc(dc2)
			g1.Dispose()
			memoryImage.Dispose()

		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try

	End Sub
	''' <summary>
	''' Draws the stored CaptureBitmap offset by the page's hard margins, so the image starts inside
	''' the printable area. It uses whatever CaptureScreenToBitmap last captured.
	''' </summary>
	Private Sub DrawPrintPage(ByVal sender As System.Object, ByVal e As Printing.PrintPageEventArgs)

		'Draw Image
		Try
			e.Graphics.DrawImage(CaptureBitmap, PrintPreviewDialogFD.Document.DefaultPageSettings.HardMarginX, PrintPreviewDialogFD.Document.DefaultPageSettings.HardMarginY)
		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try

	End Sub
	''' <summary>
	''' The toolbar's only action that no other handler has is the chart export.
	''' </summary>
	Private Sub HandleToolbarItemClick(ByVal sender As Object, ByVal e As ItemEventArgs)
		Try

			Select Case e.Item.Key
				Case NameLookup.Lookup(-1736382511)
					ShowNewUserForm()
				Case NameLookup.Lookup(-1736378499)
					ResetSessionState()
				Case NameLookup.Lookup(-1736383911)
					ResetEditor()
				Case NameLookup.Lookup(-1736382428)
					ExportChartToPng()

			End Select

		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub

	''' <summary>
	''' Series order is fixed: 0 follows chkDistanceRep, 1 chkSpeedRep, 2 chkHeartRateRep,
	''' 3 chkTargetSpeedRep. The chart needs at least four series.
	''' </summary>
	Private Sub ExportChartToPng()
		Try
			' The report data is bound before series visibility is set and the chart is refreshed,
			' so the export shows the new data with only the checked series.
			BindReportData()
			If chkDistanceRep.Checked = False Then
				TChartReport.Series(0).Visible = False
			Else
				TChartReport.Series(0).Visible = True
			End If
			If chkSpeedRep.Checked = False Then
				TChartReport.Series(1).Visible = False
			Else
				TChartReport.Series(1).Visible = True
			End If
			If chkHeartRateRep.Checked = False Then
				TChartReport.Series(2).Visible = False
			Else
				TChartReport.Series(2).Visible = True
			End If
			If chkTargetSpeedRep.Checked = False Then
				TChartReport.Series(3).Visible = False
			Else
				TChartReport.Series(3).Visible = True
			End If
			TChartReport.Refresh()
			TChartReport.Export.Image.PNG.GrayScale = False
			' The exported image is fixed at 785 by 314 pixels, whatever the chart's size on
			' screen.
			TChartReport.Export.Image.PNG.Width = 785
			TChartReport.Export.Image.PNG.Height = 314
			' The PNG is written to the application directory, replacing the same file each time,
			' before the report viewer is refreshed.
			TChartReport.Export.Image.PNG.Save(My.Application.Info.DirectoryPath + "\ChartTempUnit.png")
			ReportViewer1.RefreshReport()
		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub

	''' <summary>
	''' Undoes the last zoom on both graphs. Each graph is refreshed right after its own undo so
	''' that it redraws.
	''' </summary>
	Private Sub UndoZoom()
		Try
			GetTGraph2.Page.Chart.Zoom.Undo()
			GetTGraph2.Refresh()
			GetTGraph1.Page.Chart.Zoom.Undo()
			GetTGraph1.Refresh()
		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub

	Private Sub HandleTreeItemClick(ByVal sender As Object, ByVal e As ItemEventArgs)
		Try

			Select Case e.Item.Key
				Case NameLookup.Lookup(-1736382511)
					ShowNewUserForm()
				Case NameLookup.Lookup(-1736382590)
					ultraTreeEquip.CollapseAll()
				Case NameLookup.Lookup(-1736378499)
					ResetSessionState()
				Case NameLookup.Lookup(-1736384435)
					ExpandActiveNode()
				Case NameLookup.Lookup(-1736384451)
					' HasPendingEdit and SelectedNodeKey are set before the modal edit form opens.
					' CInt requires the active node's DataKey to convert to an integer.
					HasPendingEdit = True
					SelectedNodeKey = CInt(ultraTreeEquip.ActiveNode.DataKey)
					My.Forms.frmNodeEdit.ShowDialog()
				Case NameLookup.Lookup(-1736384273)
					DeleteSelectedUser()
				Case NameLookup.Lookup(-1736380359)
					StartRun()
				Case NameLookup.Lookup(-1736380121)
					OpenResultView(0)
				Case NameLookup.Lookup(-1736380398)
					ShowReport()
				Case NameLookup.Lookup(-1736384156)
					AddNewNode(ultraTreeEquip)
				Case NameLookup.Lookup(-1736384172)
					ShowSelectedWorkout(ultraTreeEquip)
					If tabControlDB.Tabs(NameLookup.Lookup(-1736387289)).Active = False Then
						tabControlDB.Tabs(NameLookup.Lookup(-1736387289)).Visible = True
						tabControlDB.Tabs(NameLookup.Lookup(-1736387289)).Selected = True
						ultraExplorerBar.Groups(NameLookup.Lookup(-1736387289)).Visible = True
						ultraExplorerBar.Groups(NameLookup.Lookup(-1736387289)).EnsureGroupInView()
					End If
				Case NameLookup.Lookup(-1736384253)
					RemoveUserProgram()
			End Select

		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub

#End Region
#Region "Explorer Bar Events Keys"

	''' <summary>
	''' Delete, Enter and F5 each act on the equipment tree. Level 0 and level 2 nodes are handled,
	''' and level 1 nodes are ignored.
	''' </summary>
	Private Sub HandleTreeKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
		Dim UPSS As String
		Dim CO2SS As String
		Dim searchString1 As String
		Dim searchString2 As String
		Try
			If (e.KeyCode = Keys.Delete) And (Not ultraTreeEquip.ActiveNode Is Nothing) Then
				Select Case ultraTreeEquip.ActiveNode.Level
					Case 0
						' A level 0 node whose text matches this lookup value is protected. The
						' handler leaves before deleting and before any F5 check.
						If (ultraTreeEquip.ActiveNode.Text = NameLookup.Lookup(-1736390409)) Then
							Exit Sub
						End If
						DeleteSelectedUser()
					Case 2
						' A level 2 node is handled according to its parent's key. That key is
						' compared with two prefixes, each followed by the parent's DataKey. For
						' example, with DataKey 7 the parent key must equal the first prefix plus
						' "7" to delete a result node.
						UPSS = NameLookup.Lookup(-1736390242) + ultraTreeEquip.ActiveNode.Parent.DataKey.ToString
						CO2SS = NameLookup.Lookup(-1736390033) + ultraTreeEquip.ActiveNode.Parent.DataKey.ToString
						Select Case ultraTreeEquip.ActiveNode.Parent.Key
							Case UPSS
								' The node is not removed while its label is being edited, so
								' Delete can still be used to edit the text.
								If ultraTreeEquip.ActiveNode.IsEditing = False Then
									DeleteSelectedResultNode()
								End If
							Case CO2SS
								If ultraTreeEquip.ActiveNode.IsEditing = False Then
									RemoveUserProgram()
								End If
						End Select
				End Select
			End If

			If (e.KeyCode = Keys.Enter) And (Not ultraTreeEquip.ActiveNode Is Nothing) Then
				Select Case ultraTreeEquip.ActiveNode.Level
					Case 0
						If (ultraTreeEquip.ActiveNode.Text = NameLookup.Lookup(-1736390409)) Then
							Exit Sub
						End If
						ExpandActiveNode()
					Case 2
						' Enter follows the same parent-key test as Delete. It starts a run under
						' the first parent kind and adds a node under the second.
						searchString1 = NameLookup.Lookup(-1736390242) + ultraTreeEquip.ActiveNode.Parent.DataKey.ToString
						searchString2 = NameLookup.Lookup(-1736390033) + ultraTreeEquip.ActiveNode.Parent.DataKey.ToString
						Select Case ultraTreeEquip.ActiveNode.Parent.Key
							Case searchString1
								If ultraTreeEquip.ActiveNode.IsEditing = False Then
									StartRun()
								End If
							Case searchString2
								If ultraTreeEquip.ActiveNode.IsEditing = False Then
									AddNewNode(ultraTreeEquip)
								End If
						End Select
				End Select
			End If

			If (e.KeyCode = Keys.F5) Then
				ReloadTree()
			End If

		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub

	''' <summary>
	''' Handles keys for the navigation tree. Delete acts only on level 1 nodes that are not being
	''' edited. On Enter, level 0 expands all nodes and level 1 adds a node. An exception here, such
	''' as when no node is active, is logged.
	''' </summary>
	Private Sub HandleListKeyDown(ByVal sender As Object, ByVal e As KeyEventArgs)
		Dim level As Integer

		Try
			If e.KeyCode = Keys.Delete Then
				level = GetNavigationTree.ActiveNode.Level
				If (level = 1) AndAlso (Not GetNavigationTree.ActiveNode.IsEditing = True) Then
					DeleteNode(GetNavigationTree)
				End If
			End If

			If e.KeyCode = Keys.Enter Then
				Select Case GetNavigationTree.ActiveNode.Level
					Case 0
						GetNavigationTree.ExpandAll()
					Case 1
						If (GetNavigationTree.ActiveNode.IsEditing = False) Then
							AddNewNode(GetNavigationTree)
						End If
				End Select
			End If

			If e.KeyCode = Keys.F5 Then
				RefreshAndExpandTree()
			End If

		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub

#End Region
#Region "Explorer Bar - Mouse"

	''' <summary>
	''' Turns level 2 label editing back on after HandleTreeMouseDown has turned it off. It affects
	''' only ultraTreeEquip.
	''' </summary>
	Private Sub EnableLevel2LabelEdit(ByVal sender As Object, ByVal e As UIElementEventArgs)
		Try
			ultraTreeEquip.NodeLevelOverrides(2).LabelEdit = DefaultableBoolean.True
		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub


	''' <summary>
	''' The check on the protected node text runs before the button test, so every mouse button is
	''' ignored on that node.
	''' </summary>
	Private Sub HandleTreeMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
		Try
			If (ultraTreeEquip.ActiveNode.Text = NameLookup.Lookup(-1736390409)) Then
				Exit Sub
			End If
			If e.Button = MouseButtons.Right Then
				' Label edit is turned off first so the synthetic left click below does not start
				' a label edit. EnableLevel2LabelEdit turns it back on.
				ultraTreeEquip.NodeLevelOverrides(2).LabelEdit = DefaultableBoolean.False
				mouse_event(2, 0, 0, 0, 0)
				mouse_event(4, 0, 0, 0, 0)
			End If

		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub

	''' <summary>
	''' Turns level 1 label editing back on for the navigation tree after HandleListMouseDown has
	''' turned it off.
	''' </summary>
	Private Sub EnableLevel1LabelEdit(ByVal sender As Object, ByVal e As UIElementEventArgs)
		Try
			GetNavigationTree.NodeLevelOverrides(1).LabelEdit = DefaultableBoolean.True
		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub

	''' <summary>
	''' Unlike HandleTreeMouseDown, this handler has no check for a protected node.
	''' </summary>
	Private Sub HandleListMouseDown(ByVal sender As Object, ByVal e As MouseEventArgs)
		Try
			If e.Button = MouseButtons.Right Then
				' Same pattern as HandleTreeMouseDown: level-1 label edit is turned off before the
				' synthetic left click.
				GetNavigationTree.NodeLevelOverrides(1).LabelEdit = DefaultableBoolean.False
				mouse_event(2, 0, 0, 0, 0)
				mouse_event(4, 0, 0, 0, 0)
			End If

		Catch ex As Exception
			_errorLogger.WriteToErrorLog(ex.Message, ex.StackTrace, "Error")
		End Try
	End Sub
#End Region

End Class
