''' <summary>
''' The names under which frmCurve's SaveResults reaches this dialog.
''' </summary>
Partial Class frmSaveWorkout
    ''' <summary>
    ''' Each accessor returns the designer control itself rather than a copy of its value, so
    ''' anything set or read through it is the dialog's own state.
    ''' </summary>
    Friend Function TextBoxName() As Infragistics.Win.UltraWinEditors.UltraTextEditor
        Return ResultNameEditor
    End Function
    Friend Function TextBoxNotes() As Infragistics.Win.UltraWinEditors.UltraTextEditor
        Return NotesEditor
    End Function
    Friend Function CheckBoxReportCreate() As Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Return GenerateReportCheck
    End Function
    ''' <summary>
    ''' The Excel-named accessor maps to the CSV export check box, so callers asking about Excel
    ''' export read this control's state.
    ''' </summary>
    Friend Function CheckBoxExportToExcel() As Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Return ExportCsvCheck
    End Function
    Friend Function CheckBoxGraph() As Infragistics.Win.UltraWinEditors.UltraCheckEditor
        Return chkGenGraph
    End Function
End Class
