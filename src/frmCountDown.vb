Public Class frmCountDown

    '******************************************************************************************
    'Class:         frmCountDown
    '
    'Description:   Form to count down from 5 to 0
    '
    'Parameters:    None
    '
    'Returns:       None
    '******************************************************************************************
    Private Sub tmrCountDwn_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrCountDwn.Tick
        ' Count down ...
        If txtCount.Text <= 1 Then
            ' Countdown finished
            txtCount.Text = "0"             ' Change the countdown display to a zero (safety)
            ' The blocking sound below holds the UI thread, so the zero must be painted first.
            Me.Refresh()                    ' Refresh ... 
            tmrCountDwn.Stop()              ' Stop the timer
            My.Computer.Audio.Play(AudioResources.GetEmergencyStopWav(), AudioPlayMode.WaitToComplete)
            Me.Close()
        Else
            ' The label text is the counter; "5" - 1 gives 4 by implicit conversion, so ticks show
            ' 4, 3, 2, 1, then 0.
            txtCount.Text = txtCount.Text - 1
            My.Computer.Audio.Play(AudioResources.GetBeepHighWav(), AudioPlayMode.Background)
            Me.Refresh()
        End If

    End Sub

    ''' <summary>
    ''' The load beep blocks, so the timer starts only once it ends.
    ''' </summary>
    Private Sub frmCountDown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Set the count to 5
        txtCount.Text = 5

        ' Play a tone to drive the point home
        My.Computer.Audio.Play(AudioResources.GetBeepHighWav(), AudioPlayMode.WaitToComplete)

        ' Start the timer when we're loading
        tmrCountDwn.Start()

    End Sub

End Class
