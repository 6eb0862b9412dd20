' The battery modules' protocol: builds the request frames and decodes the replies.
'
' Every frame, request or reply, is: address byte, command byte, payload, checksum byte.
' The address is the 0-based bus address (module ID - 1); 255 addresses the whole bus. The
' checksum is the sum of all bytes before it, modulo 256. Numbers are big-endian; "unused"
' bytes are sent as 0 and not read.
'
' Requests carry no payload but these: SendTempData (int16, 0.01 C), SetID (uint8, the new
' address) and BatteryBalanceSend (uint8, cells 1 to 6 in bits 0 to 5). Wakeup is sent to
' address 255. Modules don't answer Wakeup, EnterCalibrationMode, ExitCalibrationMode,
' SendTempData and CalibrateTemp.
'
' Commands and reply payloads (reply length = payload + 3):
' &H01 Wakeup                none
' &H10 ModelReadSend         6: model type (1 U1-12XP, 2 U24-12XP, 3 U27-12XP, 4 UEV-18XP),
'                             hardware revision (1 or 2), 4 unused
' &H11 VoltRead              22: cells 1-6 uint16 mV, module uint32 mV, 6 unused
' &H12 TempRead              18: cells 1-6 and PCB int16 0.01 C, 4 unused
' &H13 SNSOCReadSend         20: serial number uint32, SOC uint16 0.01 %, current int16 0.01 A,
'                             model type, hardware revision, cells being balanced (bits 0-5),
'                             VrefN, VrefP, GainN, GainP uint16, 1 unused
' &H14 BalanceReadSend       6: balance setting (1 enabled, 0 disabled), 5 unused
' &H15 BatteryVersionRead    48: firmware revision, date, build time, 16 ASCII bytes each,
'                             padded with 0
' &H16 BatteryWHRead         8: watt-hours uint32, 4 unused
' &H17 BatteryStatusRead     6: status uint16, 4 unused. Bits 0 to 11: OV 4.0 V, OV 4.5 V,
'                             UV 2.3 V, UV 2.5 V, cell OT 60 C, cell OT 65 C, PCB OT 80 C,
'                             PCB OT 100 C, NMI failure, weak cell bank, battery failure,
'                             balancing
' &H18 BatteryCycleRead      8: charge/discharge cycles uint32, hardware calibrations uint32
' &H19 BatteryMaximumRead    18: max and min life temperature int16 0.01 C, max and min
'                             cell uint16 mV, oscillator and memory access faults uint32,
'                             2 unused
' &H1A EventLogRead          27: uint16 each: high and low temperature limit counts, max
'                             discharge and charge current 0.01 A, SOC calibration
'                             corrections, high output exceeded, discharge and charge cutoffs,
'                             communication errors, intra- and inter-module balance counts;
'                             5 unused
' &H1B EventLog2Read         40: uint32 each: seconds in UV, OV, OCC, OCD, UT, OT fault,
'                             reset count; 12 unused
' &H1C CheckCalibrationMode  6: calibration mode (1 or 0), 5 unused
' &H20 OpenbalancingRead     3: balance setting after the command, 2 unused
' &H21 StopbalancingRead     3: as OpenbalancingRead
' &H22 BatteryBalanceSend    5: cells being balanced after the command, 4 unused
' &H30 EnterCalibrationMode, &H31 ExitCalibrationMode, &H32 SendTempData, &H33 CalibrateTemp
'                            no reply
' &H34 SetID                 6: as ModelReadSend, from the new address; a module that is not
'                             in calibration mode keeps its address and doesn't answer
Public Class Communication

    Private Const BroadcastAddress As Byte = &HFF

    Private Const CmdWakeup As Byte = &H1
    Private Const CmdModelRead As Byte = &H10
    Private Const CmdVoltRead As Byte = &H11
    Private Const CmdTempRead As Byte = &H12
    Private Const CmdSNSOCRead As Byte = &H13
    Private Const CmdBalanceRead As Byte = &H14
    Private Const CmdVersionRead As Byte = &H15
    Private Const CmdWHRead As Byte = &H16
    Private Const CmdStatusRead As Byte = &H17
    Private Const CmdCycleRead As Byte = &H18
    Private Const CmdMaximumRead As Byte = &H19
    Private Const CmdEventLogRead As Byte = &H1A
    Private Const CmdEventLog2Read As Byte = &H1B
    Private Const CmdCalibrationModeRead As Byte = &H1C
    Private Const CmdOpenBalancing As Byte = &H20
    Private Const CmdStopBalancing As Byte = &H21
    Private Const CmdBalanceCells As Byte = &H22
    Private Const CmdEnterCalibration As Byte = &H30
    Private Const CmdExitCalibration As Byte = &H31
    Private Const CmdTempData As Byte = &H32
    Private Const CmdCalibrateTemp As Byte = &H33
    Private Const CmdSetID As Byte = &H34

    Private Shared ReadOnly ModelTypes As String() = {"U1-12XP", "U24-12XP", "U27-12XP", "UEV-18XP"}

    ''' <summary>The 0-based bus address; users see ADDRESS + 1 as the module ID.</summary>
    Public Property ADDRESS As Integer
    ''' <summary>The number of cells, 4 or 6.</summary>
    Public Property MODE As Integer

    Public Property MODEL As String = ""
    Public Property HardwareRevision As Integer

    Public Property VOLT1 As Integer
    Public Property VOLT2 As Integer
    Public Property VOLT3 As Integer
    Public Property VOLT4 As Integer
    Public Property VOLT5 As Integer
    Public Property VOLT6 As Integer
    Public Property VOLTS As Long
    Public Property CellVoltage_Max As Integer
    Public Property CellVoltage_Min As Integer

    Public Property TEMP1 As Integer
    Public Property TEMP2 As Integer
    Public Property TEMP3 As Integer
    Public Property TEMP4 As Integer
    Public Property TEMP5 As Integer
    Public Property TEMP6 As Integer
    Public Property TEMPPCB As Integer

    Public Property SN As Long
    Public Property SOC As Double
    Public Property CURRENT As Double
    Public Property VrefN As Integer
    Public Property VrefP As Integer
    Public Property GainN As Integer
    Public Property GainP As Integer
    Public Property Bal_Cell_1 As Boolean
    Public Property Bal_Cell_2 As Boolean
    Public Property Bal_Cell_3 As Boolean
    Public Property Bal_Cell_4 As Boolean
    Public Property Bal_Cell_5 As Boolean
    Public Property Bal_Cell_6 As Boolean

    Public Property Revision As String = ""
    Public Property FirmwareDate As String = ""
    Public Property FirmwareTime As String = ""

    Public Property WattHour As Long

    Public Property fault_OV4v0 As Boolean
    Public Property fault_OV4v5 As Boolean
    Public Property fault_UV2v3 As Boolean
    Public Property fault_UV2v5 As Boolean
    Public Property fault_OTcell60c As Boolean
    Public Property fault_OTcell65c As Boolean
    Public Property fault_OTpcba80c As Boolean
    Public Property fault_OTpcba100c As Boolean
    Public Property fault_NMIFailure As Boolean
    Public Property fault_WeakCellBank As Boolean
    Public Property fault_BatteryFailure As Boolean
    Public Property Balancing As Boolean

    Public Property NumChargeDischargeCycle As Long
    Public Property NumHardwareCalibration As Long

    Public Property MaxBattLifeTemperature As Integer
    Public Property MinBattLifeTemperature As Integer
    Public Property MaximumCellVolt As Integer
    Public Property MinimumCellVolt As Integer
    Public Property FaultOscillatorCount As Long
    Public Property FaultMemAccessCount As Long

    Public Property HTLimit As Integer
    Public Property LTLimit As Integer
    Public Property MaxDschrgCurrent As Double
    Public Property MaxChrgCurrent As Double
    Public Property CalibrationCorrection As Integer
    Public Property ExceedHighOutput As Integer
    Public Property DischargeCutoff As Integer
    Public Property ChargeCutoff As Integer
    Public Property CommunicationErrors As Integer
    Public Property IntraModuleBalanceCount As Integer
    Public Property InterModuleBalanceCount As Integer

    Public Property Fault_UV_S As Long
    Public Property Fault_OV_S As Long
    Public Property Fault_OCC_S As Long
    Public Property Fault_OCD_S As Long
    Public Property Fault_UT_S As Long
    Public Property Fault_OT_S As Long
    Public Property ResetCount As Long

    Public Property Calibration_Mode As Boolean

    Private m_balanceMask As Integer
    Private m_newAddress As Integer

