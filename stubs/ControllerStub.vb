' STAND-IN for the aquarium control unit (and for a modem in front of it). The real device can't be
' had here: this console program answers the program's requests on standard input and output, and
' socat links it to a pseudo-terminal that the program opens as a serial port.
' Usage: ControllerStub <memory file> [phone number]
' The memory file is hex text, two digits a byte from address 0; it is loaded at start and written
' back on E. With a phone number, it first answers as a Hayes modem until ATD<number> connects.
' A pseudo-terminal carries no DTR, so a line starting with AT during a call (the controller's
' protocol never sends one) means the program has hung up: it is a modem command again.
Module ControllerStub
    Dim memory(&H11F) As Byte
    Dim memory_file As String

    Function Checksum(ByVal text As String) As String
        Dim sum As Integer
        For Each c As Char In text
            sum = (sum + Asc(c)) Mod 256
        Next
        Return sum.ToString("X2")
    End Function

    ' The byte whose two hex digits start at position start (0-based) of text.
    Function HexAt(ByVal text As String, ByVal start As Integer) As Byte
        Return Convert.ToByte(text.Substring(start, 2), 16)
    End Function

    Sub Save_memory()
        Dim lines As New System.Collections.Generic.List(Of String)
        For a As Integer = 0 To memory.Length - 1 Step 16
            lines.Add(BitConverter.ToString(memory, a, 16).Replace("-", ""))
        Next
        System.IO.File.WriteAllLines(memory_file, lines)
    End Sub

    Function Answer(ByVal request As String) As String
        If request.Length < 3 OrElse Not request.EndsWith("Q") Then Return "Unknown command"
        Dim cmd As String = request.Substring(0, request.Length - 3)
        If Checksum(cmd) <> request.Substring(request.Length - 3, 2) Then Return "ERR checksum"
        Select Case cmd.Substring(0, 1)
            Case "R"
                Dim length As Integer = HexAt(cmd, 1), address As Integer = Convert.ToInt32(cmd.Substring(3, 4), 16)
                Dim data As String = BitConverter.ToString(memory, address, length).Replace("-", "")
                Return data & Checksum(data)
            Case "W"
                Dim length As Integer = HexAt(cmd, 1), address As Integer = Convert.ToInt32(cmd.Substring(3, 4), 16)
                For i As Integer = 0 To length - 1
                    memory(address + i) = HexAt(cmd, 7 + i * 2)
                Next
                ' The dimmer area 0xA2..0xA4 (time, flag) switches the PWM reading at 0x98.
                If address <= &HA4 AndAlso address + length > &HA4 Then
                    memory(&H98) = IIf(memory(&HA4) = 1, 100, 0)
                    memory(&H99) = 0
                End If
                Return "OK"
            Case "L"
                For i As Integer = 0 To 3
                    memory(&H9A + i) = Val(cmd.Substring(1 + i, 1))
                Next
                Return "OK"
            Case "T"
                Console.Error.WriteLine("clock set to {0}:{1}:{2}", HexAt(cmd, 1), HexAt(cmd, 3), HexAt(cmd, 5))
                Return "OK"
            Case "E"
                Save_memory()
                Return "OK"
            Case "S"
                Return "OK"
        End Select
        Return "Unknown command"
    End Function

    Sub Main(ByVal args As String())
        memory_file = args(0)
        Dim text As String = System.Text.RegularExpressions.Regex.Replace(System.IO.File.ReadAllText(memory_file), "\s", "")
        For i As Integer = 0 To Math.Min(memory.Length, text.Length \ 2) - 1
            memory(i) = HexAt(text, i * 2)
        Next
        Dim number As String = If(args.Length > 1, args(1), Nothing), connected As Boolean = number Is Nothing
        Console.Error.WriteLine("ready, memory from " & memory_file)
        Do
            Dim request As String = Console.In.ReadLine()
            If request Is Nothing Then Exit Do
            request = request.Trim()
            If request = "" Then Continue Do
            Console.Error.WriteLine("request: " & request)
            Dim reply As String
            If number IsNot Nothing AndAlso request.StartsWith("AT") Then connected = False
            If Not connected Then
                ' Modem command mode: only AT lines are answered until a call is up.
                If Not request.StartsWith("AT") Then Continue Do
                reply = "OK"
                If request.StartsWith("ATD") Then
                    reply = IIf(request.Substring(3).TrimStart("T"c, "P"c) = number, "CONNECT 19200", "NO CARRIER")
                    connected = reply.StartsWith("CONNECT")
                End If
            Else
                Try
                    reply = Answer(request)
                Catch ex As Exception
                    reply = "ERR " & ex.Message
                End Try
            End If
            Console.Out.Write(reply & vbCrLf)
            Console.Out.Flush()
        Loop
    End Sub
End Module
