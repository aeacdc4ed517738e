' Stand-in for the control panel that the setup tool configures; no such device is on these
' machines. It answers on the panel's three channels from what it holds and keeps what it is
' told, and says on its output what it takes:
'   UDP 30718  discovery (00 00 00 F6) and IP-SETUP;
'   TCP 9999   the setup menu: remote IP address and port of channel 1, saved on "9";
'   UDP 10001  commands ending in CR, answered to the saved remote address and port.
' Settings: --address A (required), --mac 00:20:4A:xx:xx:xx, --remote A, --port N,
' --firmware TEXT (another text makes it a wrong device).
Module Panel

    Dim Address As IPAddress
    Dim Mac(5) As Byte
    Dim RemoteIP As String = "10.77.0.99"
    Dim RemotePort As Integer = 48630
    Dim Firmware As String = "CalriDexSym=V1.0"
    Dim Gate As New Object

    ' What the panel holds; IDs are kept as sent, "-49" is an LED with no ID.
    Dim Faders(16) As String
    Dim Buttons(5) As String
    Dim LEDs(5) As String
    Dim HeartbeatOn As Boolean = False
    Dim HeartbeatID As String = ""
    Dim Faderbank As String = "1"

    Sub Main(ByVal args As String())
        Dim macText As String = "00:20:4A:00:00:01"
        For i As Integer = 0 To args.Length - 2 Step 2
            Select Case args(i)
                Case "--address" : Address = IPAddress.Parse(args(i + 1))
                Case "--mac" : macText = args(i + 1)
                Case "--remote" : RemoteIP = args(i + 1)
                Case "--port" : RemotePort = CInt(args(i + 1))
                Case "--firmware" : Firmware = args(i + 1)
            End Select
        Next
        Dim parts As String() = macText.Split(":"c)
        For i As Integer = 0 To 5
            Mac(i) = Convert.ToByte(parts(i), 16)
        Next
        For i As Integer = 1 To 16
            Faders(i) = (1000 + i).ToString()
        Next
        For i As Integer = 1 To 5
            Buttons(i) = (2000 + i).ToString()
            LEDs(i) = (3000 + i).ToString()
        Next
        LEDs(5) = "-49"

        Dim t1 As New Thread(AddressOf Discovery) With {.IsBackground = True}
        t1.Start()
        Dim t2 As New Thread(AddressOf Commands) With {.IsBackground = True}
        t2.Start()
        Dim listener As New TcpListener(Address, 9999)
        listener.Start()
        Say("panel " & Address.ToString() & " " & macText & " ready, remote " & RemoteIP & ":" & RemotePort)
        While True
            Dim c As Socket = listener.AcceptSocket()
            Dim t As New Thread(AddressOf Menu) With {.IsBackground = True}
            t.Start(c)
        End While
    End Sub

    Sub Say(ByVal text As String)
        SyncLock Gate
            Console.WriteLine(text)
            Console.Out.Flush()
        End SyncLock
    End Sub

    Sub Discovery()
        Dim s As New UdpClient()
        s.Client.SetSocketOption(SocketOptionLevel.Socket, SocketOptionName.ReuseAddress, True)
        s.Client.Bind(New IPEndPoint(IPAddress.Any, 30718))
        Dim answer As New UdpClient(New IPEndPoint(Address, 0))
        While True
            Dim from As New IPEndPoint(IPAddress.Any, 0)
            Dim b As Byte() = s.Receive(from)
            If b.Length = 4 AndAlso b(3) = &HF6 Then
                Dim reply(29) As Byte
                reply(3) = &HF7
                Array.Copy(Mac, 0, reply, 24, 6)
                answer.Send(reply, reply.Length, from)
            ElseIf b.Length >= 20 AndAlso Encoding.ASCII.GetString(b, 4, 8) = "IP-SETUP" AndAlso b(14) = Mac(4) AndAlso b(15) = Mac(5) Then
                Say("IP-SETUP: new address " & b(16) & "." & b(17) & "." & b(18) & "." & b(19))
            End If
        End While
    End Sub

    Function Settings() As String
        Dim text As New StringBuilder
        SyncLock Gate
            For i As Integer = 1 To 16
                text.Append("F" & i & Faders(i).PadRight(4, "?"c) & vbCr)
            Next
            For i As Integer = 1 To 5
                text.Append("B" & i & Buttons(i).PadRight(4, "?"c) & vbCr)
            Next
            For i As Integer = 1 To 5
                text.Append("L" & i & LEDs(i) & vbCr)
            Next
            text.Append("H" & If(HeartbeatOn, "49" & HeartbeatID.PadRight(4, "?"c), "48") & vbCr)
            text.Append("N" & Faderbank & vbCr)
        End SyncLock
        Return text.ToString()
    End Function

    Sub Commands()
        Dim s As New UdpClient(New IPEndPoint(Address, 10001))
        While True
            Dim from As New IPEndPoint(IPAddress.Any, 0)
            Dim command As String = Encoding.ASCII.GetString(s.Receive(from)).TrimEnd(vbCr(0))
            Dim reply As String = Nothing
            If command = "#|" Then
                reply = Firmware & vbCr
            ElseIf command = "#]" Then
                reply = Settings()
            Else
                Take(command)
            End If
            If reply IsNot Nothing Then
                Dim b As Byte() = Encoding.ASCII.GetBytes(reply)
                s.Send(b, b.Length, New IPEndPoint(IPAddress.Parse(RemoteIP), RemotePort))
            End If
        End While
    End Sub

    Sub Take(ByVal command As String)
        Dim what As String = command
        SyncLock Gate
            If command.StartsWith("#*") AndAlso command.Length >= 3 Then
                Dim n As Integer = "12345678abcdefgh".IndexOf(command(2)) + 1
                If n > 0 Then
                    Faders(n) = command.Substring(3)
                    what = "fader " & n & " = " & Faders(n)
                End If
            ElseIf command.StartsWith("#&") AndAlso command.Length >= 3 AndAlso Char.IsDigit(command(2)) Then
                Buttons(Val(command(2))) = command.Substring(3)
                what = "button " & command(2) & " = " & command.Substring(3)
            ElseIf command.StartsWith("#(") AndAlso command.Length >= 3 AndAlso Char.IsDigit(command(2)) Then
                LEDs(Val(command(2))) = command.Substring(3)
                what = "LED " & command(2) & " = " & command.Substring(3)
            ElseIf command.StartsWith("#<") AndAlso command.Length >= 3 Then
                HeartbeatOn = command(2) = "1"c
                HeartbeatID = command.Substring(3)
                what = "heartbeat " & If(HeartbeatOn, "on " & HeartbeatID, "off")
            ElseIf command = "#0" Or command = "#1" Then
                Faderbank = command.Substring(1)
                what = "faderbank = " & Faderbank
            ElseIf command = "#)" Then
                what = "identify"
            End If
        End SyncLock
        Say(what)
    End Sub

    ' The setup menu. Channel 1 asks its settings one prompt a line; an empty line keeps the
    ' value shown. The remote address comes an octet a prompt.
    Sub Menu(ByVal o As Object)
        Dim c As Socket = CType(o, Socket)
        Dim before As String() = {"Serial speed (9600) ? ", "Serial format (8N1) ? ", "Flow control (00) ? ", "Local port (10001) ? ", "Connect mode (UDP) ? ", "Datagram type (01) ? ", "Broadcast (N) ? "}
        Dim after As String() = {"Pack control (00) ? ", "Send character 1 (00) ? ", "Send character 2 (00) ? ", "Idle timeout (0) ? "}
        Dim menuText As String = vbCrLf & "Change setup:" & vbCrLf & "  1 Channel 1" & vbCrLf & "  8 Exit without save" & vbCrLf & "  9 Save and exit" & vbCrLf & "Your choice ? "
        Dim octets As String() = Nothing
        Dim port As Integer
        Dim stepNr As Integer = -1
        Dim line As New StringBuilder
        Dim buffer(1023) As Byte
        Try
            Send(c, "Setup mode" & vbCrLf)
            While True
                Dim n As Integer = c.Receive(buffer)
                If n = 0 Then Exit While
                For Each ch As Char In Encoding.ASCII.GetString(buffer, 0, n)
                    If ch = vbLf Then Continue For
                    If ch <> vbCr Then
                        line.Append(ch)
                        Continue For
                    End If
                    Dim value As String = line.ToString().Trim()
                    line.Clear()
                    If stepNr = -1 Then
                        If octets Is Nothing Then
                            SyncLock Gate
                                octets = RemoteIP.Split("."c)
                                port = RemotePort
                            End SyncLock
                        End If
                        If value = "1" Then
                            stepNr = 0
                            Send(c, vbCrLf & "Channel 1" & vbCrLf & "Remote IP Adr: " & String.Join(".", octets) & ", Port " & port & vbCrLf & vbCrLf & before(0))
                        ElseIf value = "9" Then
                            SyncLock Gate
                                RemoteIP = String.Join(".", octets)
                                RemotePort = port
                            End SyncLock
                            Say("setup saved: remote " & RemoteIP & ":" & RemotePort)
                            Send(c, vbCrLf & "Parameters stored ..." & vbCrLf)
                            Exit While
                        ElseIf value = "8" Then
                            Say("setup left without saving")
                            Send(c, vbCrLf & "Exiting without save !" & vbCrLf)
                            Exit While
                        Else
                            Send(c, menuText)
                        End If
                        Continue For
                    End If
                    ' Steps 0 to 6 are the settings before the address, 7 to 10 its octets, 11 the
                    ' port, 12 to 15 the settings after it.
                    If stepNr >= 7 And stepNr <= 10 And value <> "" Then octets(stepNr - 7) = CInt(value).ToString()
                    If stepNr = 11 And value <> "" Then port = CInt(value)
                    stepNr += 1
                    If stepNr < 7 Then
                        Send(c, before(stepNr))
                    ElseIf stepNr = 7 Then
                        Send(c, vbCrLf & "Remote IP Address : (" & octets(0) & ") ")
                    ElseIf stepNr <= 10 Then
                        Send(c, ".(" & octets(stepNr - 7) & ") ")
                    ElseIf stepNr = 11 Then
                        Send(c, vbCrLf & " Remote Port (now " & port & ") ? ")
                    ElseIf stepNr <= 15 Then
                        Send(c, after(stepNr - 12))
                    Else
                        stepNr = -1
                        Send(c, menuText)
                    End If
                Next
            End While
        Catch ex As SocketException
        End Try
        c.Close()
    End Sub

    Sub Send(ByVal c As Socket, ByVal text As String)
        c.Send(Encoding.ASCII.GetBytes(text))
    End Sub

End Module