#Region "Frames"

    Private Shared Function Checksum(ByVal data As Byte(), ByVal count As Integer) As Byte
        Dim sum As Integer = 0
        For i As Integer = 0 To count - 1
            sum += data(i)
        Next
        Return CByte(sum And &HFF)
    End Function

    Private Shared Function Frame(ByVal address As Integer, ByVal command As Byte, ByVal ParamArray payload As Byte()) As Byte()
        Dim data(payload.Length + 2) As Byte
        data(0) = CByte(address)
        data(1) = command
        payload.CopyTo(data, 2)
        data(data.Length - 1) = Checksum(data, data.Length - 1)
        Return data
    End Function

    Private Function Request(ByVal command As Byte, Optional ByVal address As Integer = -1) As Byte()
        If address < 0 Then address = Me.ADDRESS
        Return Frame(address, command)
    End Function

    ''' <summary>
    ''' The payload of a reply from address to command that is length bytes long with a good
    ''' checksum, else Nothing.
    ''' </summary>
    Private Shared Function Payload(ByVal reply As Byte(), ByVal address As Integer, ByVal command As Byte, ByVal length As Integer) As Byte()
        If reply Is Nothing OrElse reply.Length <> length Then Return Nothing
        If reply(0) <> address OrElse reply(1) <> command Then Return Nothing
        If reply(length - 1) <> Checksum(reply, length - 1) Then Return Nothing
        Dim data(length - 4) As Byte
        Array.Copy(reply, 2, data, 0, length - 3)
        Return data
    End Function

    Private Function Payload(ByVal reply As Byte(), ByVal command As Byte, ByVal length As Integer) As Byte()
        Return Payload(reply, ADDRESS, command, length)
    End Function

    Private Shared Function U16(ByVal data As Byte(), ByVal offset As Integer) As Integer
        Return (CInt(data(offset)) << 8) Or data(offset + 1)
    End Function

    Private Shared Function I16(ByVal data As Byte(), ByVal offset As Integer) As Integer
        Dim value As Integer = U16(data, offset)
        If value >= &H8000 Then value -= &H10000
        Return value
    End Function

    Private Shared Function U32(ByVal data As Byte(), ByVal offset As Integer) As Long
        Return (CLng(U16(data, offset)) << 16) Or U16(data, offset + 2)
    End Function

    Private Shared Function Text(ByVal data As Byte(), ByVal offset As Integer, ByVal length As Integer) As String
        Return System.Text.Encoding.ASCII.GetString(data, offset, length).TrimEnd(ChrW(0), " "c)
    End Function

    ''' <summary>
    ''' One of the eight model names, or Nothing for an unknown type or revision.
    ''' </summary>
    Private Shared Function ModelName(ByVal type As Integer, ByVal revision As Integer) As String
        If type < 1 OrElse type > ModelTypes.Length OrElse revision < 1 OrElse revision > 2 Then Return Nothing
        Return ModelTypes(type - 1) & " Rev. " & revision
    End Function

    Private Function SetModel(ByVal type As Integer, ByVal revision As Integer) As Boolean
        Dim name As String = ModelName(type, revision)
        If name Is Nothing Then Return False
        MODEL = name
        HardwareRevision = revision
        Return True
    End Function

#End Region

#Region "Requests"

    ''' <summary>Wakes the whole bus; sent at 9600 baud.</summary>
    Public Function Wakeup() As Byte()
        Return Frame(BroadcastAddress, CmdWakeup)
    End Function

    Public Function ModelReadSend() As Byte()
        Return Request(CmdModelRead)
    End Function

    Public Function VoltRead() As Byte()
        Return Request(CmdVoltRead)
    End Function

    Public Function TempRead() As Byte()
        Return Request(CmdTempRead)
    End Function

    Public Function SNSOCReadSend() As Byte()
        Return Request(CmdSNSOCRead)
    End Function

    Public Function BalanceReadSend() As Byte()
        Return Request(CmdBalanceRead)
    End Function

    Public Function BatteryVersionRead() As Byte()
        Return Request(CmdVersionRead)
    End Function

    Public Function BatteryWHRead() As Byte()
        Return Request(CmdWHRead)
    End Function

    Public Function BatteryStatusRead() As Byte()
        Return Request(CmdStatusRead)
    End Function

    Public Function BatteryCycleRead() As Byte()
        Return Request(CmdCycleRead)
    End Function

    Public Function BatteryMaximumRead() As Byte()
        Return Request(CmdMaximumRead)
    End Function

    Public Function EventLogRead() As Byte()
        Return Request(CmdEventLogRead)
    End Function

    Public Function EventLog2Read() As Byte()
        Return Request(CmdEventLog2Read)
    End Function

    Public Function CheckCalibrationMode() As Byte()
        Return Request(CmdCalibrationModeRead)
    End Function

    Public Function OpenbalancingRead() As Byte()
        Return Request(CmdOpenBalancing)
    End Function

    Public Function StopbalancingRead() As Byte()
        Return Request(CmdStopBalancing)
    End Function

    ''' <summary>mask: cells 1 to 6 in bits 0 to 5.</summary>
    Public Function BatteryBalanceSend(ByVal mask As Integer) As Byte()
        m_balanceMask = mask And &H3F
        Return Frame(ADDRESS, CmdBalanceCells, CByte(m_balanceMask))
    End Function

    Public Function EnterCalibrationMode(Optional ByVal address As Integer = -1) As Byte()
        Return Request(CmdEnterCalibration, address)
    End Function

    Public Function ExitCalibrationMode(Optional ByVal address As Integer = -1) As Byte()
        Return Request(CmdExitCalibration, address)
    End Function

    ''' <summary>temperature: the reference in 0.01 C.</summary>
    Public Function SendTempData(ByVal temperature As Single, Optional ByVal address As Integer = -1) As Byte()
        If address < 0 Then address = Me.ADDRESS
        Dim value As Integer = CInt(Math.Round(temperature)) And &HFFFF
        Return Frame(address, CmdTempData, CByte(value >> 8), CByte(value And &HFF))
    End Function

    Public Function CalibrateTemp(Optional ByVal address As Integer = -1) As Byte()
        Return Request(CmdCalibrateTemp, address)
    End Function

    ''' <summary>newID: the module ID as the user typed it, 1-based.</summary>
    Public Function SetID(ByVal newID As Integer) As Byte()
        m_newAddress = newID - 1
        Return Frame(ADDRESS, CmdSetID, CByte(m_newAddress))
    End Function

#End Region

#Region "Replies"

    Public Function ModelReadReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdModelRead, 9)
        Return data IsNot Nothing AndAlso SetModel(data(0), data(1))
    End Function

    ''' <summary>
    ''' True when the frame is the SetID reply from the address the last SetID moved the module to.
    ''' </summary>
    Public Function VerifySetID(ByVal reply As Byte()) As Boolean
        Return Payload(reply, m_newAddress, CmdSetID, 9) IsNot Nothing
    End Function

    Public Function VoltReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdVoltRead, 25)
        If data Is Nothing Then Return False
        Dim cells(5) As Integer
        For i As Integer = 0 To 5
            cells(i) = U16(data, 2 * i)
        Next
        VOLT1 = cells(0)
        VOLT2 = cells(1)
        VOLT3 = cells(2)
        VOLT4 = cells(3)
        VOLT5 = cells(4)
        VOLT6 = cells(5)
        VOLTS = U32(data, 12)
        Dim count As Integer = If(MODE = 6, 6, 4)
        CellVoltage_Max = cells(0)
        CellVoltage_Min = cells(0)
        For i As Integer = 1 To count - 1
            CellVoltage_Max = Math.Max(CellVoltage_Max, cells(i))
            CellVoltage_Min = Math.Min(CellVoltage_Min, cells(i))
        Next
        Return True
    End Function

    Public Function TempReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdTempRead, 21)
        If data Is Nothing Then Return False
        TEMP1 = I16(data, 0)
        TEMP2 = I16(data, 2)
        TEMP3 = I16(data, 4)
        TEMP4 = I16(data, 6)
        TEMP5 = I16(data, 8)
        TEMP6 = I16(data, 10)
        TEMPPCB = I16(data, 12)
        Return True
    End Function

    Public Function SNSOCReadReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdSNSOCRead, 23)
        If data Is Nothing OrElse Not SetModel(data(8), data(9)) Then Return False
        SN = U32(data, 0)
        SOC = U16(data, 4) / 100
        CURRENT = I16(data, 6) / 100
        Dim cells As Integer = data(10)
        Bal_Cell_1 = (cells And 1) <> 0
        Bal_Cell_2 = (cells And 2) <> 0
        Bal_Cell_3 = (cells And 4) <> 0
        Bal_Cell_4 = (cells And 8) <> 0
        Bal_Cell_5 = (cells And 16) <> 0
        Bal_Cell_6 = (cells And 32) <> 0
        VrefN = U16(data, 11)
        VrefP = U16(data, 13)
        GainN = U16(data, 15)
        GainP = U16(data, 17)
        Return True
    End Function

    ''' <summary>
    ''' Returns the module's balance setting itself: True for enabled, False for disabled or for a
    ''' frame that fails a check.
    ''' </summary>
    Public Function BalanceReadReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdBalanceRead, 9)
        Return data IsNot Nothing AndAlso data(0) = 1
    End Function

    Public Function BatteryVersionReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdVersionRead, 51)
        If data Is Nothing Then Return False
        Revision = Text(data, 0, 16)
        FirmwareDate = Text(data, 16, 16)
        FirmwareTime = Text(data, 32, 16)
        Return True
    End Function

    Public Function BatteryWHReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdWHRead, 11)
        If data Is Nothing Then Return False
        WattHour = U32(data, 0)
        Return True
    End Function

    Public Function BatteryStatusReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdStatusRead, 9)
        If data Is Nothing Then Return False
        Dim status As Integer = U16(data, 0)
        fault_OV4v0 = (status And &H1) <> 0
        fault_OV4v5 = (status And &H2) <> 0
        fault_UV2v3 = (status And &H4) <> 0
        fault_UV2v5 = (status And &H8) <> 0
        fault_OTcell60c = (status And &H10) <> 0
        fault_OTcell65c = (status And &H20) <> 0
        fault_OTpcba80c = (status And &H40) <> 0
        fault_OTpcba100c = (status And &H80) <> 0
        fault_NMIFailure = (status And &H100) <> 0
        fault_WeakCellBank = (status And &H200) <> 0
        fault_BatteryFailure = (status And &H400) <> 0
        Balancing = (status And &H800) <> 0
        Return True
    End Function

    Public Function BatteryCycleReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdCycleRead, 11)
        If data Is Nothing Then Return False
        NumChargeDischargeCycle = U32(data, 0)
        NumHardwareCalibration = U32(data, 4)
        Return True
    End Function

    Public Function BatteryMaximumReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdMaximumRead, 21)
        If data Is Nothing Then Return False
        MaxBattLifeTemperature = I16(data, 0)
        MinBattLifeTemperature = I16(data, 2)
        MaximumCellVolt = U16(data, 4)
        MinimumCellVolt = U16(data, 6)
        FaultOscillatorCount = U32(data, 8)
        FaultMemAccessCount = U32(data, 12)
        Return True
    End Function

    Public Function EventLogReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdEventLogRead, 30)
        If data Is Nothing Then Return False
        HTLimit = U16(data, 0)
        LTLimit = U16(data, 2)
        MaxDschrgCurrent = U16(data, 4) / 100
        MaxChrgCurrent = U16(data, 6) / 100
        CalibrationCorrection = U16(data, 8)
        ExceedHighOutput = U16(data, 10)
        DischargeCutoff = U16(data, 12)
        ChargeCutoff = U16(data, 14)
        CommunicationErrors = U16(data, 16)
        IntraModuleBalanceCount = U16(data, 18)
        InterModuleBalanceCount = U16(data, 20)
        Return True
    End Function

    Public Function EventLog2Return(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdEventLog2Read, 43)
        If data Is Nothing Then Return False
        Fault_UV_S = U32(data, 0)
        Fault_OV_S = U32(data, 4)
        Fault_OCC_S = U32(data, 8)
        Fault_OCD_S = U32(data, 12)
        Fault_UT_S = U32(data, 16)
        Fault_OT_S = U32(data, 20)
        ResetCount = U32(data, 24)
        Return True
    End Function

    Public Function ReadCalibrationMode(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdCalibrationModeRead, 9)
        If data Is Nothing Then Return False
        Calibration_Mode = data(0) = 1
        Return True
    End Function

    ''' <summary>True when the module reports balancing enabled.</summary>
    Public Function OpenbalancingReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdOpenBalancing, 6)
        Return data IsNot Nothing AndAlso data(0) = 1
    End Function

    ''' <summary>True when the module reports balancing disabled.</summary>
    Public Function StopbalancingReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdStopBalancing, 6)
        Return data IsNot Nothing AndAlso data(0) = 0
    End Function

    ''' <summary>True when the module balances the cells of the last BatteryBalanceSend.</summary>
    Public Function BatteryBalanceReturn(ByVal reply As Byte()) As Boolean
        Dim data As Byte() = Payload(reply, CmdBalanceCells, 8)
        Return data IsNot Nothing AndAlso data(0) = m_balanceMask
    End Function

#End Region

End Class
