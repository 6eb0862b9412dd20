' A stand-in for the battery modules on a serial bus, for a machine that has neither. It reads
' request frames on standard input and writes the replies on standard output; socat joins both
' to a pty that the program opens as its serial port (stubs/serial-line).
'
' Usage: ModuleBus.exe MODULE [MODULE ...], each MODULE as BatteryModule.New describes it.
' The modules answer only after the bus has seen the wake-up frame, and only at their address.
Module Program

    Function Main(ByVal args As String()) As Integer
        Dim modules As New List(Of BatteryModule)
        Try
            For Each spec As String In args
                modules.Add(New BatteryModule(spec))
            Next
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            Return 2
        End Try

        Dim input As IO.Stream = Console.OpenStandardInput()
        Dim output As IO.Stream = Console.OpenStandardOutput()
        Dim pending As New List(Of Byte)
        Dim chunk(511) As Byte
        Dim awake As Boolean = False
        Do
            Dim count As Integer = input.Read(chunk, 0, chunk.Length)
            If count <= 0 Then Return 0
            pending.AddRange(chunk.Take(count))
            While pending.Count >= 3
                ' A byte that can't start a frame is dropped, so the bus finds the next frame.
                Dim payloadLength As Integer = BatteryModule.RequestPayloadLength(pending(1))
                If payloadLength < 0 Then
                    pending.RemoveAt(0)
                    Continue While
                End If
                Dim length As Integer = payloadLength + 3
                If pending.Count < length Then Exit While
                If BatteryModule.Checksum(pending, length - 1) <> pending(length - 1) Then
                    pending.RemoveAt(0)
                    Continue While
                End If
                Dim frame As Byte() = pending.GetRange(0, length).ToArray()
                pending.RemoveRange(0, length)
                If frame(0) = &HFF AndAlso frame(1) = &H1 Then
                    awake = True
                ElseIf awake Then
                    Dim target As BatteryModule = modules.FirstOrDefault(Function(m) m.Address = frame(0))
                    If target IsNot Nothing Then
                        Dim reply As Byte() = target.Handle(frame(1), frame.Skip(2).Take(payloadLength).ToArray())
                        If reply IsNot Nothing Then
                            output.Write(reply, 0, reply.Length)
                            output.Flush()
                        End If
                    End If
                End If
            End While
        Loop
    End Function

End Module
