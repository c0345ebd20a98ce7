''' <summary>
''' The modal "please wait" dialog. The caller sets the status text, starts a worker and calls
''' ShowDialog; the worker's completion handler closes My.Forms.frmProgress. Every other name of
''' this dialog therefore gives that same default instance.
''' </summary>
Public Class frmProgress

    Friend Function Label1() As Label

        Return lblStatus

    End Function

    Friend Function ToolStripStatusLabel1() As Label

        Return lblStatus

    End Function

    Friend Function GetStatusLabel() As Label

        Return lblStatus

    End Function

End Class

''' <summary>
''' The names under which frmCurve shows the one progress dialog.
''' </summary>
Friend Module ProgressFormNames

    Friend ReadOnly Property frmWaiting() As frmProgress
        Get
            Return My.Forms.frmProgress
        End Get
    End Property

    Friend ReadOnly Property FormProgressbar() As frmProgress
        Get
            Return My.Forms.frmProgress
        End Get
    End Property

    Friend ReadOnly Property frmDownloadDataResults() As frmProgress
        Get
            Return My.Forms.frmProgress
        End Get
    End Property

End Module
