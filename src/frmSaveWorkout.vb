' Asks whether to save a workout: the Yes button or the Enter key returns DialogResult.Yes, the No
' button returns No, and each closes the form. OptionsButton.Tag holds 1 when the options area is
' expanded and 0 when collapsed, and the form height of 380 or 132 shows or hides that area. Load
' restores the flag from the current user's registry, and Deactivate writes it back, so the choice
' carries over to the next time the dialog opens.
Imports System.Media
Imports NGSRegistry
Public Class frmSaveWorkout
    ''' <summary>
    ''' Registry helper that Load uses to read the SaveOptionsExpanded flag and Deactivate uses to
    ''' write it.
    ''' </summary>
    Dim oNGSRegistry As New clsNGSRegistry
    
    Private Sub No_Button_Click(ByVal eventSender As Object, ByVal eventArgs As System.EventArgs) Handles No_Button.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.No
        Me.Close()
    End Sub

    Private Sub ResultNameEditor_AfterEnterEditMode(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultNameEditor.AfterEnterEditMode
        ResultNameEditor.SelectAll()
    End Sub


    ''' <summary>
    ''' Selecting all the text lets typing replace the existing name at once.
    ''' </summary>
    Private Sub ResultNameEditor_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles ResultNameEditor.Enter
        ResultNameEditor.SelectAll()
    End Sub

    Private Sub YesButton_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles YesButton.Click
        ' return Yes
        Me.DialogResult = System.Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub frmSaveWorkout_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        ' Pressing Enter gives the same result as clicking Yes.
        If e.KeyCode = Keys.Enter Then
            Me.DialogResult = System.Windows.Forms.DialogResult.Yes
            Me.Close()
        End If
    End Sub

    Private Sub OptionsButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OptionsButton.Click
        ' Any Tag value other than 1 counts as collapsed, so the click expands the form.
        If OptionsButton.Tag = 1 Then
            OptionsButton.Tag = 0
            Me.Height = 132
            OptionsButton.Image = AudioResources.PlayImage
        Else
            OptionsButton.Tag = 1
            Me.Height = 380
            OptionsButton.Image = AudioResources.ExpandUp
        End If

    End Sub

    ''' <summary>
    ''' The flag is saved whenever the form loses activation, so the next Load reads the last state.
    ''' </summary>
    Private Sub frmSaveWorkout_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        If OptionsButton.Tag = 1 Then
            oNGSRegistry.CreateValue(clsNGSRegistry.ERegistryPossibleRoots.CurrentUser, "Software\Curve", "SaveOptionsExpanded", 1)
        Else
            oNGSRegistry.CreateValue(clsNGSRegistry.ERegistryPossibleRoots.CurrentUser, "Software\Curve", "SaveOptionsExpanded", 0)
        End If

    End Sub

    Private Sub frmSaveWorkout_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'do the beep
        AppHost.Computer.Audio.PlaySystemSound(SystemSounds.Asterisk)

        ' hide/show save options
        OptionsButton.Tag = oNGSRegistry.QueryValue(clsNGSRegistry.ERegistryPossibleRoots.CurrentUser, "Software\Curve", "SaveOptionsExpanded", 0)
        ' The notes start empty each time the dialog opens.
        NotesEditor.Text = String.Empty

        ' When no value is stored, the query returns 0, so the first use starts collapsed.
        If OptionsButton.Tag = 1 Then
            Me.Height = 380
            OptionsButton.Image = AudioResources.ExpandUp
        Else
            Me.Height = 132
            OptionsButton.Image = AudioResources.PlayImage
        End If

    End Sub

End Class
