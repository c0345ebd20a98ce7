Namespace My
    Partial Friend Class MyComputer

        Private ReadOnly _audio As New DeviceAudio()

        ''' <summary>
        ''' The computer's audio, played only where the system has a sound device: without one,
        ''' Mono's player never finishes a sound (WaitToComplete blocks for good and a background
        ''' sound keeps a thread busy), which would hang the countdown before a run.
        ''' </summary>
        Public Shadows ReadOnly Property Audio As DeviceAudio
            Get
                Return _audio
            End Get
        End Property

    End Class

    Friend Class DeviceAudio
        Inherits Microsoft.VisualBasic.Devices.Audio

        Private Shared ReadOnly HasDevice As Boolean = Environment.OSVersion.Platform <> PlatformID.Unix OrElse (System.IO.Directory.Exists("/dev/snd") AndAlso System.IO.Directory.GetFiles("/dev/snd", "pcm*").Length > 0)

        Public Shadows Sub Play(ByVal data As System.IO.Stream, ByVal playMode As AudioPlayMode)
            If HasDevice Then MyBase.Play(data, playMode)
        End Sub

        Public Shadows Sub Play(ByVal location As String, ByVal playMode As AudioPlayMode)
            If HasDevice Then MyBase.Play(location, playMode)
        End Sub

        Public Shadows Sub PlaySystemSound(ByVal systemSound As System.Media.SystemSound)
            If HasDevice Then MyBase.PlaySystemSound(systemSound)
        End Sub

    End Class

End Namespace
