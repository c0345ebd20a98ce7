Imports System.Threading
Imports System.Windows.Forms
Imports Curve
Imports Xunit

''' <summary>The countdown shown before a run.</summary>
Public Class CountDownTests

    ''' <summary>
    ''' shownCounts gets a text only when it differs from the last one recorded, so the 50 ms
    ''' timer's repeated samples of one digit count once and the list is the sequence of digits
    ''' shown.
    ''' </summary>
    <Fact>
    Public Sub CountsDownToZeroAndCloses()
        Dim shownCounts As New List(Of String)
        ' WinForms needs an STA thread for the dialog. ShowDialog runs its own message loop, which
        ' is what lets the Tick handler fire while the countdown is open.
        Dim ui As New Thread(
            Sub()
                Dim countDown As New frmCountDown()
                Dim watch As New System.Windows.Forms.Timer With {.Interval = 50}
                Dim record = Sub()
                                 If shownCounts.LastOrDefault() <> countDown.txtCount.Text Then shownCounts.Add(countDown.txtCount.Text)
                             End Sub
                AddHandler watch.Tick, Sub() record()
                watch.Start()
                countDown.ShowDialog()
                watch.Stop()
                ' One last sample after the dialog closes catches a final "0" that was set after
                ' the last tick.
                record()
            End Sub)
        ui.SetApartmentState(ApartmentState.STA)
        ui.Start()
        ' The timeout stops a countdown that never closes from hanging the test run.
        Assert.True(ui.Join(TimeSpan.FromSeconds(30)), "the countdown did not close")
        Assert.Equal({"5", "4", "3", "2", "1", "0"}, shownCounts)
    End Sub

End Class
