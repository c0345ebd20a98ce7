Imports System.IO

''' <summary>
''' The program's sounds and images. The art and sounds are not in the sources, so each one is a
''' blank placeholder made at run time: a short silent WAV stream, or a small transparent bitmap.
''' Each call returns a new object, as generated resource accessors do.
''' </summary>
Public Module AudioResources

    ''' <summary>0.1 s of silence: 8 kHz, 8-bit mono PCM (128 is the silent level).</summary>
    Private Function SilentWav() As Stream
        Const Samples As Integer = 800
        Dim stream As New MemoryStream()
        Dim writer As New BinaryWriter(stream)
        writer.Write(System.Text.Encoding.ASCII.GetBytes("RIFF"))
        writer.Write(36 + Samples)
        writer.Write(System.Text.Encoding.ASCII.GetBytes("WAVEfmt "))
        writer.Write(16)
        writer.Write(CShort(1))      ' PCM
        writer.Write(CShort(1))      ' channels
        writer.Write(8000)           ' samples per second
        writer.Write(8000)           ' bytes per second
        writer.Write(CShort(1))      ' block align
        writer.Write(CShort(8))      ' bits per sample
        writer.Write(System.Text.Encoding.ASCII.GetBytes("data"))
        writer.Write(Samples)
        For i As Integer = 1 To Samples
            writer.Write(CByte(128))
        Next
        writer.Flush()
        stream.Position = 0
        Return stream
    End Function

    Friend Function BlankImage() As Image
        Return New Bitmap(16, 16)
    End Function

    Public Function GetBeepHighWav() As Stream
        Return SilentWav()
    End Function

    Public Function GetEmergencyStopWav() As Stream
        Return SilentWav()
    End Function

    ''' <summary>Played through SoundPlayer, which takes WAV only, so this is a WAV too.</summary>
    Public Function GetPandaEyesMidi() As Stream
        Return SilentWav()
    End Function

    Public Function AlertSound() As Stream
        Return SilentWav()
    End Function

    Public ReadOnly Property AlarmSound() As Stream
        Get
            Return SilentWav()
        End Get
    End Property

    Public ReadOnly Property DefaultSound() As Stream
        Get
            Return SilentWav()
        End Get
    End Property

    Public ReadOnly Property RunnerImage() As Image
        Get
            Return BlankImage()
        End Get
    End Property

    Public ReadOnly Property EndImage() As Image
        Get
            Return BlankImage()
        End Get
    End Property

    Public ReadOnly Property PlayImage() As Image
        Get
            Return BlankImage()
        End Get
    End Property

    Public ReadOnly Property ExpandUp() As Image
        Get
            Return BlankImage()
        End Get
    End Property

    Public ReadOnly Property ProgramIcon() As Image
        Get
            Return BlankImage()
        End Get
    End Property

    Public Function GetGenericUserImage() As Image
        Return BlankImage()
    End Function

    Public Function GetCustomProgramImage() As Image
        Return BlankImage()
    End Function

    Public Function TreadmillIcon() As Image
        Return BlankImage()
    End Function

End Module
