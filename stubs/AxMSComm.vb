' Stands in for the MSComm serial-port ActiveX control (AxMSCommLib.AxMSComm), over
' System.IO.Ports.SerialPort. Settings stay at the control's default, 9600 baud, no parity, 8 data
' bits, 1 stop bit.
Imports System.ComponentModel
Imports System.IO.Ports

Namespace AxMSCommLib

    Public Class AxMSComm
        Inherits Control
        Implements ISupportInitialize

        Private ReadOnly _port As New SerialPort()
        Private _rThreshold As Short
        Private _commEvent As Short
        Private _portNumber As Short = 1

        ''' <summary>
        ''' Raised on the control's thread when RThreshold is above 0 and bytes arrive; CommEvent is
        ''' then 2 (comEvReceive). Sends raise nothing: the control raises comEvSend (1) only with
        ''' SThreshold above 0, which the program never sets.
        ''' </summary>
        Public Event OnComm As EventHandler

        Public Sub New()
            AddHandler _port.DataReceived, AddressOf OnDataReceived
        End Sub

        Public Property CommPort As Short
            Get
                Return _portNumber
            End Get
            Set(value As Short)
                _portNumber = value
            End Set
        End Property

        ''' <summary>The control's hidden default property: the same as CommPort.</summary>
        Public ReadOnly Property _CommPort As Short
            Get
                Return CommPort
            End Get
        End Property

        ''' <summary>
        ''' Opens COM n as the system's serial device n: "COMn" on Windows; on Linux /dev/ttyS(n-1)
        ''' (COM1 is /dev/ttyS0). A port that is not there throws, as the control raises its error.
        ''' </summary>
        Public Property PortOpen As Boolean
            Get
                Return _port.IsOpen
            End Get
            Set(value As Boolean)
                If value = _port.IsOpen Then Return
                If value Then
                    _port.PortName = If(IO.Path.DirectorySeparatorChar = "/"c, "/dev/ttyS" & (CommPort - 1), "COM" & CommPort)
                    _port.Open()
                Else
                    _port.Close()
                End If
            End Set
        End Property

        ''' <summary>A Byte() goes out as is; text goes out one byte per character, the code Chr took (Asc).</summary>
        Public WriteOnly Property Output As Object
            Set(value As Object)
                Dim data As Byte() = TryCast(value, Byte())
                If data Is Nothing Then data = Array.ConvertAll(CStr(value).ToCharArray(), Function(ch) CByte(Asc(ch)))
                _port.Write(data, 0, data.Length)
            End Set
        End Property

        ''' <summary>The bytes waiting, taken from the buffer; Nothing when there are none.</summary>
        Public ReadOnly Property Input As Object
            Get
                Dim count As Integer = _port.BytesToRead
                If count = 0 Then Return Nothing
                Dim data(count - 1) As Byte
                Return data.Take(_port.Read(data, 0, count)).ToArray()
            End Get
        End Property

        ''' <summary>Bytes waiting; setting 0 empties the receive buffer.</summary>
        Public Property InBufferCount As Short
            Get
                Return CShort(If(_port.IsOpen, _port.BytesToRead, 0))
            End Get
            Set(value As Short)
                If value = 0 AndAlso _port.IsOpen Then _port.DiscardInBuffer()
            End Set
        End Property

        ''' <summary>Bytes not yet sent; setting 0 empties the send buffer.</summary>
        Public Property OutBufferCount As Short
            Get
                Return CShort(If(_port.IsOpen, _port.BytesToWrite, 0))
            End Get
            Set(value As Short)
                If value = 0 AndAlso _port.IsOpen Then _port.DiscardOutBuffer()
            End Set
        End Property

        ''' <summary>Bytes that must be waiting before OnComm is raised; 0 raises none.</summary>
        Public Property RThreshold As Short
            Get
                Return _rThreshold
            End Get
            Set(value As Short)
                _rThreshold = value
                If value > 0 Then _port.ReceivedBytesThreshold = value
            End Set
        End Property

        ''' <summary>The last event: 1 comEvSend, 2 comEvReceive, 3 CTS, 4 DSR, 5 CD, 6 Ring, 7 EOF.</summary>
        Public ReadOnly Property CommEvent As Short
            Get
                Return _commEvent
            End Get
        End Property

        Private Sub OnDataReceived(sender As Object, e As SerialDataReceivedEventArgs)
            If _rThreshold <= 0 Then Return
            Dim raise As Action = Sub()
                                      _commEvent = 2
                                      RaiseEvent OnComm(Me, EventArgs.Empty)
                                  End Sub
            If IsHandleCreated Then BeginInvoke(raise) Else raise()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing Then _port.Dispose()
            MyBase.Dispose(disposing)
        End Sub
    End Class

End Namespace
