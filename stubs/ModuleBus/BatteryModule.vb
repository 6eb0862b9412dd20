' A stand-in for one battery module on the bus. It keeps the module's state and answers the
' requests of the frame layout described at the top of src/Communication.vb, with frame code of
' its own, so that a fault in Communication shows.
Public Class BatteryModule

    ''' <summary>
    ''' Keeps one module's state in public fields and turns a request's command byte and payload
    ''' into a reply frame. Handle picks the case, Put16 and Put32 write values high byte first, and
    ''' Reply pads the payload with zeros to the command's fixed length and appends a checksum, the
    ''' low byte of the sum of all earlier bytes. RequestPayloadLength and Checksum are shared so
    ''' that Program can cut whole frames out of its input before any module sees them. Address
    ''' holds one less than the number in the constructor's spec, and SerialNumber is derived from
    ''' it. Commands &amp;H30 to &amp;H33 change state but return Nothing, so no reply is written,
    ''' and &amp;H34 changes the address and replies only in calibration mode.
    ''' </summary>
    Public Shared ReadOnly ModelTypes As String() = {"U1-12XP", "U24-12XP", "U27-12XP", "UEV-18XP"}

    ' The request's payload length for each command that has one; the others have none.
    Public Shared Function RequestPayloadLength(ByVal command As Byte) As Integer
        Select Case command
            Case &H32
                Return 2
            Case &H22, &H34
                Return 1
            Case &H1, &H10 To &H1C, &H20, &H21, &H30, &H31, &H33
                Return 0
        End Select
        Return -1
    End Function

    Public Shared Function Checksum(ByVal data As IList(Of Byte), ByVal count As Integer) As Byte
        Dim sum As Integer = 0
        For i As Integer = 0 To count - 1
            sum += data(i)
        Next
        Return CByte(sum And &HFF)
    End Function

    Public Address As Integer
    Public ModelType As Integer
    Public HardwareRevision As Integer
    Public CellVoltages As Integer()
    Public CalibrationMode As Boolean

    Public CellTemperatures As Integer() = {2510, 2520, 2530, 2540, 2550, 2560}
    ' The PCB sensor's own reading and the offset that temperature calibration sets, 0.01 C.
    Public PcbSensor As Integer = 2950
    Public PcbOffset As Integer = 0
    Public CurrentCentiAmps As Integer = 150
    Public SocCentiPercent As Integer = 8750
    Public SerialNumber As Long
    Public FirmwareRevision As String
    Public FirmwareDate As String = "2016-11-16"
    Public FirmwareTime As String = "10:20:30"
    Public CalibrationConstants As Integer() = {1200, 2500, 1000, 1003}
    Public WattHours As Long = 1234
    Public Cycles As Long = 42
    Public Calibrations As Long = 3
    Public LifeTemperatures As Integer() = {4510, 1020}
    Public LifeCellVoltages As Integer() = {3650, 3010}
    Public OscillatorFaults As Long = 0
    Public MemoryAccessFaults As Long = 1
    ' High and low temperature counts, max discharge and charge current (0.01 A), SOC corrections,
    ' high output exceeded, discharge and charge cutoffs, communication errors, intra- and
    ' inter-module balance counts.
    Public EventLog As Integer() = {2, 1, 4550, 3020, 5, 0, 1, 2, 7, 12, 3}
    ' Seconds in UV, OV, OCC, OCD, UT and OT fault.
    Public FaultSeconds As Long() = {0, 0, 12, 0, 0, 30}
    Public ResetCount As Long = 9
    Public BalanceEnabled As Boolean
    Public BalancingCells As Integer

    Private m_reference As Integer

    ' spec: ID/TYPE/REVISION, then "cal" for a module in calibration mode and the cells' mV
    ' where they matter, e.g. 2/UEV-18XP/2/3400/3420/3390/3410/3405/3380 or 3/U24-12XP/1/cal.
    Public Sub New(ByVal spec As String)
        Dim parts As String() = spec.Split("/"c)
        Address = CInt(parts(0)) - 1
        ModelType = Array.IndexOf(ModelTypes, parts(1)) + 1
        HardwareRevision = CInt(parts(2))
        If ModelType = 0 OrElse HardwareRevision < 1 OrElse HardwareRevision > 2 Then
            Throw New ArgumentException("Unknown model: " & spec)
        End If
        Dim cells As Integer() = parts.Skip(3).Where(Function(p) p <> "cal").Select(Function(v) CInt(v)).ToArray()
        CalibrationMode = parts.Skip(3).Contains("cal")
        If cells.Length = 0 Then
            cells = New Integer(If(ModelType = 4, 5, 3)) {}
            For i As Integer = 0 To cells.Length - 1
                cells(i) = 3400 + 2 * i
            Next
        End If
        CellVoltages = cells
        SerialNumber = 20000 + Address + 1
        FirmwareRevision = HardwareRevision & ".12"
    End Sub

    Public ReadOnly Property PcbTemperature As Integer
        Get
            Return PcbSensor + PcbOffset
        End Get
    End Property

    ' Bits 0 to 11 of the status reply, from the cells, temperatures and balancing.
    Public Function Status() As Integer
        Dim bits As Integer = 0
        Dim under2v3 As Boolean = CellVoltages.Any(Function(v) v < 2300)
        If CellVoltages.Any(Function(v) v > 4000) Then bits = bits Or &H1
        If CellVoltages.Any(Function(v) v > 4500) Then bits = bits Or &H2 Or &H400
        If under2v3 Then bits = bits Or &H4 Or &H400
        If CellVoltages.Any(Function(v) v < 2500) Then bits = bits Or &H8
        If CellTemperatures.Any(Function(t) t > 6000) Then bits = bits Or &H10
        If CellTemperatures.Any(Function(t) t > 6500) Then bits = bits Or &H20
        If PcbTemperature > 8000 Then bits = bits Or &H40
        If PcbTemperature > 10000 Then bits = bits Or &H80
        If OscillatorFaults > 0 Then bits = bits Or &H100
        If under2v3 AndAlso CurrentCentiAmps > 0 Then bits = bits Or &H200
        If BalanceEnabled AndAlso BalancingCells <> 0 Then bits = bits Or &H800
        Return bits
    End Function

    Private Function Cell(ByVal values As Integer(), ByVal index As Integer) As Integer
        Return If(index < values.Length, values(index), 0)
    End Function

    ' The reply to one request, or Nothing where the module doesn't answer.
    Public Function Handle(ByVal command As Byte, ByVal payload As Byte()) As Byte()
        Dim data As New List(Of Byte)
        Select Case command
            Case &H10
                Return Reply(command, 6, data, ModelType, HardwareRevision)
            Case &H11
                For i As Integer = 0 To 5
                    Put16(data, Cell(CellVoltages, i))
                Next
                Put32(data, CellVoltages.Sum())
                Return Reply(command, 22, data)
            Case &H12
                For Each t As Integer In CellTemperatures
                    Put16(data, t)
                Next
                Put16(data, PcbTemperature)
                Return Reply(command, 18, data)
            Case &H13
                Put32(data, SerialNumber)
                Put16(data, SocCentiPercent)
                Put16(data, CurrentCentiAmps)
                data.AddRange({CByte(ModelType), CByte(HardwareRevision), CByte(BalancingCells)})
                For Each c As Integer In CalibrationConstants
                    Put16(data, c)
                Next
                Return Reply(command, 20, data)
            Case &H14
                Return Reply(command, 6, data, If(BalanceEnabled, 1, 0))
            Case &H15
                For Each s As String In {FirmwareRevision, FirmwareDate, FirmwareTime}
                    data.AddRange(System.Text.Encoding.ASCII.GetBytes(s.PadRight(16, ChrW(0))))
                Next
                Return Reply(command, 48, data)
            Case &H16
                Put32(data, WattHours)
                Return Reply(command, 8, data)
            Case &H17
                Put16(data, Status())
                Return Reply(command, 6, data)
            Case &H18
                Put32(data, Cycles)
                Put32(data, Calibrations)
                Return Reply(command, 8, data)
            Case &H19
                Put16(data, LifeTemperatures(0))
                Put16(data, LifeTemperatures(1))
                Put16(data, LifeCellVoltages(0))
                Put16(data, LifeCellVoltages(1))
                Put32(data, OscillatorFaults)
                Put32(data, MemoryAccessFaults)
                Return Reply(command, 18, data)
            Case &H1A
                For Each value As Integer In EventLog
                    Put16(data, value)
                Next
                Return Reply(command, 27, data)
            Case &H1B
                For Each value As Long In FaultSeconds
                    Put32(data, value)
                Next
                Put32(data, ResetCount)
                Return Reply(command, 40, data)
            Case &H1C
                Return Reply(command, 6, data, If(CalibrationMode, 1, 0))
            Case &H20, &H21
                BalanceEnabled = command = &H20
                If Not BalanceEnabled Then BalancingCells = 0
                Return Reply(command, 3, data, If(BalanceEnabled, 1, 0))
            Case &H22
                BalancingCells = payload(0) And ((1 << CellVoltages.Length) - 1)
                Return Reply(command, 5, data, BalancingCells)
            Case &H30, &H31
                CalibrationMode = command = &H30
            Case &H32
                m_reference = (CInt(payload(0)) << 8) Or payload(1)
                If m_reference >= &H8000 Then m_reference -= &H10000
            Case &H33
                ' A correction of more than 10 C is refused: a sensor that far off is faulty.
                If CalibrationMode AndAlso Math.Abs(m_reference - PcbSensor) <= 1000 Then
                    PcbOffset = m_reference - PcbSensor
                    Calibrations += 1
                End If
            Case &H34
                If CalibrationMode Then
                    Address = payload(0)
                    Return Reply(command, 6, data, ModelType, HardwareRevision)
                End If
        End Select
        Return Nothing
    End Function

    Private Shared Sub Put16(ByVal data As List(Of Byte), ByVal value As Integer)
        data.Add(CByte((value >> 8) And &HFF))
        data.Add(CByte(value And &HFF))
    End Sub

    Private Shared Sub Put32(ByVal data As List(Of Byte), ByVal value As Long)
        Put16(data, CInt((value >> 16) And &HFFFF))
        Put16(data, CInt(value And &HFFFF))
    End Sub

    ' address, command, payload padded with 0 to its length, checksum
    Private Function Reply(ByVal command As Byte, ByVal length As Integer, ByVal data As List(Of Byte), ByVal ParamArray bytes As Integer()) As Byte()
        For Each b As Integer In bytes
            data.Add(CByte(b))
        Next
        Dim frame As New List(Of Byte) From {CByte(Address), command}
        frame.AddRange(data)
        While frame.Count < length + 2
            frame.Add(0)
        End While
        frame.Add(Checksum(frame, frame.Count))
        Return frame.ToArray()
    End Function

End Class
