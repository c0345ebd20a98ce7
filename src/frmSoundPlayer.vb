''' <summary>
''' Shown beside the main window while a selected sound plays; Stop ends the sound.
''' </summary>
Public Class frmSoundPlayer

    Private Sub StopButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles StopButton.Click
        My.Computer.Audio.Stop()
        Me.Close()
    End Sub

End Class
