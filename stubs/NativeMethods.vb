' Stands in for the native calls of frmCurve: the FTDI driver (FTD2XX.DLL FT_ListDevices) and the
' gdi32 BitBlt screen copy, done with .NET. (Sleep, mouse_event and the never-called user32 calls
' are answered in frmCurve itself.)
Public NotInheritable Class NativeMethods

    ''' <summary>FT_DEVICE_NOT_FOUND: the driver's answer when no device has the index asked for.</summary>
    Public Const FT_DEVICE_NOT_FOUND As Integer = 2

    ''' <summary>
    ''' FT_ListDevices(index, buffer, FT_LIST_BY_INDEX Or FT_OPEN_BY_SERIAL_NUMBER): puts the serial
    ''' number of the FTDI device with that index into buffer and returns 0 (FT_OK), or returns
    ''' FT_DEVICE_NOT_FOUND. The devices are the USB interfaces that Linux's ftdi_sio driver holds,
    ''' in name order; a system without that driver or device (Windows here, too) shows none.
    ''' </summary>
    Public Shared Function FT_ListDevices(index As Integer, ByRef buffer As String, flags As Integer) As Integer
        Const Driver As String = "/sys/bus/usb/drivers/ftdi_sio"
        If Not IO.Directory.Exists(Driver) Then Return FT_DEVICE_NOT_FOUND
        ' Entries such as "1-1.2:1.0" are interfaces; the USB device is the part before the colon.
        Dim devices As String() = IO.Directory.GetDirectories(Driver).Select(Function(d) IO.Path.GetFileName(d)).
            Where(Function(n) n.Contains(":")).Select(Function(n) n.Substring(0, n.IndexOf(":"c))).Distinct().OrderBy(Function(n) n).ToArray()
        If index < 0 OrElse index >= devices.Length Then Return FT_DEVICE_NOT_FOUND
        Dim serialFile As String = "/sys/bus/usb/devices/" & devices(index) & "/serial"
        buffer = If(IO.File.Exists(serialFile), IO.File.ReadAllText(serialFile).Trim(), String.Empty)
        Return 0
    End Function

    ''' <summary>
    ''' BitBlt with SourceCopy: copies what the screen shows of source (its client area from xSrc,
    ''' ySrc, child controls included) into destination at xDest, yDest; a part off the screen is
    ''' left as it was. Device-context handles cannot be turned back into the control and the
    ''' image with .NET, so the caller names them. Returns 1 (done), as BitBlt does.
    ''' </summary>
    Public Shared Function BitBlt(destination As Image, xDest As Integer, yDest As Integer, width As Integer, height As Integer, source As Control, xSrc As Integer, ySrc As Integer) As Long
        Dim origin As Point = source.PointToScreen(New Point(xSrc, ySrc))
        Dim shown As Rectangle = Rectangle.Intersect(New Rectangle(origin, New Size(width, height)), SystemInformation.VirtualScreen)
        If shown.IsEmpty Then Return 1
        Using g As Graphics = Graphics.FromImage(destination)
            g.CopyFromScreen(shown.Location, New Point(xDest + shown.X - origin.X, yDest + shown.Y - origin.Y), shown.Size, CopyPixelOperation.SourceCopy)
        End Using
        Return 1
    End Function

End Class
