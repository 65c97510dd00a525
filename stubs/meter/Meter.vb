' Stand-in for the DZS310 meter, a device these machines lack: a Modbus RTU slave that reads requests
' on standard input and writes replies on standard output, run behind socat as a serial line:
'     socat pty,raw,echo=0,link=/dev/ttyUSB0 EXEC:"mono Meter.exe ADDRESS [REGISTER=VALUE ...]"
' Registers 4096 to 4126 hold V1-V3 (4096-4098), I1-I3 (4105-4107), P1-P3 (4110-4112) and PF1-PF3
' (4122-4124); 8193 its address, 8196 the wiring (0 3LN, 1 2LL), 8197 PT and 8198 CT. It answers only
' frames whose CRC is right and whose address is its own: function 3 with the registers, function 6 by
' setting one and echoing the request. Each request and each register change is logged on standard error.
Module Meter

    Private ReadOnly Registers(65535) As Integer

    Sub Main(ByVal Args As String())
        SetRegister(8193, CInt(Args(0)))
        For Each Pair In Args.Skip(1)
            Dim Parts = Pair.Split("="c)
            SetRegister(CInt(Parts(0)), CInt(Parts(1)))
        Next

        Dim Input = Console.OpenStandardInput()
        Dim Output = Console.OpenStandardOutput()
        Dim Received As New List(Of Byte)
        Dim Chunk(255) As Byte
        Dim Count = Input.Read(Chunk, 0, Chunk.Length)
        Do While Count > 0
            Received.AddRange(Chunk.Take(Count))
            ' Functions 3 and 6 both send eight bytes: address, function, two words, CRC low first.
            Do While Received.Count >= 8
                Dim Request = Received.Take(8).ToArray()
                If Crc(Request, 6) <> Request(6) + 256 * Request(7) Then
                    Received.RemoveAt(0)
                    Continue Do
                End If
                Received.RemoveRange(0, 8)
                Console.Error.WriteLine("request " & String.Join(" ", Request.Select(Function(B) B.ToString("X2"))))
                If Request(0) <> Registers(8193) Then Continue Do

                Dim First = Request(2) * 256 + Request(3)
                Dim Word = Request(4) * 256 + Request(5)
                Dim Reply As New List(Of Byte)
                Select Case Request(1)
                    Case 3
                        Reply.AddRange({Request(0), CByte(3), CByte(2 * Word)})
                        For Register = First To First + Word - 1
                            Reply.AddRange({CByte(Registers(Register) >> 8), CByte(Registers(Register) And 255)})
                        Next
                    Case 6
                        SetRegister(First, Word)
                        Reply.AddRange(Request.Take(6))
                    Case Else
                        Continue Do
                End Select
                Dim Check = Crc(Reply.ToArray(), Reply.Count)
                Reply.AddRange({CByte(Check And 255), CByte(Check >> 8)})
                Output.Write(Reply.ToArray(), 0, Reply.Count)
                Output.Flush()
            Loop
            Count = Input.Read(Chunk, 0, Chunk.Length)
        Loop
    End Sub

    Private Sub SetRegister(ByVal Register As Integer, ByVal Value As Integer)
        Registers(Register) = Value
        Console.Error.WriteLine("register " & Register & " = " & Value)
    End Sub

    ' Modbus CRC-16 (polynomial &HA001, reflected, starting from &HFFFF) over the first Count bytes.
    Private Function Crc(ByVal Bytes As Byte(), ByVal Count As Integer) As Integer
        Dim Value = &HFFFF
        For Index = 0 To Count - 1
            Value = Value Xor Bytes(Index)
            For Bit = 1 To 8
                Value = If((Value And 1) <> 0, (Value >> 1) Xor &HA001, Value >> 1)
            Next
        Next
        Return Value
    End Function

End Module
