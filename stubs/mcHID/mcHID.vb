' Stand-in for mcHID.dll, the HID driver library (a native Windows DLL that cannot be had here),
' and for the ALTIMETER M behind it. The device is plugged while the folder named by the
' environment variable ALTIMETER_M exists; pressure.txt there holds its barometer readings (kPa,
' the first line is the reference Pb) and memory.txt its flight records, one
' "n;time;altitude;pressure;" a line.
Imports System.Globalization
Imports System.IO
Imports System.Reflection
Imports System.Runtime.CompilerServices
Imports System.Threading

Public Module mcHID

    Private Const WM_HID_EVENT As Integer = &H8000 + 200
    Private Const NOTIFY_PLUGGED As Integer = 1
    Private Const NOTIFY_UNPLUGGED As Integer = 2
    Private Const NOTIFY_CHANGED As Integer = 3
    Private Const NOTIFY_READ As Integer = 4

    Private Const DeviceHandle As Integer = 1
    Private Const DeviceVendorID As Integer = 6017
    Private Const DeviceProductID As Integer = 2025
    Private Const ReportSize As Integer = 65

    Private ReadOnly Gate As New Object
    Private HostWindow As IntPtr
    Private Watch As Timer
    Private Plugged As Boolean
    Private ReadNotify As Boolean
    Private ReadOnly Reports As New Queue(Of Byte())
    Private PressureLine As Integer
    Private AltitudeLine As Integer
    Private MemoryLine As Integer

    Private Function DeviceFile(ByVal name As String) As String
        Return Path.Combine(Environment.GetEnvironmentVariable("ALTIMETER_M"), name)
    End Function

    Private Function IsPlugged() As Boolean
        Dim folder As String = Environment.GetEnvironmentVariable("ALTIMETER_M")
        Return Not String.IsNullOrEmpty(folder) AndAlso Directory.Exists(folder)
    End Function

    ''' <summary>
    ''' Hands a WM_HID_EVENT to the host window through Mono's own message queue, from any thread.
    ''' </summary>
    Private Sub Post(ByVal notification As Integer)
        Dim postMessage As MethodInfo = GetType(System.Windows.Forms.Control).Assembly _
            .GetType("System.Windows.Forms.XplatUI").GetMethods(BindingFlags.Static Or BindingFlags.NonPublic) _
            .First(Function(m) m.Name = "PostMessage" AndAlso m.GetParameters()(0).ParameterType Is GetType(IntPtr))
        Dim msg As Object = [Enum].ToObject(postMessage.GetParameters()(1).ParameterType, WM_HID_EVENT)
        postMessage.Invoke(Nothing, New Object() {HostWindow, msg, New IntPtr(notification), New IntPtr(DeviceHandle)})
    End Sub

    Private Sub CheckDevice(ByVal state As Object)
        SyncLock Gate
            If HostWindow = IntPtr.Zero OrElse (state IsNot Nothing AndAlso IsPlugged() = Plugged) Then Return
            Plugged = IsPlugged()
            Post(If(Plugged, NOTIFY_PLUGGED, NOTIFY_UNPLUGGED))
            Post(NOTIFY_CHANGED)
        End SyncLock
    End Sub

    Public Function hidConnect(ByVal pHostWin As Integer) As Boolean
        HostWindow = New IntPtr(pHostWin)
        CheckDevice(Nothing)
        Watch = New Timer(AddressOf CheckDevice, Gate, 500, 500)
        Return True
    End Function

    Public Function hidDisconnect() As Boolean
        SyncLock Gate
            If Watch IsNot Nothing Then Watch.Dispose()
            HostWindow = IntPtr.Zero
            Reports.Clear()
        End SyncLock
        Return True
    End Function

    Public Function hidGetHandle(ByVal pVendorID As Integer, ByVal pProductID As Integer) As Integer
        Return If(IsPlugged() AndAlso pVendorID = DeviceVendorID AndAlso pProductID = DeviceProductID, DeviceHandle, 0)
    End Function

    Public Function hidGetVendorID(ByVal pHandle As Integer) As Integer
        Return If(pHandle = DeviceHandle, DeviceVendorID, 0)
    End Function

    Public Function hidGetProductID(ByVal pHandle As Integer) As Integer
        Return If(pHandle = DeviceHandle, DeviceProductID, 0)
    End Function

    Public Sub hidSetReadNotify(ByVal pHandle As Integer, ByVal pValue As Boolean)
        If pHandle = DeviceHandle Then ReadNotify = pValue
    End Sub

    ''' <summary>
    ''' Copies the oldest waiting report (65 bytes, report id first) to pData and the bytes after it.
    ''' </summary>
    Public Function hidRead(ByVal pHandle As Integer, ByRef pData As Byte) As Boolean
        SyncLock Gate
            If pHandle <> DeviceHandle OrElse Reports.Count = 0 Then Return False
            Unsafe.CopyBlock(pData, Reports.Dequeue()(0), ReportSize)
        End SyncLock
        Return True
    End Function

    ''' <summary>
    ''' Sends the 65-byte output report that starts at pData; the device answers its command
    ''' (byte 1) with one input report.
    ''' </summary>
    Public Function hidWriteEx(ByVal pVendorID As Integer, ByVal pProductID As Integer, ByRef pData As Byte) As Boolean
        If hidGetHandle(pVendorID, pProductID) <> DeviceHandle Then Return False
        Dim report(ReportSize - 1) As Byte
        Unsafe.CopyBlock(report(0), pData, ReportSize)
        Dim reply As String = Answer(report(1))
        Array.Clear(report, 0, ReportSize)
        Text.Encoding.ASCII.GetBytes(reply, 0, Math.Min(reply.Length, ReportSize - 1), report, 1)
        SyncLock Gate
            Reports.Enqueue(report)
            If ReadNotify Then Post(NOTIFY_READ)
        End SyncLock
        Return True
    End Function

    Private Function Answer(ByVal command As Byte) As String
        Select Case command
            Case 133
                PressureLine = 1
                AltitudeLine = 1
                Return Readings()(0)
            Case 131
                Return NextReading(PressureLine)
            Case 132
                Dim pb As Double = Double.Parse(Readings()(0), CultureInfo.InvariantCulture)
                Dim p As Double = Double.Parse(NextReading(AltitudeLine), CultureInfo.InvariantCulture)
                Return (44330 * (1 - (p / pb) ^ (1 / 5.255))).ToString("F2", CultureInfo.InvariantCulture)
            Case 16
                File.WriteAllText(DeviceFile("memory.txt"), "")
            Case 17
                MemoryLine = 0
            Case 18
                Dim records As String() = File.ReadAllLines(DeviceFile("memory.txt"))
                If MemoryLine >= records.Length Then Return "255"
                MemoryLine += 1
                Return "D;" & records(MemoryLine - 1).Trim()
        End Select
        Return command.ToString()
    End Function

    Private Function Readings() As String()
        Return File.ReadAllLines(DeviceFile("pressure.txt")).Select(Function(l) l.Trim()).Where(Function(l) l <> "").ToArray()
    End Function

    ''' <summary>
    ''' The reading at the given line, which then moves on; the last line holds.
    ''' </summary>
    Private Function NextReading(ByRef lineIndex As Integer) As String
        Dim lines As String() = Readings()
        Dim reading As String = lines(Math.Min(lineIndex, lines.Length - 1))
        lineIndex = Math.Min(lineIndex + 1, lines.Length - 1)
        Return reading
    End Function

End Module
