Imports System.IO.Ports

''' <summary>
''' The serial port that Form1 talks to the battery modules through. A request is written whole,
''' and a reply is read as a fixed number of bytes that must all arrive within ReadTimeoutMs.
''' </summary>
Public Class RS232

    Public Enum DataParity
        Parity_Mark = Parity.Mark
    End Enum

    Public Enum DataStopBit
        StopBit_1 = StopBits.One
    End Enum

    ''' <summary>
    ''' Long enough for a reply on a busy machine, short enough that a scan of 241 absent
    ''' addresses, several requests each, ends within a minute.
    ''' </summary>
    Private Const ReadTimeoutMs As Integer = 100

    Private m_port As SerialPort
    Private m_input As Byte() = New Byte() {}

    ''' <summary>
    ''' Throws when the port can't be opened.
    ''' </summary>
    Public Sub Open(ByVal portName As String, ByVal baudRate As Integer, ByVal dataBits As Integer, _
                    ByVal parity As DataParity, ByVal stopBit As DataStopBit, ByVal bufferSize As Integer)
        Close()
        Dim port As New SerialPort(portName, baudRate, CType(parity, Parity), dataBits, CType(stopBit, StopBits))
        port.ReadBufferSize = bufferSize
        port.WriteBufferSize = bufferSize
        port.Open()
        m_port = port
    End Sub

    ''' <summary>
    ''' Safe on a port that never opened.
    ''' </summary>
    Public Sub Close()
        If m_port IsNot Nothing Then
            m_port.Close()
            m_port = Nothing
        End If
    End Sub

    Public ReadOnly Property IsOpen() As Boolean
        Get
            Return m_port IsNot Nothing AndAlso m_port.IsOpen
        End Get
    End Property

    ''' <summary>
    ''' Drops whatever an earlier exchange left unread, so the next Read sees only this
    ''' request's reply.
    ''' </summary>
    Public Sub Write(ByVal data As Byte())
        m_port.DiscardInBuffer()
        m_port.Write(data, 0, data.Length)
    End Sub

    ''' <summary>
    ''' Waits for exactly count bytes and keeps them for InputStream. Returns count, or -1 when
    ''' they don't all arrive in time.
    ''' </summary>
    Public Function Read(ByVal count As Integer) As Integer
        Dim buffer(count - 1) As Byte
        Dim received As Integer = 0
        Dim watch As Stopwatch = Stopwatch.StartNew()
        Try
            While received < count
                Dim remaining As Long = ReadTimeoutMs - watch.ElapsedMilliseconds
                If remaining <= 0 Then Return -1
                m_port.ReadTimeout = CInt(remaining)
                received += m_port.Read(buffer, received, count - received)
            End While
        Catch ex As TimeoutException
            Return -1
        End Try
        m_input = buffer
        Return count
    End Function

    ''' <summary>
    ''' The bytes of the last successful Read.
    ''' </summary>
    Public ReadOnly Property InputStream() As Byte()
        Get
            Return m_input
        End Get
    End Property

    Public ReadOnly Property AvailableComPorts() As String()
        Get
            Return SerialPort.GetPortNames()
        End Get
    End Property

End Class
