Option Explicit On
Option Strict On

Public NotInheritable Class frmAboutBox

    Private Sub frmAboutBox_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Dim ApplicationTitle As String
        Dim inBuffer As Byte()
        Dim i As Integer

        ' Ask the instrument for its firmware version
        Try
            If My.Forms.frmCurve.IsCommReady And Not (My.Forms.frmCurve.tabMainCtl.ActiveTab.Key = "TabKey") Then
                ' Sends one character with code 0; RTrim only strips spaces, so the character is
                ' kept.
                My.Forms.frmCurve.ForceComm.Output = RTrim(CStr(Chr(CInt("0"))))
                ' Gives the instrument time to answer before the input buffer is read.
                frmCurve.Sleep(150)
                inBuffer = CType(My.Forms.frmCurve.ForceComm.Input, Byte())
                ' The firmware text is kept in frmCurve.FirmwareVersion; with no reply it keeps
                ' its previous value, which the label then shows.
                If inBuffer IsNot Nothing Then
                    My.Forms.frmCurve.FirmwareVersion = String.Empty
                    ' Index 0 is skipped and each later byte becomes one character, so bytes 6,
                    ' 49, 46, 50 give "1.2".
                    For i = 1 To UBound(inBuffer, 1)
                        My.Forms.frmCurve.FirmwareVersion = My.Forms.frmCurve.FirmwareVersion & Chr(inBuffer(i))
                    Next
                End If
            End If
        Catch ex As Exception
            ' A failure is only logged, so the dialog still opens.
            My.Forms.frmCurve._errorLogger.LogError(ex.Message, ex.StackTrace, "frmAboutBox_Load")
        End Try

        If My.Application.Info.Title <> "" Then
            ApplicationTitle = My.Application.Info.Title
        Else
            ApplicationTitle = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Me.Text = String.Format("About {0}", ApplicationTitle)
        Me.LabelProductName.Text = My.Application.Info.ProductName
        Me.LabelVersion.Text = String.Format("Version {0}", My.Application.Info.Version.ToString)
        Me.LabelCopyright.Text = My.Application.Info.Copyright
        Me.LabelCompanyName.Text = My.Application.Info.CompanyName
        Me.TextBoxDescription.Text = My.Application.Info.Description

        Me.lblFirmVer.Text = "Firmware: " & My.Forms.frmCurve.FirmwareVersion
    End Sub


    Private Sub OKButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OKButton.Click
        Me.Close()
    End Sub

    Private Sub QuatemexLinkLabel_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles QuatemexLinkLabel.LinkClicked
        ' Call the VisitLink procedure
        Try
            ' An exception from the sound or from the browser launch ends up in this message.
            VisitLink()
        Catch y As Exception
            MessageBox.Show("Oops, something went wrong trying to open your browser.")
        End Try
    End Sub

    ' Play a sound and open the support web page in the user's browser.  Mark the link as
    ' "visited", and change its color accordingly.
    Public Sub VisitLink()
        Dim localPlayer As New System.Media.SoundPlayer()

        localPlayer.Stream = AudioResources.GetPandaEyesMidi()
        localPlayer.LoadAsync()
        localPlayer.Play()

        ' Change the color of the link text by setting LinkVisited to True.
        Me.QuatemexLinkLabel.LinkVisited = True
        System.Diagnostics.Process.Start("http://www.vendor.example/support/curve/")
    End Sub

End Class
