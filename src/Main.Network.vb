' Finds devices with a UDP broadcast on port 30718, gives a found device a new IP address, reads a
' device's remote IP and port through a text menu connection on port 9999, and sends the
' controller settings from a background worker. SearchQualalio broadcasts and WaitForPackets reads
' the replies into IP_UDP and MAC_UDP and lists them in lbQUALALIO. Picking an entry sets
' IPQualalio, which getDSPIP connects to. The UDP paths share client and receivePoint and close
' client when done, so the next one can bind port 30718 again. Buttons are switched through
' AppendButtons, so worker threads can call DeactivateButtons and ActivateButtons, and the two
' progress timers share the time counter.
Imports System.ComponentModel
Imports System.Threading
Imports System.Net
Imports System.Net.Sockets
Partial Public Class Main
    Inherits Form

    Private Sub FaderMax(Value As String, Fader As Integer)
        Dim PMax As Integer
        If Value = "-12" Then
            PMax = 24
        End If
        If Value = "-11" Then
            PMax = 23
        End If
        If Value = "-10" Then
            PMax = 22
        End If
        If Value = "-9" Then
            PMax = 21
        End If
        If Value = "-8" Then
            PMax = 20
        End If
        If Value = "-7" Then
            PMax = 19
        End If
        If Value = "-6" Then
            PMax = 18
        End If
        If Value = "-5" Then
            PMax = 17
        End If
        If Value = "-4" Then
            PMax = 16
        End If
        If Value = "-3" Then
            PMax = 15
        End If
        If Value = "-2" Then
            PMax = 14
        End If
        If Value = "-1" Then
            PMax = 13
        End If
        If Value = "0" Then
            PMax = 12
        End If
        If Value = "1" Then
            PMax = 11
        End If
        If Value = "2" Then
            PMax = 10
        End If
        If Value = "3" Then
            PMax = 9
        End If
        If Value = "4" Then
            PMax = 8
        End If
        If Value = "5" Then
            PMax = 7
        End If
        If Value = "6" Then
            PMax = 6
        End If
        If Value = "7" Then
            PMax = 5
        End If
        If Value = "8" Then
            PMax = 4
        End If
        If Value = "9" Then
            PMax = 3
        End If
        If Value = "10" Then
            PMax = 2
        End If
        If Value = "11" Then
            PMax = 1
        End If
        If Value = "12" Then
            PMax = 0
        End If
    End Sub

    ''' <summary>
    ''' Stops the TimerGetSettings progress display and clears the shared tick counter, so the next
    ''' TimerSendSettings or TimerGetSettings run starts from 0.
    ''' </summary>
    Private Sub BWGetSettings_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWGetSettings.RunWorkerCompleted
        TimerGetSettings.Enabled = False
        time = 0
        pbProgressBar.Value = 0
        BWGetSettings.CancelAsync()
        ActivateButtons()
        btnDisconnect.Enabled = True
    End Sub

    Private Sub btnSearchQualalio_Click(sender As System.Object, e As System.EventArgs) Handles btnSearchQualalio.Click
        SearchQualalio()
    End Sub

    ''' <summary>
    ''' Runs on the UI thread and blocks it for the send, the 250 ms wait and the read; the search
    ''' button stays disabled meanwhile.
    ''' </summary>
    Sub SearchQualalio()

        btnSearchQualalio.Enabled = False
        Dim Bootme As Byte()

        ' With Multinetwork the socket binds to the chosen local address IP instead of all
        ' adapters, once one is chosen.
        If Multinetwork = True And IPSelected = True Then
            receivePoint = New IPEndPoint(IPAddress.Parse(IP), 30718)
            client = New UdpClient(receivePoint)
        Else
            receivePoint = New IPEndPoint(IPAddress.Any, 30718)
            client = New UdpClient(30718)
        End If

        Bootme = New Byte() _
        {
                0,
                0,
                0,
                246
        }
        ' The socket is bound to the port it sends to, so unless it is bound to one address this
        ' 4-byte request comes back to it ahead of the replies.
        client.Send(Bootme, Bootme.Length, "255.255.255.255", 30718)
        ' WaitForPackets reads only what is already queued, so the wait gives replies time to
        ' arrive; a reply that comes later than this is not read.
        Threading.Thread.Sleep(250)
        WaitForPackets()
        btnSearchQualalio.Enabled = True

    End Sub

    ''' <summary>
    ''' Reads the queued discovery datagrams, fills IP_UDP and MAC_UDP, rebuilds the device list and
    ''' closes client when done. Index 0 holds the request itself, which gets no MAC. Devices are
    ''' listed from index 1.
    ''' </summary>
    Sub WaitForPackets()
        Dim MacAvailable As Boolean = False
        Dim Available As Integer
        Dim Splitted As String()
        Dim lbQUALALIOString As String
        Dim NrOfPackets, i1, iMax, t2 As Integer
        Dim MacParts(5) As String

        ' Clearing index 1 lets the check after the loop tell whether any reply arrived in this
        ' run, since only a reply writes index 1.
        IP_UDP(1) = ""
        lbQUALALIO.Items.Clear()
        Available = client.Available

        ' One datagram a pass: Available may count the next datagram only, and a socket bound to
        ' one address gets no copy of its own request, so replies are counted as they come.
        While Available > 0
                Dim receivedBytes As Byte() = client.Receive(receivePoint)

                ' Only a reply carries offsets 24 to 29; the 4-byte request, when it comes back,
                ' is kept at index 0 and not listed.
                MacAvailable = receivedBytes.Length >= 30
                If MacAvailable Then NrOfPackets += 1
                i1 = If(MacAvailable, NrOfPackets, 0)
                If (MacAvailable = True) Then
                    ' The six bytes become hex text, and parts 1 to 5 are padded to two digits:
                    ' byte 10 gives Hex "A", which becomes "0A".
                    MacParts(0) = Hex(receivedBytes(24))
                    MacParts(1) = Hex(receivedBytes(25))
                    MacParts(2) = Hex(receivedBytes(26))
                    MacParts(3) = Hex(receivedBytes(27))
                    MacParts(4) = Hex(receivedBytes(28))
                    MacParts(5) = Hex(receivedBytes(29))
                    If MacParts(1).Length() < 2 Then
                        MacParts(1) = "0" + MacParts(1)
                    End If

                    If MacParts(2).Length() < 2 Then
                        MacParts(2) = "0" + MacParts(2)
                    End If

                    If MacParts(3).Length() < 2 Then
                        MacParts(3) = "0" + MacParts(3)
                    End If

                    If MacParts(4).Length() < 2 Then
                        MacParts(4) = "0" + MacParts(4)
                    End If

                    If MacParts(5).Length() < 2 Then
                        MacParts(5) = "0" + MacParts(5)
                    End If

                    MAC_UDP(i1) = MacParts(0) + ":" + MacParts(1) + ":" + MacParts(2) + ":" + MacParts(3) + ":" + MacParts(4) + ":" + MacParts(5)

                End If

                ' Receive sets receivePoint to the sender's endpoint, whose text is
                ' "address:port"; splitting on ":" keeps the address.
                IP_UDP(i1) = receivePoint.ToString
                Splitted = Split(IP_UDP(i1), ":")
                IP_UDP(i1) = Splitted(0)
                ' The address is padded with spaces to 17 characters, so it fills the first 15
                ' characters of its list line: an 11-character address gets 6 spaces.
                ' lbQUALALIO_SelectedIndexChanged reads those 15 characters back.
                iMax = IP_UDP(i1).Length()
                While iMax < 17
                    IP_UDP(i1) = IP_UDP(i1) + " "
                    iMax = IP_UDP(i1).Length()
                End While

                Available = client.Available
        End While

        ' Each reply becomes one line of padded address, "MAC: 0" and MAC, ended by vbCr, so the
        ' joined text always ends in vbCr.
        For t2 = 1 To NrOfPackets
            lbQUALALIOString = lbQUALALIOString & IP_UDP(t2) & "MAC: 0" & MAC_UDP(t2) & vbCr
        Next

        If IP_UDP(1) = vbNullString Then
            QualalioFound = False
            NoQualalio()
            MsgBox("No QUALALIO has been found in your Network!", MsgBoxStyle.Critical, "No QUALALIO found")
        Else
            QualalioFound = True
            QualalioAvailable()
        End If

        ' The trailing vbCr makes Split yield one empty last element, and with no replies the text
        ' is empty and Split yields just one empty element. Selecting the last item and removing
        ' it drops that empty entry, so the list holds only devices.
        XpicoDevices = Split(lbQUALALIOString, vbCr)
        lbQUALALIO.Items.AddRange(XpicoDevices)
        i1 = lbQUALALIO.Items.Count - 1
        lbQUALALIO.SelectedIndex = i1
        lbQUALALIO.Items.Remove(lbQUALALIO.SelectedItem)
        client.Close()

        ' With Multinetwork set, Connect is enabled only once a local address has been chosen;
        ' Disconnect stays off until a connection is made.
        If QualalioFound = True Then
            lbQUALALIO.SelectedIndex = 0
            btnDisconnect.Enabled = False
            btnGetDSPIP.Enabled = True
            If Multinetwork = True Then
                If IPSelected = False Then
                    btnConnect.Enabled = False
                Else
                    btnConnect.Enabled = True
                End If
            Else
                btnConnect.Enabled = True
            End If
        Else
            btnConnect.Enabled = False
            btnDisconnect.Enabled = False
            btnGetDSPIP.Enabled = False
        End If
        btnSearchQualalio.Enabled = True
    End Sub

    ''' <summary>
    ''' Broadcasts a 20-byte packet carrying the last two MAC bytes of the selected device and the
    ''' new address, then waits about 7 seconds with the progress bar running and searches again.
    ''' The whole sequence runs on the UI thread.
    ''' </summary>
    Private Sub btnSetxPicoIP_Click(sender As System.Object, e As System.EventArgs) Handles btnSetxPicoIP.Click
        MSARVIGOSetup.Enabled = False
        pbProgressBar.Value = 0
        DeactivateButtons()
        Dim i As Integer = 0
        Dim load As Byte()
        ' This path always binds to all adapters, whatever the Multinetwork setting.
        receivePoint = New IPEndPoint(IPAddress.Any, 30718)
        client = New UdpClient(30718)

        ' A 4-byte header, the 8 letters shown and 8 zero bytes make 20 bytes; bytes 12 and 13
        ' stay 0, and bytes 14 to 19 are filled in below.
        load = New Byte() _
        {
                0,
                0,
                0,
                252,
                Asc("I"),
                Asc("P"),
                Asc("-"),
                Asc("S"),
                Asc("E"),
                Asc("T"),
                Asc("U"),
                Asc("P"),
                0,
                0,
                0,
                0,
                0,
                0,
                0,
                0
        }

        Dim b1, b2, b3, b4 As Byte
        Dim by1, by2 As Byte

        Dim XPicoNew As String()
        Dim sMac As String
        Dim XpicoMac As String()
        XPicoNew = Split(mtbIPxPicoNew.Text, ".")
        sMac = CStr(lbQUALALIO.SelectedItem)
        ' The last 5 characters of the list line are the last two MAC octets: a line ending
        ' ":3C:4D" gives by1 = &H3C = 60 and by2 = &H4D = 77.
        sMac = Microsoft.VisualBasic.Right(sMac, 5)
        XpicoMac = Split(sMac, ":")

        ' Each part must be numeric and from 0 to 255, or Convert throws. Then the entry is cleared,
        ' as the ID fields clear a value out of range, the port is freed and the buttons come back.
        Try
            b1 = Convert.ToByte(XPicoNew(0))
            b2 = Convert.ToByte(XPicoNew(1))
            b3 = Convert.ToByte(XPicoNew(2))
            b4 = Convert.ToByte(XPicoNew(3))
            by1 = Convert.ToByte(XpicoMac(0), 16)
            by2 = Convert.ToByte(XpicoMac(1), 16)
        Catch ex As Exception
            client.Close()
            mtbIPxPicoNew.Text = ""
            ActivateButtons()
            MSARVIGOSetup.Enabled = True
            Exit Sub
        End Try

        ' Bytes 14 and 15 pick the device by its MAC ending, and bytes 16 to 19 carry the new
        ' address in the order it was typed.
        load(14) = by1
        load(15) = by2
        load(16) = b1
        load(17) = b2
        load(18) = b3
        load(19) = b4

        client.Send(load, load.Length, "255.255.255.255", 30718)
        Thread.Sleep(300)
        pbProgressBar.Value = 5
        ' Closed before SearchQualalio, which binds a new UdpClient to the same port 30718.
        client.Close()
        ' The 19 passes add 5 each, so the bar goes from 5 to exactly 100 over 5.7 seconds, on top
        ' of the first 300 ms.
        For i = 0 To 18
            Thread.Sleep(300)
            pbProgressBar.Value = pbProgressBar.Value + 5
        Next
        mtbIPxPicoNew.Text = ""
        ' DoEvents lets the form repaint the cleared box and full bar before the next blocking
        ' sleep and search.
        Application.DoEvents()
        Thread.Sleep(1000)
        SearchQualalio()
        pbProgressBar.Value = 0
        MSARVIGOSetup.Enabled = True
    End Sub

    ''' <summary>
    ''' Menu items are shown in white while hovered and Gainsboro otherwise; the handlers below do
    ''' the same.
    ''' </summary>
    Private Sub MSARVIGOSetup_MouseEnter(sender As Object, e As System.EventArgs) Handles MSARVIGOSetup.MouseEnter
        MSARVIGOSetup.ForeColor = Color.White
    End Sub

    Private Sub MSARVIGOSetup_MouseLeave(sender As Object, e As System.EventArgs) Handles MSARVIGOSetup.MouseLeave
        MSARVIGOSetup.ForeColor = Color.Gainsboro
    End Sub

    Private Sub MSNetworkSetup_MouseEnter(sender As Object, e As System.EventArgs) Handles MSNetworkSetup.MouseEnter
        MSNetworkSetup.ForeColor = Color.White
    End Sub

    Private Sub MSNetworkSetup_MouseLeave(sender As Object, e As System.EventArgs) Handles MSNetworkSetup.MouseLeave
        MSNetworkSetup.ForeColor = Color.Gainsboro
    End Sub

    Private Sub MSAbout_MouseEnter(sender As Object, e As System.EventArgs) Handles MSAbout.MouseEnter
        MSAbout.ForeColor = Color.White
    End Sub

    Private Sub MSAbout_MouseLeave(sender As Object, e As System.EventArgs) Handles MSAbout.MouseLeave
        MSAbout.ForeColor = Color.Gainsboro

    End Sub

    ''' <summary>
    ''' Item is Nothing when the selection is cleared, for example while the list is rebuilt, and
    ''' IPQualalio is then kept as it was.
    ''' </summary>
    Private Sub lbQUALALIO_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lbQUALALIO.SelectedIndexChanged
        Dim ListBoxItem As String
        ListBoxItem = lbQUALALIO.SelectedItem
        If ListBoxItem Is Nothing Then
        Else
            ' The first 15 characters hold the padded address; removing the spaces leaves the bare
            ' address, which getDSPIP connects to.
            IPQualalio = Microsoft.VisualBasic.Left(ListBoxItem, 15)
            IPQualalio = Replace(IPQualalio, " ", "")
        End If
    End Sub

    ''' <summary>
    ''' TimerSendSettings drives the progress bar on its own 100-tick count, not from how far the
    ''' sending has got.
    ''' </summary>
    Private Sub btnSendSettings_Click(sender As System.Object, e As System.EventArgs) Handles btnSendSettings.Click
        btnDisconnect.Enabled = False

        DeactivateButtons()

        ' The timer and the worker run in parallel; BWSendSettings_RunWorkerCompleted re-enables
        ' the buttons whether or not the bar has reached 100.
        TimerSendSettings.Enabled = True
        BWSendSettings.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Sends 28 commands in fixed order on the worker thread: the 8 fader IDs, 5 button IDs, 5 LED
    ''' IDs, the fader bank, the heartbeat and 8 more faders a to h. Each command is the prefix, a
    ''' slot character and its ID, for example FaderIDCmd + "3" + Fader3.
    ''' </summary>
    Private Sub BWSendSettings_DoWork(sender As Object, e As System.ComponentModel.DoWorkEventArgs) Handles BWSendSettings.DoWork

        ConvertandSendUDP(FaderIDCmd + "1" + Fader1)
        ConvertandSendUDP(FaderIDCmd + "2" + Fader2)
        ConvertandSendUDP(FaderIDCmd + "3" + Fader3)
        ConvertandSendUDP(FaderIDCmd + "4" + Fader4)
        ConvertandSendUDP(FaderIDCmd + "5" + Fader5)
        ConvertandSendUDP(FaderIDCmd + "6" + Fader6)
        ConvertandSendUDP(FaderIDCmd + "7" + Fader7)
        ConvertandSendUDP(FaderIDCmd + "8" + Fader8)
        ConvertandSendUDP(ButtonIDCmd + "1" + Button1ID)
        ConvertandSendUDP(ButtonIDCmd + "2" + Button2ID)
        ConvertandSendUDP(ButtonIDCmd + "3" + Button3ID)
        ConvertandSendUDP(ButtonIDCmd + "4" + Button4ID)
        ConvertandSendUDP(ButtonIDCmd + "5" + Button5ID)
        ConvertandSendUDP(LEDIDCmd + "1" + LED1ID)
        ConvertandSendUDP(LEDIDCmd + "2" + LED2ID)
        ConvertandSendUDP(LEDIDCmd + "3" + LED3ID)
        ConvertandSendUDP(LEDIDCmd + "4" + LED4ID)
        ConvertandSendUDP(LEDIDCmd + "5" + LED5ID)
        ConvertandSendUDP(FaderbankCmd + Faderbank)
        ' The heartbeat ID is sent only when the box is checked; otherwise the heartbeat command
        ' just carries "0".
        If cbHeartbeat.Checked = True Then
            ConvertandSendUDP(HeartbeatCmd + "1" + HeartbeatID)
        Else
            ConvertandSendUDP(HeartbeatCmd + "0")
        End If

        ' With fader bank "0", faders a to h are sent "0000" in place of the values held in Fader9
        ' to Fader16.
        If Faderbank = "0" Then
            ConvertandSendUDP(FaderIDCmd + "a0000")
            ConvertandSendUDP(FaderIDCmd + "b0000")
            ConvertandSendUDP(FaderIDCmd + "c0000")
            ConvertandSendUDP(FaderIDCmd + "d0000")
            ConvertandSendUDP(FaderIDCmd + "e0000")
            ConvertandSendUDP(FaderIDCmd + "f0000")
            ConvertandSendUDP(FaderIDCmd + "g0000")
            ConvertandSendUDP(FaderIDCmd + "h0000")
        Else
            ConvertandSendUDP(FaderIDCmd + "a" + Fader9)
            ConvertandSendUDP(FaderIDCmd + "b" + Fader10)
            ConvertandSendUDP(FaderIDCmd + "c" + Fader11)
            ConvertandSendUDP(FaderIDCmd + "d" + Fader12)
            ConvertandSendUDP(FaderIDCmd + "e" + Fader13)
            ConvertandSendUDP(FaderIDCmd + "f" + Fader14)
            ConvertandSendUDP(FaderIDCmd + "g" + Fader15)
            ConvertandSendUDP(FaderIDCmd + "h" + Fader16)
        End If

        Try
            BWGetSettings.CancelAsync()
        Catch ex As SocketException
            client.Close()
            BWGetSettings.CancelAsync()
            ActivateButtons()
            Exit Sub
        Finally
            BWGetSettings.CancelAsync()
        End Try

    End Sub

    Private Sub BWSendSettings_RunWorkerCompleted(sender As Object, e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWSendSettings.RunWorkerCompleted
        ActivateButtons()
        btnDisconnect.Enabled = True
        BWSendSettings.CancelAsync()
    End Sub

    ''' <summary>
    ''' The time counter is shared with TimerGetSettings. The bar is reset to 0 once it reaches 100.
    ''' </summary>
    Private Sub TimerSendSettings_Tick(sender As System.Object, e As System.EventArgs) Handles TimerSendSettings.Tick
        ' Each tick adds 1, so a full run takes 100 timer intervals;
        ' BWGetSettings_RunWorkerCompleted also clears time, which restarts the count.
        time += 1
        pbProgressBar.Value = time
        If pbProgressBar.Value = 100 Then
            TimerSendSettings.Enabled = False
            pbProgressBar.Value = 0
            time = 0
        End If
    End Sub

    ''' <summary>
    ''' Counts the same way as TimerSendSettings_Tick; when BWGetSettings finishes first, its
    ''' completion handler stops this timer before it reaches 100.
    ''' </summary>
    Private Sub TimerGetSettings_Tick(sender As System.Object, e As System.EventArgs) Handles TimerGetSettings.Tick
        time += 1
        pbProgressBar.Value = time
        If pbProgressBar.Value = 100 Then
            TimerGetSettings.Enabled = False
            pbProgressBar.Value = 0
            time = 0
        End If
    End Sub


    ''' <summary>
    ''' Owner-drawn list. While QualalioFound is False nothing is drawn, so the items stay blank.
    ''' </summary>
    Private Sub lbQUALALIO_DrawItem(sender As Object, e As System.Windows.Forms.DrawItemEventArgs) Handles lbQUALALIO.DrawItem
        If QualalioFound = True Then

            e.DrawBackground()
            If (e.State And DrawItemState.Selected) = DrawItemState.Selected Then
                ' A selected item gets a filled background in the colour 0, 97, 125 in place of
                ' the system highlight.
                Using Cyan As New SolidBrush(Color.FromArgb(0, 97, 125))
                    e.Graphics.FillRectangle(Cyan, e.Bounds)
                End Using
            End If
            ' Alles andere sollte das Selbe bleiben:
            Using textBrush As New SolidBrush(e.ForeColor)
                ' Index is -1 when the list is empty, and no text is drawn then.
                If e.Index <> -1 Then
                    e.Graphics.DrawString(lbQUALALIO.GetItemText(lbQUALALIO.Items(e.Index)), e.Font, textBrush, e.Bounds)
                End If
            End Using
            e.DrawFocusRectangle()
        End If
    End Sub

    Private Sub MSAbout_Click(sender As Object, e As System.EventArgs) Handles MSAbout.Click
        About.Show()
    End Sub

    ''' <summary>
    ''' The menu and buttons stay disabled until BWGetIPDSP and TimerDSPIP finish their work.
    ''' </summary>
    Private Sub btnGetDSPIP_Click(sender As System.Object, e As System.EventArgs) Handles btnGetDSPIP.Click
        MSARVIGOSetup.Enabled = False
        DeactivateButtons()
        TimerDSPIP.Enabled = True
        BWGetIPDSP.RunWorkerAsync()
    End Sub

    ''' <summary>
    ''' Reads the remote IP address and port of the device chosen in lbQUALALIO through its menu
    ''' connection on port 9999. It sends a menu choice and a series of Enter replies, reads the
    ''' text after each one, takes an octet or the port from fixed offsets and shows the results in
    ''' tbPortDSPSet and tbIPDSPSet.
    ''' </summary>
    Sub getDSPIP()
        ' AppendButtons marshals to the UI thread, so this call works from a worker thread.
        DeactivateButtons()
        Dim RemoteIP(3) As String
        Dim Response As Integer
        Dim y As Integer
        Dim z As Integer
        Dim c As Integer
        Dim d As Integer
        Dim e As Integer
        Dim a As Integer
        Dim b As Integer
        Dim f As Integer

        Try
            Connect(IPQualalio, "9999")
            SendCr9999()
            ' "1" plus carriage return picks menu entry 1, and the 200 ms wait lets the reply
            ' arrive before Available is checked.
            Command = "1" + Chr(13)
            SendBytes = System.Text.Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, Net.Sockets.SocketFlags.None)
            Thread.Sleep(200)
            returndata = ""

            ' Each read fills inStream, and returndata is rebuilt from the whole buffer, so after
            ' the loop it holds the decoded buffer of the last Receive.
            While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, Net.Sockets.SocketFlags.None)

                ' The loop reaches index 10000, so inStream must hold at least 10001 bytes; a
                ' shorter buffer throws and ends in the Catch below.
                For c = 0 To 10000
                    ' Bytes 0, 1, 3, 255 and 251 become spaces before decoding, so the reply is
                    ' plain text for InStr and Substring.
                    If (inStream(c) = 0 Or inStream(c) = 1 Or inStream(c) = 3 Or inStream(c) = 255 Or inStream(c) = 251) Then
                        inStream(c) = 32
                    End If
                Next

                returndata = System.Text.Encoding.ASCII.GetString(inStream)
            End While

            For y = 1 To 7
                SendCr9999()
            Next

            ' InStr is 1-based and the marker is 21 characters long, so Substring(Response + 20,
            ' 3) starts just after the "(": a marker found at position 101 covers indexes 100 to
            ' 120, and the octet starts at index 121.
            Response = InStr(returndata, "Remote IP Address : (")
            RemoteIP(0) = returndata.Substring(Response + 20, 3)
            Command = Chr(13)
            SendBytes = System.Text.Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, Net.Sockets.SocketFlags.None)
            Thread.Sleep(200)
            returndata = ""

            While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, Net.Sockets.SocketFlags.None)

                For d = 0 To 10000
                    If (inStream(d) = 0 Or inStream(d) = 1 Or inStream(d) = 3 Or inStream(d) = 255 Or inStream(d) = 251) Then
                        inStream(d) = 32
                    End If
                Next

                returndata = System.Text.Encoding.ASCII.GetString(inStream)
            End While

            ' After an Enter, each reply carries the next octet at indexes 2 to 4; this one gives
            ' the second octet, and the next two passes give the third and fourth.
            RemoteIP(1) = returndata.Substring(2, 3)
            Command = Chr(13)
            SendBytes = System.Text.Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, Net.Sockets.SocketFlags.None)
            Thread.Sleep(200)
            returndata = ""

            While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, Net.Sockets.SocketFlags.None)

                For e = 0 To 10000
                    If (inStream(e) = 0 Or inStream(e) = 1 Or inStream(e) = 3 Or inStream(e) = 255 Or inStream(e) = 251) Then
                        inStream(e) = 32
                    End If
                Next

                returndata = System.Text.Encoding.ASCII.GetString(inStream)
            End While

            RemoteIP(2) = returndata.Substring(2, 3)
            Command = Chr(13)
            SendBytes = System.Text.Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, Net.Sockets.SocketFlags.None)
            Thread.Sleep(200)
            returndata = ""

            While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, Net.Sockets.SocketFlags.None)

                For a = 0 To 10000
                    If (inStream(a) = 0 Or inStream(a) = 1 Or inStream(a) = 3 Or inStream(a) = 255 Or inStream(a) = 251) Then
                        inStream(a) = 32
                    End If
                Next

                returndata = System.Text.Encoding.ASCII.GetString(inStream)
            End While

            RemoteIP(3) = returndata.Substring(2, 3)
            Command = Chr(13)
            SendBytes = System.Text.Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, Net.Sockets.SocketFlags.None)
            Thread.Sleep(200)
            returndata = ""

            While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, Net.Sockets.SocketFlags.None)

                For b = 0 To 10000
                    If (inStream(b) = 0 Or inStream(b) = 1 Or inStream(b) = 3 Or inStream(b) = 255 Or inStream(b) = 251) Then
                        inStream(b) = 32
                    End If
                Next

                returndata = System.Text.Encoding.ASCII.GetString(inStream)
            End While

            ' The marker " Remote Port (" is 14 characters long, so Substring(Response + 17, 5)
            ' starts four characters past the "(".
            Response = InStr(returndata, " Remote Port (")
            RemotePort = returndata.Substring(Response + 17, 5)
            tbPortDSPSet.Text = RemotePort

            For f = 1 To 5
                SendCr9999()
            Next

            Command = "8" + Chr(13)
            SendBytes = System.Text.Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, Net.Sockets.SocketFlags.None)
            Thread.Sleep(200)
            returndata = ""

            While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, Net.Sockets.SocketFlags.None)

                For z = 0 To 10000
                    If (inStream(z) = 0 Or inStream(z) = 1 Or inStream(z) = 3 Or inStream(z) = 255 Or inStream(z) = 251) Then
                        inStream(z) = 32
                    End If
                Next

                returndata = System.Text.Encoding.ASCII.GetString(inStream)
            End While

            tnSocket.Close()

            ' An octet of fewer than three digits picks up ")" or spaces from the reply, and
            ' removing "(", ")" and spaces leaves the digits alone.
            For i1 As Integer = 0 To 3
                RemoteIP(i1) = RemoteIP(i1).Replace("(", "")
                RemoteIP(i1) = RemoteIP(i1).Replace(")", "")
                RemoteIP(i1) = RemoteIP(i1).Replace(" ", "")
            Next

            ' The cleaned octets are joined with dots and written through AppendTextBoxes.
            IPDSPSet = RemoteIP(0) + "." + RemoteIP(1) + "." + RemoteIP(2) + "." + RemoteIP(3)
            AppendTextBoxes(tbIPDSPSet, IPDSPSet)

            ' Ten 100 ms sleeps hold the worker about one second before it returns.
            For i As Integer = 0 To 10
                Thread.Sleep(100)
            Next

        Catch ex As Exception
            ' Any failure, e.g. a short reply making Substring throw, closes the menu connection,
            ' re-enables the buttons, tells the user and returns. The port box may already have
            ' been updated by then.
            If tnSocket IsNot Nothing Then tnSocket.Close()
            ActivateButtons()
            MsgBox("An Error occured, please try it again.", MsgBoxStyle.Critical, "Error")
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Turns off each button that starts a network operation, so a second operation cannot start
    ''' while one runs.
    ''' </summary>
    Sub DeactivateButtons()
        AppendButtons(btnSetxPicoIP, False)
        AppendButtons(btnSetIPDSPnew, False)
        AppendButtons(btnGetDSPIP, False)
        AppendButtons(btnGetSettings, False)
        AppendButtons(btnSendSettings, False)
        AppendButtons(btnGetFWVersion, False)
        AppendButtons(btnSearchQualalio, False)
        AppendButtons(btnIdentify, False)
    End Sub

    ''' <summary>
    ''' Search stays disabled while Connected is True, and the two set-IP buttons are enabled only
    ''' when their masked entries are complete; otherwise they are left as they are.
    ''' </summary>
    Sub ActivateButtons()
        AllOK()
        If Connected = True Then
            AppendButtons(btnSearchQualalio, False)
        Else
            AppendButtons(btnSearchQualalio, True)
        End If
        AppendButtons(btnIdentify, True)
        AppendButtons(btnGetDSPIP, True)
        AppendButtons(btnGetSettings, True)
        AppendButtons(btnGetFWVersion, True)
        If mtbIPxPicoNew.MaskCompleted = True Then
            AppendButtons(btnSetxPicoIP, True)
        End If
        If mtbIPDSPNew.MaskCompleted = True Then
            AppendButtons(btnSetIPDSPnew, True)
        End If
    End Sub

    Delegate Sub AppendButtonDelegate(ByVal TB As Button, ByVal Value As Boolean)
    Delegate Sub AppendRichTextBoxDelegate(ByVal TB As RichTextBox, ByVal txt As String)

    ''' <summary>
    ''' Invoke runs this same method on the control's thread with the same arguments, where the else
    ''' branch sets Enabled; the calling thread waits until it is done.
    ''' </summary>
    Private Sub AppendButtons(ByVal TB As Button, ByVal Value As Boolean)
        If TB.InvokeRequired Then
            TB.Invoke(New AppendButtonDelegate(AddressOf AppendButtons), New Object() {TB, Value})
        Else
            TB.Enabled = Value
        End If
    End Sub

    ''' <summary>
    ''' The new text is RichTextBox1's text followed by txt, set on TB through the same Invoke
    ''' pattern as AppendButtons.
    ''' </summary>
    Private Sub AppendRichTextBoxes(ByVal TB As RichTextBox, ByVal txt As String)
        If TB.InvokeRequired Then
            TB.Invoke(New AppendRichTextBoxDelegate(AddressOf AppendRichTextBoxes), New Object() {TB, txt})
        Else
            TB.Text = RichTextBox1.Text & txt
        End If
    End Sub

    ''' <summary>
    ''' Sends a 4-byte command, three letters and a carriage return, to a fixed host on port 10001
    ''' from port 30718, then reads and lists whatever came back through WaitForPackets, which also
    ''' closes client.
    ''' </summary>
    Private Sub Button4_Click(sender As System.Object, e As System.EventArgs) Handles Button4.Click
        Dim Bootme As Byte()
        receivePoint = New IPEndPoint(IPAddress.Any, 30718)
        client = New UdpClient(30718)
        Bootme = New Byte() _
           {
                   Asc("N"),
                   Asc("A"),
                   Asc("K"),
                   CType(13, Byte)
           }
        client.Send(Bootme, Bootme.Length, "192.168.135.222", 10001)
        Thread.Sleep(250)
        WaitForPackets()
    End Sub

    ''' <summary>
    ''' Preset mode hides the ID fields and sets button ID "0001" and LED ID "0000". Leaving preset
    ''' mode takes the IDs from the fields again.
    ''' </summary>
    Private Sub cbx1_CheckedChanged(sender As Object, e As System.EventArgs) Handles cbx1.CheckedChanged
        If cbx1.Checked = True Then
            mtbBtn1ID.Visible = False
            mtbLED1ID.Visible = False
            cbDirection1.Visible = False
            cbPreset1.Visible = True
            ' The connecting line is shortened to 900 while the ID fields are hidden and returned
            ' to 1100 when they are shown.
            LineShape1.X2 = 900
            cbPreset1.SelectedIndex = 0
            Button1Preset = "1"
            Button1ID = "0001"
            LED1ID = "0000"
            ' The preset IDs need no field check, so their two AllValid flags are set directly; on
            ' uncheck the Check_ methods judge the fields again before AllOK runs.
            AllValid(37) = True
            AllValid(32) = True
        Else
            mtbBtn1ID.Visible = True
            mtbLED1ID.Visible = True
            cbDirection1.Visible = True
            cbPreset1.Visible = False
            LineShape1.X2 = 1100
            Button1Preset = "0"
            Check_mtbBtn1ID()
            Check_mtbLED1ID()
        End If
        AllOK()
    End Sub

    ''' <summary>
    ''' Does for the second row what cbx1_CheckedChanged does for the first, with button ID "0002",
    ''' LineShape3 and AllValid flags 38 and 33, one above those of the first row.
    ''' </summary>
    Private Sub cbx2_CheckedChanged(sender As Object, e As System.EventArgs) Handles cbx2.CheckedChanged
        If cbx2.Checked = True Then
            mtbBtn2ID.Visible = False
            mtbLED2ID.Visible = False
            cbDirection2.Visible = False
            cbPreset2.Visible = True
            LineShape3.X2 = 900
            cbPreset2.SelectedIndex = 0
            Button2Preset = "1"
            Button2ID = "0002"
            LED2ID = "0000"
            AllValid(38) = True
            AllValid(33) = True
        Else
            mtbBtn2ID.Visible = True
            mtbLED2ID.Visible = True
            cbDirection2.Visible = True
            cbPreset2.Visible = False
            LineShape3.X2 = 1100
            Button2Preset = "0"
            Check_mtbBtn2ID()
            Check_mtbLED2ID()
        End If
        AllOK()
    End Sub
End Class
