Partial Public Class frmCurve

    ' The command characters sent to the encoder ("rp") port in frmCurve.TabsAndLogin. The device's command
    ' codes are not in the sources: these are placeholders, distinct from each other and from the
    ' codes sent elsewhere (13 and 81 in frmCurve.LoadAndTools).
    Private Const COMMAND_CT As Integer = 67
    Private Const COMMAND_BL As Integer = 66
    Private Const COMMAND_MV As Integer = 86
    Private Const COMMAND_LM As Integer = 76
    Private Const COMMAND_RM As Integer = 82

    ''' <summary>The preview of the captured graphs page (frmCurve.Navigation).</summary>
    Friend PrintPreviewDialogFD As New PrintPreviewDialog()

    ''' <summary>
    ''' A user who logs in by key fob during a group-mode run joins it: a results row for that user
    ''' goes into _resultRows (ResultsID carries the member's user id, as StopTest and the tree
    ''' code read it) and _curveItems and _splitTimes get an entry for the member.
    ''' </summary>
    Private Sub cloneRcSetting()
        Dim member As CurveDBDataSet.ResultsRow = GetDataSet().GetResultsTable().NewResultsRow()
        member.ResultsID = LoggedInUserId
        member.UserName = GetUserName()
        member.Weight = GetWeightEditor().Value
        Dim count As Integer = If(_resultRows Is Nothing, 0, _resultRows.Length)
        ReDim Preserve _resultRows(count)
        _resultRows(count) = member
        If _curveItems Is Nothing OrElse _curveItems.Length <= count Then ReDim Preserve _curveItems(count)
        If _splitTimes Is Nothing OrElse _splitTimes.Length <= count Then ReDim Preserve _splitTimes(count)
    End Sub

    ''' <summary>After a group-mode save the saved result is let go, so it cannot be saved again.</summary>
    Private Sub ResetResultData()
        _currentResult = Nothing
    End Sub

    ' The layout code of frmCurve.RegistryDefaults and frmCurve.RegistryLoad saves and loads settings of another program, and
    ' frmCurve.Structures moves a panel of it; none has a place in Curve's window. Each is held by a
    ' control that is not shown, so the values still go to and come from the registry.
    Private ReadOnly _generalLocationEditor As New TextBox()
    Private ReadOnly _engineLocationEditor As New TextBox()
    Private ReadOnly _smtpServerEditor As New TextBox()
    Private ReadOnly _mailPasswordEditor As New TextBox()
    Private ReadOnly _showSystemAccessCheckBox As New CheckBox()
    Private ReadOnly _refreshDataCheckBox As New CheckBox()
    Private ReadOnly _sortOrderComboBox As New ComboBox()
    Private ReadOnly _toggleHintsButton As New CheckBox()
    Private ReadOnly _viewSimpleHelpButton As New CheckBox()
    Private ReadOnly _viewDetailedHelpButton As New CheckBox()
    Private ReadOnly MainPanel As New Panel()

    Friend Function GetGeneralLocationEditor() As TextBox
        Return _generalLocationEditor
    End Function

    Friend Function GetEngineLocationEditor() As TextBox
        Return _engineLocationEditor
    End Function

    Friend Function GetSmtpServerEditor() As TextBox
        Return _smtpServerEditor
    End Function

    Friend Function GetMailPasswordEditor() As TextBox
        Return _mailPasswordEditor
    End Function

    Friend Function GetShowSystemAccessCheckBox() As CheckBox
        Return _showSystemAccessCheckBox
    End Function

    Friend Function GetRefreshDataCheckBox() As CheckBox
        Return _refreshDataCheckBox
    End Function

    Friend Function GetSortOrderComboBox() As ComboBox
        Return _sortOrderComboBox
    End Function

    Friend Function GetToggleHintsButton() As CheckBox
        Return _toggleHintsButton
    End Function

    Friend Function GetViewSimpleHelpButton() As CheckBox
        Return _viewSimpleHelpButton
    End Function

    Friend Function GetViewDetailedHelpButton() As CheckBox
        Return _viewDetailedHelpButton
    End Function

    Private _dataLookups As DataLookups

    ''' <summary>The one lookup object; the parts reach it under five names.</summary>
    Private ReadOnly Property mdr_DB() As DataLookups
        Get
            If _dataLookups Is Nothing Then _dataLookups = New DataLookups(Me)
            Return _dataLookups
        End Get
    End Property

    Private ReadOnly Property mdr_Library() As DataLookups
        Get
            Return mdr_DB
        End Get
    End Property

    Private Function GetSettingsProvider() As DataLookups
        Return mdr_DB
    End Function

    Private Function GetDataProvider() As DataLookups
        Return mdr_DB
    End Function

    Private Function GetProgramControl() As DataLookups
        Return mdr_DB
    End Function

    ''' <summary>
    ''' Details for the selected tree node, looked up in the form's data set: result nodes are
    ''' keyed by their completion time, program nodes show the program name.
    ''' </summary>
    Friend NotInheritable Class DataLookups
        Private ReadOnly _form As frmCurve

        Friend Sub New(ByVal form As frmCurve)
            _form = form
        End Sub

        Private Function FindResult(ByVal key As String) As CurveDBDataSet.ResultsRow
            For Each row As CurveDBDataSet.ResultsRow In _form.GetDataSet().GetResultsTable().Rows
                If row.RowState <> DataRowState.Deleted AndAlso Not row.IsDateTimeCompletedNull() AndAlso row.DateTimeCompleted = key Then Return row
            Next
            Return Nothing
        End Function

        Private Function FindProgram(ByVal name As String) As CurveDBDataSet.WorkoutsRow
            For Each row As CurveDBDataSet.WorkoutsRow In _form.GetDataSet().GetProgramsTable().Rows
                If row.RowState <> DataRowState.Deleted AndAlso row.WorkoutName = name Then Return row
            Next
            Return Nothing
        End Function

        ''' <summary>The notes of the result.</summary>
        Public Function WorkoutComments(ByVal key As String) As String
            Dim row As CurveDBDataSet.ResultsRow = FindResult(key)
            If row Is Nothing OrElse row.IsNotesNull() Then Return String.Empty
            Return row.Notes
        End Function

        ''' <summary>The description of the result.</summary>
        Public Function GetValue(ByVal key As String) As String
            Dim row As CurveDBDataSet.ResultsRow = FindResult(key)
            If row Is Nothing OrElse row.IsDescriptionNull() Then Return String.Empty
            Return row.Description
        End Function

        ''' <summary>The description of the program.</summary>
        Public Function GetDisplayValue(ByVal name As String) As String
            Dim row As CurveDBDataSet.WorkoutsRow = FindProgram(name)
            If row Is Nothing OrElse row.IsDescriptionNull() Then Return String.Empty
            Return row.Description
        End Function

        ''' <summary>When the program was last changed.</summary>
        Public Function TheTimeStart(ByVal name As String) As String
            Dim row As CurveDBDataSet.WorkoutsRow = FindProgram(name)
            If row Is Nothing OrElse row.IsModifyDateNull() Then Return String.Empty
            Return row.ModifyDate
        End Function

        ''' <summary>How many users the program is given to.</summary>
        Public Function AthleteCountBySource(ByVal name As String) As String
            Dim program As CurveDBDataSet.WorkoutsRow = FindProgram(name)
            Dim count As Integer = 0
            If program IsNot Nothing Then
                For Each link As CurveDBDataSet.RefUsersProgramsRow In _form.GetDataSet().GetRefUsersProgramsTable().Rows
                    If link.RowState <> DataRowState.Deleted AndAlso link.WorkoutsID = program.WorkoutsID Then count += 1
                Next
            End If
            Return count.ToString()
        End Function

        ''' <summary>Writes the programs table to the database.</summary>
        Public Function SaveTable(ByVal table As CurveDBDataSet.WorkoutsDataTable) As Integer
            Return _form.WorkoutsTableAdapter.Update(table)
        End Function

        ''' <summary>Writes the programs table (its deletions too) and reloads the programs tree from the database.</summary>
        Public Sub RefreshTree(ByVal table As CurveDBDataSet.WorkoutsDataTable)
            SaveTable(table)
            _form.RefreshAndExpandTree()
        End Sub
    End Class

End Class
