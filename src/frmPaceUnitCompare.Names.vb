''' <summary>
''' The names under which frmCurve's ConfirmWorkoutEdit fills this dialog:
''' Cur = the current settings, Saved = the result's recorded ones. The designer puts the lblRec
''' labels under the "Unit Values" heading and the lblCur labels under "Event Values", so the
''' current (unit) values go to lblRec and the saved (event) values to lblCur.
''' </summary>
Partial Class frmPaceUnitCompare
    Friend Function txtCurSR() As Label
        Return lblRecSampPerSec
    End Function
    Friend Function txtCurD() As Label
        Return lblRecDistance
    End Function
    Friend Function txtCurS() As Label
        Return lblRecSpeed
    End Function
    Friend Function txtCurW() As Label
        Return lblRecWork
    End Function
    Friend Function txtCurWe() As Label
        Return lblRecWeight
    End Function
    Friend Function txtSavedSR() As Label
        Return lblCurSampPerSec
    End Function
    Friend Function txtSavedD() As Label
        Return lblCurDistance
    End Function
    Friend Function txtSavedS() As Label
        Return lblCurSpeed
    End Function
    Friend Function txtSavedW() As Label
        Return lblCurWork
    End Function
    Friend Function txtSavedwe() As Label
        Return lblCurWeight
    End Function
End Class
