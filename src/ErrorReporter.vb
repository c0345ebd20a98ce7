Imports System.IO

''' <summary>
''' The program's error log. Each part of frmCurve calls it under its own name; every name takes
''' (message, stackTrace, location) and hands on to <see cref="WriteToErrorLog"/>.
''' </summary>
Public Class ErrorReporter

    ''' <summary>
    ''' The log is the text file ErrorLog.txt in the user's application data folder, under Curve
    ''' (Environment.SpecialFolder.ApplicationData; ~/.config/Curve under Mono), so it can be
    ''' written when the program folder cannot.
    ''' </summary>
    Public ReadOnly Property LogFilePath() As String
        Get
            Return Path.Combine(Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.ApplicationData), "Curve"), "ErrorLog.txt")
        End Get
    End Property

    ''' <summary>Appends one entry. Callers are in Catch blocks, so a log that cannot be written is skipped.</summary>
    Public Sub WriteToErrorLog(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        Try
            Directory.CreateDirectory(Path.GetDirectoryName(LogFilePath))
            SyncLock Me
                File.AppendAllText(LogFilePath, Now.ToString("yyyy-MM-dd HH:mm:ss") & " [" & location & "] " & message & Environment.NewLine & stackTrace & Environment.NewLine & Environment.NewLine)
            End SyncLock
        Catch ex As Exception
        End Try
    End Sub

    Public Sub LogError(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

    Public Sub LogException(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

    Public Sub SaveErrors(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

    Public Sub WriteIt(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

    Public Sub WriteError(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

    Public Sub Log(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

    Public Sub ReportError(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

    Public Sub WriteEntry(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

    Public Sub AppendText(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

    Public Sub GeneralException(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

    Public Sub CatchError(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

    ''' <summary>No mail is sent: the entry goes to the log like the others.</summary>
    Public Sub SendCurveErrorEmail(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

    Public Sub ShowExceptionMsg(ByVal message As String, ByVal stackTrace As String, ByVal location As String)
        WriteToErrorLog(message, stackTrace, location)
    End Sub

End Class
