' Connects the computer to the selected device, checks that the right device is attached, and
' disconnects it again. Before any network work, each entry point checks that the device's address
' shares its first three dot-separated parts with the computer's address. A text menu session on
' TCP port 9999 (setnewDSPIP) writes an address and a port into the device, and UDP commands on
' port 48630 open setup, identify the device and read its firmware. Connect first stores the
' device's old address in IPDSPSetold, and disconnect writes that address back. Background workers
' do the network steps while the shared time counter drives the progress bar, and the shared flags
' success, WrongAdapter, WrongDevice and Connected carry each worker's outcome to its completion
' handler.
Imports System.Net
Imports System.Net.Sockets
Imports System.Text
Imports System.Threading.Thread

Partial Public Class Main

#Region "BWGetIPDSPSymNew"
    Private Sub BWGetIPDSP_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWGetIPDSP.DoWork
        ' Clears the display field for the device address before it is read again.
        AppendTextBoxes(tbIPDSPSet, "")

        Application.DoEvents()

        ' In multi-network mode, IP is the address already chosen for the selected adapter and is
        ' used as it is. Otherwise IP is taken from the host's own addresses below.
        If Multinetwork = True Then

            IPQualalioArray = IPQualalio.Split(".")
            IPArray = IP.Split(".")

            ' The first three parts are compared as text, part by part. getDSPIP runs only when
            ' all three match, and any mismatch sets WrongAdapter, which leads to the warning
            ' further down.
            If IPArray(0) = IPQualalioArray(0) Then
                If IPArray(1) = IPQualalioArray(1) Then
                    If IPArray(2) = IPQualalioArray(2) Then

                        WrongAdapter = False

                        getDSPIP()

                    Else

                        WrongAdapter = True

                    End If
                Else

                    WrongAdapter = True

                End If
            Else
                WrongAdapter = True
            End If

        Else

            ' The loop overwrites IP at every IPv4 entry, so the last IPv4 address in the host
            ' list wins. If the host has no IPv4 address, IP keeps its earlier value.
            Dim localIPAddresses() As IPAddress = Dns.GetHostEntry(Dns.GetHostName()).AddressList

            For Each address In localIPAddresses

                If address.AddressFamily = AddressFamily.InterNetwork Then

                    IP = address.ToString()

                End If

            Next

            IPQualalioArray = IPQualalio.Split(".")
            IPArray = IP.Split(".")

            If IPArray(0) = IPQualalioArray(0) Then
                If IPArray(1) = IPQualalioArray(1) Then
                    If IPArray(2) = IPQualalioArray(2) Then
                        WrongAdapter = False

                        getDSPIP()

                    Else

                        WrongAdapter = True

                    End If
                Else
                    WrongAdapter = True
                End If
            Else
                WrongAdapter = True

            End If

        End If

        ' WrongAdapter stays True from a failed check until a later successful check resets it, so
        ' the message reflects only this run.
        If WrongAdapter = True Then

            If Multinetwork = True Then
                MsgBox("The selected QUALALIO is either in the wrong IP-range or you've selected the wrong Network adapter.", MsgBoxStyle.Critical, "Wrong IP-range!")
            Else
                MsgBox("The selected QUALALIO is in the wrong IP-range! Please set the IP-address in the same IP-range as your computer.", MsgBoxStyle.Critical, "Wrong IP-range!")
            End If
        End If

    End Sub

    Private Sub BWGetIPDSP_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWGetIPDSP.RunWorkerCompleted
        ' By this point the worker has already finished. The timer and the progress bar are reset
        ' here in case the worker ended before the bar reached 100.
        BWGetIPDSP.CancelAsync()

        ActivateButtons()

        TimerDSPIP.Enabled = False
        pbProgressBar.Value = 0
        time = 0

        ' The setup menu is enabled again only once the read has completed.
        MSARVIGOSetup.Enabled = True

    End Sub

    ''' <summary>
    ''' The progress timers for get-address, connect, disconnect and identify all share the time
    ''' counter. Each tick adds 1, and the timer stops itself and resets the bar at 100, whether or
    ''' not the worker is done.
    ''' </summary>
    Private Sub TimerDSPIP_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDSPIP.Tick

        time = time + 1
        pbProgressBar.Value = time

        If pbProgressBar.Value = 100 Then
            TimerDSPIP.Enabled = False
            pbProgressBar.Value = 0
            time = 0
        End If

    End Sub
#End Region

#Region "BWConnectSymNew"
    ''' <summary>
    ''' The window's close box, the network menu, the device list and the action buttons are locked
    ''' first, so the user cannot change the selection while the worker runs. The range-check branch
    ''' below unlocks them again if the addresses don't match.
    ''' </summary>
    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click
        ControlBox = False
        MSNetworkSetup.Enabled = False
        time = 0
        btnSearchQualalio.Enabled = False
        lbQUALALIO.Enabled = False
        btnConnect.Enabled = False
        btnIdentify.Enabled = False

        ' Uses the same three-part range check as the get-address path. Only a match starts the
        ' progress timer and BWConnect.
        If Multinetwork = True Then

            IPQualalioArray = IPQualalio.Split(".")
            IPArray = IP.Split(".")

            If IPArray(0) = IPQualalioArray(0) Then
                If IPArray(1) = IPQualalioArray(1) Then
                    If IPArray(2) = IPQualalioArray(2) Then
                        WrongAdapter = False
                        TimerConnect.Enabled = True
                        BWConnect.RunWorkerAsync()
                    Else
                        WrongAdapter = True
                    End If
                Else
                    WrongAdapter = True
                End If
            Else
                WrongAdapter = True
            End If

        Else

            Dim localIPAddresses() As IPAddress = Dns.GetHostEntry(Dns.GetHostName()).AddressList

            For Each address In localIPAddresses

                If address.AddressFamily = AddressFamily.InterNetwork Then

                    IP = address.ToString()

                End If

            Next

            IPQualalioArray = IPQualalio.Split(".")
            IPArray = IP.Split(".")

            If IPArray(0) = IPQualalioArray(0) Then
                If IPArray(1) = IPQualalioArray(1) Then
                    If IPArray(2) = IPQualalioArray(2) Then
                        WrongAdapter = False
                        TimerConnect.Enabled = True
                        BWConnect.RunWorkerAsync()
                    Else
                        WrongAdapter = True
                    End If
                Else
                    WrongAdapter = True
                End If
            Else
                WrongAdapter = True
            End If
        End If

        If WrongAdapter = True Then

            If Multinetwork = True Then
                MsgBox("The selected QUALALIO is either in the wrong IP-range or you've selected the wrong Network adapter on the Network setup page.", MsgBoxStyle.Critical, "Wrong IP-range!")
            Else
                MsgBox("The selected QUALALIO is in the wrong IP-range! Please set the IP-address in the same IP-range as your computer.", MsgBoxStyle.Critical, "Wrong IP-range!")
            End If

            ' The unlock on a range mismatch re-enables the same controls that were locked at the
            ' top, except btnIdentify.
            ControlBox = True
            MSNetworkSetup.Enabled = True
            WrongAdapter = False
            btnSearchQualalio.Enabled = True
            lbQUALALIO.Enabled = True
            btnConnect.Enabled = True
            lbQUALALIO.Enabled = True
        End If


    End Sub

    ''' <summary>
    ''' Writing the computer's own address into the device is what points the device's remote
    ''' address at this computer. When setnewDSPIP reads the menu, it also captures the device's
    ''' previous remote address into IPDSPSetold so that disconnect can restore it.
    ''' </summary>
    Private Sub BWConnect_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWConnect.DoWork

        IPDSP = IP

        success = setnewDSPIP()

        If success = True Then

            ' RemoteEndPoint prints as address:port. InStr gives the 1-based position of the
            ' colon, so Substring(0, index - 1) keeps only the address. For example, if the colon
            ' is the 12th character, index is 12 and the first 11 characters are kept.
            Dim ConnectedIP As String = tnSocket.RemoteEndPoint.ToString()
            Dim index As Integer = InStr(ConnectedIP, ":")
            ConnectedIP = ConnectedIP.Substring(0, index - 1)

            ' This confirms that the menu socket actually reached the device chosen in the list
            ' before any UDP commands are sent.
            If IPQualalio = ConnectedIP Then
                ' The UdpClient binds port 48630 only when no session is open. A repeated connect
                ' reuses the existing client, because a second bind of the same port would fail.
                If Connected = False Then
                    receivePoint = New IPEndPoint(IPAddress.Any, 48630)
                    client = New UdpClient(48630)
                End If

                ' StartCommunication must go out before OpenSetup. The two-second pause gives the
                ' device time to answer before the firmware query reads the reply.
                Connected = True
                ConvertandSendUDP(StartCommunication)
                ConvertandSendUDP(OpenSetup)

                Sleep(2000)

                success = GetFWVersion()

                ' A firmware string without the expected marker marks the device as wrong.
                ' BWConnect_RunWorkerCompleted then starts a disconnect, which restores the
                ' device's old address.
                If success = False Then
                    WrongDevice = True
                Else
                    WrongDevice = False
                End If
            Else
                MsgBox("The wrong QUALALIO is connected! Please reconfigure the QUALALIO with the IP " & ConnectedIP & "! Always click on disconnect before removing the QUALALIO!", MsgBoxStyle.Critical, "Wrong QUALALIO connected!")
                success = False
            End If

            ' On any failure after the menu step, the settings worker is cancelled, the connect
            ' timer is stopped, and search, connect and identify become available again.
            If success = False Then
                BWGetSettings.CancelAsync()
                TimerConnect.Enabled = False
                AppendButtons(btnSearchQualalio, True)
                AppendButtons(btnConnect, True)
                AppendButtons(btnIdentify, True)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Drives the device's text menu on port 9999 by sending keystrokes with fixed pauses. It
    ''' returns True when every step ran and False on any exception or when the menu twice lacks
    ''' the remote address, without saying which step failed. The device's menu position depends
    ''' on the exact count and order of sends.
    ''' </summary>
    Function setnewDSPIP(Optional ByVal Retry As Boolean = True)

        ' IPDSP must hold four dot-separated parts. If it has fewer, reading IPdata(3) throws, and
        ' the Catch turns that into a False result.
        Dim IPdata(3) As String

        ' Buttons are deactivated for the whole menu session and are not reactivated here; the
        ' callers' completion handlers do that.
        DeactivateButtons()

        Try
            IPdata = Split(IPDSP, ".")

            ' Opens the menu session on port 9999, and every send below uses this socket. tnSocket
            ' stays open on return, and the callers close it.
            Connect(IPQualalio, "9999")

            'Start
            SendCr9999()
            Sleep(200)
            ' The reply to this selection, read after a one-second pause, is the one that must
            ' contain the remote address marker checked below.
            Command = "1" & vbCr
            SendBytes = Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, SocketFlags.None)
            Sleep(1000)

            ' Every drain loop has the same shape. It receives while bytes are pending, overwrites
            ' bytes 0, 1, 3, 255 and 251 with 32 (a space) in positions 0 to 10000, and then
            ' decodes the whole buffer as ASCII. inStream must therefore be at least 10001 bytes
            ' long. Because the buffer is never cleared, returndata holds the latest chunk
            ' followed by any older bytes beyond its end.
            returndata = ""
            Do While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, SocketFlags.None)
                Dim i As Integer
                For i = 0 To 10000
                    If inStream(i) = 0 Or inStream(i) = 1 Or inStream(i) = 3 Or inStream(i) = 255 Or inStream(i) = 251 Then
                        inStream(i) = 32
                    End If
                Next i
                returndata = Encoding.ASCII.GetString(inStream)
            Loop

            ' InStr is 1-based and returns 0 when the marker is absent.
            Dim IPDSPstart As Integer = InStr(returndata, "Remote IP Adr: ")

            ' When the reply lacks the marker, the whole sequence starts once more with a fresh
            ' connect, and its result is returned; a second miss returns False.
            If IPDSPstart = 0 Then
                If Retry = False Then Return False
                tnSocket.Close()
                Return setnewDSPIP(False)
            ElseIf IPDSPchanged = False Then

                ' InStr's 1-based position plus 14, used as a 0-based index, lands just past the
                ' 15-character marker. For example, a marker at 0-based index 10 gives InStr 11,
                ' and 11 + 14 = 25 = 10 + 15. IndexOf(", P") is an absolute position used as a
                ' length, so the slice can run past the address, and the Split on the next line
                ' cuts it at the first comma.
                IPDSPSetold = returndata.Substring(IPDSPstart + 14, returndata.IndexOf(", P")).Trim()

                IPDSPSetold = IPDSPSetold.Split(",")(0)

            End If

            'Um "00.00.00.00" angeben zu können
            For i As Integer = 1 To 7
                SendCr9999()
            Next i

            'IP-Adresse eingeben Adresse 1
            'IPdat(0)
            Command = IPdata(0) & vbCr
            SendBytes = Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, SocketFlags.None)
            Sleep(200)

            returndata = ""
            Do While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, SocketFlags.None)
                Dim i As Integer
                For i = 0 To 10000
                    If inStream(i) = 0 Or inStream(i) = 1 Or inStream(i) = 3 Or inStream(i) = 255 Or inStream(i) = 251 Then
                        inStream(i) = 32
                    End If
                Next i
                returndata = Encoding.ASCII.GetString(inStream)
            Loop

            'IPdat(1)
            Command = IPdata(1) & vbCr
            SendBytes = Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, SocketFlags.None)
            Sleep(200)

            returndata = ""
            Do While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, SocketFlags.None)
                Dim i As Integer
                For i = 0 To 10000
                    If inStream(i) = 0 Or inStream(i) = 1 Or inStream(i) = 3 Or inStream(i) = 255 Or inStream(i) = 251 Then
                        inStream(i) = 32
                    End If
                Next i
                returndata = Encoding.ASCII.GetString(inStream)
            Loop

            'IPdat(2)
            Command = IPdata(2) & vbCr
            SendBytes = Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, SocketFlags.None)
            Sleep(200)

            returndata = ""
            Do While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, SocketFlags.None)
                Dim i As Integer
                For i = 0 To 10000
                    If inStream(i) = 0 Or inStream(i) = 1 Or inStream(i) = 3 Or inStream(i) = 255 Or inStream(i) = 251 Then
                        inStream(i) = 32
                    End If
                Next i
                returndata = Encoding.ASCII.GetString(inStream)
            Loop

            'IPdat(3)
            Command = IPdata(3) & vbCr
            SendBytes = Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, SocketFlags.None)
            Sleep(200)

            returndata = ""
            Do While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, SocketFlags.None)
                Dim i As Integer
                For i = 0 To 10000
                    If inStream(i) = 0 Or inStream(i) = 1 Or inStream(i) = 3 Or inStream(i) = 255 Or inStream(i) = 251 Then
                        inStream(i) = 32
                    End If
                Next i
                returndata = Encoding.ASCII.GetString(inStream)
            Loop

            'Port
            If cbPortNew.SelectedIndex = 0 Then

                Command = "48630" & vbCr

            ElseIf cbPortNew.SelectedIndex = 1 Then

                Command = "48631" & vbCr

            End If

            SendBytes = Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, SocketFlags.None)
            Sleep(200)

            returndata = ""
            Do While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, SocketFlags.None)
                Dim i As Integer
                For i = 0 To 10000
                    If inStream(i) = 0 Or inStream(i) = 1 Or inStream(i) = 3 Or inStream(i) = 255 Or inStream(i) = 251 Then
                        inStream(i) = 32
                    End If
                Next i
                returndata = Encoding.ASCII.GetString(inStream)
            Loop

            ' The reply to the port entry is logged to RichTextBox1 for inspection.
            AppendRichTextBoxes(RichTextBox1, returndata)

            '"%" und anderes entfernen
            For i As Integer = 1 To 4
                SendCr9999()
            Next i
            '"Save and Reset"
            Command = "9" & vbCr
            SendBytes = Encoding.ASCII.GetBytes(Command)
            tnSocket.Send(SendBytes, SendBytes.Length, SocketFlags.None)
            Sleep(200)

            returndata = ""
            Do While tnSocket.Available > 0
                tnSocket.Receive(inStream, inStream.Length, SocketFlags.None)
                Dim i As Integer
                For i = 0 To 10000
                    If inStream(i) = 0 Or inStream(i) = 1 Or inStream(i) = 3 Or inStream(i) = 255 Or inStream(i) = 251 Then
                        inStream(i) = 32
                    End If
                Next i
                returndata = Encoding.ASCII.GetString(inStream)
            Loop

            AppendRichTextBoxes(RichTextBox1, returndata)

            ' True means only that every send completed without an exception. The content of the
            ' final reply is logged but not checked.
            Return True

        Catch e As Exception

            Return False

        End Try

    End Function
#End Region

#Region "BWSetDSPIPSymNew"
    ''' <summary>
    ''' Uses the same range check as connect, but here setnewDSPIP writes the address in IPDSP into
    ''' the device instead of the computer's own address.
    ''' </summary>
    Private Sub BWSetDSPIP_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWSetDSPIP.DoWork

        If Multinetwork = True Then

            IPQualalioArray = IPQualalio.Split(".")
            IPArray = IP.Split(".")

            If IPArray(0) = IPQualalioArray(0) Then
                If IPArray(1) = IPQualalioArray(1) Then
                    If IPArray(2) = IPQualalioArray(2) Then

                        WrongAdapter = False

                        ' IPDSPchanged is set first so setnewDSPIP doesn't re-capture the old
                        ' address. Once it is set, the next line makes disconnect restore the
                        ' address chosen here instead of the one read at connect; when it fails,
                        ' the user is told and the next connect reads the address again.
                        IPDSPchanged = True

                        If setnewDSPIP() = True Then
                            IPDSPSetold = IPDSP
                        Else
                            IPDSPchanged = False
                            MsgBox("An Error occured, please try it again.", MsgBoxStyle.Critical, "Error")
                        End If

                    Else

                        WrongAdapter = True

                    End If
                Else

                    WrongAdapter = True

                End If
            Else
                WrongAdapter = True
            End If

        Else

            Dim localIPAddresses() As IPAddress = Dns.GetHostEntry(Dns.GetHostName()).AddressList

            For Each address In localIPAddresses

                If address.AddressFamily = AddressFamily.InterNetwork Then

                    IP = address.ToString()

                End If

            Next

            IPQualalioArray = IPQualalio.Split(".")
            IPArray = IP.Split(".")

            If IPArray(0) = IPQualalioArray(0) Then
                If IPArray(1) = IPQualalioArray(1) Then
                    If IPArray(2) = IPQualalioArray(2) Then
                        WrongAdapter = False

                        ' Like the multi-network branch, IPDSPchanged is set before the write and
                        ' reset if the write fails.
                        IPDSPchanged = True

                        If setnewDSPIP() = True Then
                            IPDSPSetold = IPDSP
                        Else
                            IPDSPchanged = False
                            MsgBox("An Error occured, please try it again.", MsgBoxStyle.Critical, "Error")
                        End If

                    Else

                        WrongAdapter = True

                    End If
                Else
                    WrongAdapter = True
                End If
            Else
                WrongAdapter = True

            End If

        End If

        ' A failed write is reported inside the branch above, so this message appears only for a
        ' range mismatch.
        If WrongAdapter = True Then

            If Multinetwork = True Then
                MsgBox("The selected QUALALIO is either in the wrong IP-range or you've selected the wrong Network adapter on the Network setup page.", MsgBoxStyle.Critical, "Wrong IP-range!")
            Else
                MsgBox("The selected QUALALIO is in the wrong IP-range! Please set the IP-address in the same IP-range as your computer.", MsgBoxStyle.Critical, "Wrong IP-range!")
            End If

        End If

        ' Search and the get-address button are re-enabled whatever the outcome, so the user can
        ' read the address again or retry.
        AppendButtons(btnSearchQualalio, True)
        AppendButtons(btnGetDSPIP, True)

    End Sub

    Private Sub BWSetDSPIP_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWSetDSPIP.RunWorkerCompleted
        BWSetDSPIP.CancelAsync()

        ' Both address fields are emptied, so the next read or write starts from blank input.
        mtbIPDSPNew.Text = ""
        tbIPDSPSet.Text = ""

        TimerDSPIP.Enabled = False
        pbProgressBar.Value = 0
        time = 0

        ' The menu connection is shut down after a manual address change so the next connect opens
        ' a fresh one. With the wrong range none was opened, and there is nothing to shut down.
        If tnSocket IsNot Nothing AndAlso tnSocket.Connected Then
            tnSocket.Shutdown(SocketShutdown.Both)
            tnSocket.Disconnect(True)
            tnSocket.Close()
        End If

        ' The setup menu is re-enabled here, just as at the end of the get-address read.
        MSARVIGOSetup.Enabled = True

    End Sub

    ''' <summary>
    ''' There are three outcomes. If the device is correct and connected, the setup view is shown
    ''' and the network controls are locked. If the connection failed, the network controls are
    ''' unlocked and an error is shown. If the wrong device is attached, a disconnect runs
    ''' automatically so that the device gets its old remote address back.
    ''' </summary>
    Private Sub BWConnect_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWConnect.RunWorkerCompleted

        TimerConnect.Enabled = False
        time = 0
        pbProgressBar.Value = 0

        BWConnect.CancelAsync()

        If WrongDevice = False Then

            If success = True Then

                btnConnect.Enabled = False
                btnDisconnect.Enabled = True
                btnIdentify.Enabled = True
                ControlBox = False
                MSNetworkSetup.Enabled = False
                gbARVIGOSetup.Visible = True
                gbNetworkSetup.Visible = False
                lbDisconnectInfo1.Visible = True
                lbDisconnectInfo2.Visible = True
                gbFWVersion.Visible = True
                ' ActivateButtons runs before search and the device list are disabled again, so
                ' those two stay locked while connected.
                ActivateButtons()
                btnSearchQualalio.Enabled = False
                lbQUALALIO.Enabled = False

                gbNetworkAdapter.Visible = False

            Else

                ControlBox = True
                btnConnect.Enabled = True
                btnIdentify.Enabled = False
                btnDisconnect.Enabled = False
                MSNetworkSetup.Enabled = True
                gbFWVersion.Visible = False
                btnSearchQualalio.Enabled = True
                lbQUALALIO.Enabled = True
                MsgBox("An Error occured, please try it again.", MsgBoxStyle.Critical, "Error")

            End If
        Else
            MsgBox("This software can't configure this device, please use the right software! Check FW-Version for more information.", MsgBoxStyle.Critical, "Wrong device connected!")
            btnDisconnect.Enabled = False
            btnSendSettings.Enabled = False
            btnGetSettings.Enabled = False
            btnIdentify.Enabled = False
            btnConnect.Enabled = False
            TimerDisconnect.Enabled = True
            ' DoEvents lets the disabled buttons repaint before the disconnect worker starts.
            Application.DoEvents()

            BWDisconnect.RunWorkerAsync()

        End If

    End Sub
#End Region

#Region "BWDisconnectSymNew"
    ''' <summary>
    ''' CloseSetup is sent before the address is restored, while the UDP session is still open. The
    ''' buttons stay disabled until BWDisconnect_RunWorkerCompleted decides which ones to enable.
    ''' </summary>
    Private Sub btnDisconnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDisconnect.Click

        ConvertandSendUDP(CloseSetup)

        btnDisconnect.Enabled = False
        btnSendSettings.Enabled = False
        btnGetSettings.Enabled = False
        btnIdentify.Enabled = False
        TimerDisconnect.Enabled = True
        BWDisconnect.RunWorkerAsync()

    End Sub

    Private Sub BWDisconnect_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWDisconnect.DoWork


        ' This restores the device's remote address captured during connect, or the address from a
        ' manual change if one succeeded.
        IPDSP = IPDSPSetold

        success = setnewDSPIP()

        ' The menu socket is shut down and closed even when the restore failed. A retry opens a
        ' fresh one through setnewDSPIP.
        tnSocket.Shutdown(SocketShutdown.Both)
        tnSocket.Disconnect(True)
        tnSocket.Close()

        ' Closing the client frees port 48630 for the next connect, which binds a new one. After a
        ' failure it stays open, so that Disconnect can be clicked again.
        If success = True Then client.Close()

    End Sub

    Private Sub BWDisconnect_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWDisconnect.RunWorkerCompleted

        TimerDisconnect.Enabled = False
        time = 0
        pbProgressBar.Value = 0

        BWDisconnect.CancelAsync()

        ' Connected is cleared on both outcomes, so the next connect binds a new UdpClient. This
        ' happens even if the client was left open after a failure.
        Connected = False

        If success = True Then
            btnConnect.Enabled = True
            btnDisconnect.Enabled = False
            ControlBox = True
            MSNetworkSetup.Enabled = True
            lbDisconnectInfo1.Visible = False
            lbDisconnectInfo2.Visible = False
            btnGetDSPIP.Enabled = True
            gbFWVersion.Visible = False
            btnSearchQualalio.Enabled = True
            lbQUALALIO.Enabled = True
            btnIdentify.Enabled = False
            ' The old address is written back, so the next connect reads it anew.
            IPDSPSetold = ""
            IPDSPchanged = False
        Else
            ' After a failure only Disconnect stays usable, so the user can retry the restore
            ' before changing the network setup.
            btnConnect.Enabled = False
            btnDisconnect.Enabled = True
            MSNetworkSetup.Enabled = False
            gbFWVersion.Visible = False
            btnSearchQualalio.Enabled = False
            lbQUALALIO.Enabled = False
        End If

    End Sub

    Private Sub TimerConnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerConnect.Tick
        time = time + 1
        pbProgressBar.Value = time

        If pbProgressBar.Value = 100 Then
            TimerConnect.Enabled = False
            pbProgressBar.Value = 0
            time = 0
        End If
    End Sub

    Private Sub TimerDisconnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerDisconnect.Tick

        time = time + 1
        pbProgressBar.Value = time

        If pbProgressBar.Value = 100 Then
            TimerDisconnect.Enabled = False
            pbProgressBar.Value = 0
            time = 0
        End If

    End Sub
#End Region

#Region "BWIdentify"
    ''' <summary>
    ''' All device actions are locked while identify runs. They are re-enabled when TimerIdentify
    ''' reaches 100, not when the worker completes, so the locked period always lasts the timer's
    ''' full run.
    ''' </summary>
    Private Sub btnIdentify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnIdentify.Click
        btnConnect.Enabled = False
        btnDisconnect.Enabled = False
        btnSearchQualalio.Enabled = False
        btnIdentify.Enabled = False
        DeactivateButtons()
        TimerIdentify.Enabled = True
        BWIdentify.RunWorkerAsync()
    End Sub

    Private Sub BWIdentify_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWIdentify.DoWork
        ' Only the Identify command is sent. The worker does not read any reply.
        ConvertandSendUDP(Identify)
    End Sub

    Private Sub BWIdentify_RunWorkerCompleted(ByVal sender As Object, ByVal e As System.ComponentModel.RunWorkerCompletedEventArgs) Handles BWIdentify.RunWorkerCompleted
        BWIdentify.CancelAsync()

    End Sub

    Private Sub TimerIdentify_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerIdentify.Tick
        time = time + 1
        pbProgressBar.Value = time

        If pbProgressBar.Value = 100 Then
            TimerIdentify.Enabled = False
            pbProgressBar.Value = 0
            time = 0
            ' Because re-enabling happens on the tick and not in BWIdentify_RunWorkerCompleted,
            ' the buttons stay locked for the full 100 ticks even after the send has finished.
            ActivateButtons()
            btnDisconnect.Enabled = True
            btnIdentify.Enabled = True

        End If
    End Sub
#End Region

#Region "GetFWVersion"
    ''' <summary>
    ''' Runs the firmware query on the UI thread. DoEvents lets the cleared firmware field repaint
    ''' first, and the Boolean result is ignored here because FWVersionAuswerten already shows the
    ''' text.
    ''' </summary>
    Private Sub btnGetFWVersion_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetFWVersion.Click

        DeactivateButtons()
        btnDisconnect.Enabled = False
        btnIdentify.Enabled = False

        AppendTextBoxes(tbFWVersion, "")

        Application.DoEvents()
        GetFWVersion()

        ActivateButtons()
        btnDisconnect.Enabled = True
        btnIdentify.Enabled = True

    End Sub

    Function GetFWVersion() As Boolean

        ' GetFW is sent three times before the shared answer field is read, and only its first
        ' CR-separated line is evaluated.
        ConvertandSendUDP(GetFW)
        ConvertandSendUDP(GetFW)
        ConvertandSendUDP(GetFW)

        Dim AnswerLines() As String = Split(answer, vbCr)

        GetFWVersion = FWVersionAuswerten(AnswerLines(0))

    End Function

    Function FWVersionAuswerten(ByVal FW As String) As Boolean

        Dim FWVerificationBit As Integer

        ' The marker is searched for before spaces are removed, so it must appear exactly, spaces
        ' and all, in the raw line.
        FWVerificationBit = InStr(FW, "CalriDexSym")

        ' Carriage returns and spaces are stripped only for display and storage in FWVersion. The
        ' check result is already fixed by this point.
        FW = Replace(FW, vbCr, "")
        FW = Replace(FW, " ", "")

        FWVersion = FW

        AppendTextBoxes(tbFWVersion, FWVersion)

        ' A missing marker returns False without touching WrongDevice. BWConnect_DoWork sets that
        ' flag from this return value.
        If FWVerificationBit = 0 Then

            Return False

        End If

        WrongDevice = False
        Return True

    End Function
#End Region

    ''' <summary>
    ''' AllOK runs after every toggle, so the settings check picks up the shown or hidden heartbeat
    ''' field.
    ''' </summary>
    Private Sub cbHeartbeat_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbHeartbeat.CheckedChanged
        If cbHeartbeat.Checked Then
            mtbHeartbeat.Visible = True
            lbHeartbeatID.Visible = True
        Else
            mtbHeartbeat.Visible = False
            lbHeartbeatID.Visible = False
        End If
        AllOK()
    End Sub

    Private Sub mtbHeartbeat_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbHeartbeat.KeyUp
        Check_HeartbeatID()
    End Sub

    Private Sub Check_HeartbeatID()
        ' Only a fully filled mask is parsed. Values from 1 to 9999 are stored in HeartbeatID and
        ' marked valid. Any other number clears the field and marks it invalid, and an incomplete
        ' mask is marked invalid without clearing.
        If mtbHeartbeat.MaskCompleted Then
            If Convert.ToInt32(mtbHeartbeat.Text) <= 9999 And Convert.ToInt32(mtbHeartbeat.Text) >= 1 Then
                HeartbeatID = mtbHeartbeat.Text
                valid(42)
            Else
                mtbHeartbeat.Text = ""
                notValid(42)
            End If
        Else
            notValid(42)
        End If
    End Sub

    Private Sub cbDirection1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDirection1.SelectedIndexChanged
        ' Index 0 gives "0". Every other index, including -1 when nothing is selected, gives "1".
        ' The other three direction handlers follow the same rule.
        If cbDirection1.SelectedIndex = 0 Then
            Button1Dir = "0"
        Else
            Button1Dir = "1"
        End If
    End Sub

    Private Sub cbDirection2_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDirection2.SelectedIndexChanged
        If cbDirection2.SelectedIndex = 0 Then
            Button2Dir = "0"
        Else
            Button2Dir = "1"
        End If
    End Sub

    Private Sub cbDirection3_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDirection3.SelectedIndexChanged
        If cbDirection3.SelectedIndex = 0 Then
            Button3Dir = "0"
        Else
            Button3Dir = "1"
        End If
    End Sub

    Private Sub cbDirection4_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbDirection4.SelectedIndexChanged
        If cbDirection4.SelectedIndex = 0 Then
            Button4Dir = "0"
        Else
            Button4Dir = "1"
        End If
    End Sub

    ''' <summary>
    ''' Each ID and max field re-runs its own check on every text change, so validity follows each
    ''' keystroke.
    ''' </summary>
    Private Sub mtbF1CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF1CID.TextChanged
        Check_mtbF1CID()
    End Sub

    Private Sub mtbF2CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF2CID.TextChanged
        Check_mtbF2CID()
    End Sub

    Private Sub mtbF3CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF3CID.TextChanged
        Check_mtbF3CID()
    End Sub

    Private Sub mtbF4CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF4CID.TextChanged
        Check_mtbF4CID()
    End Sub

    Private Sub mtbF5CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF5CID.TextChanged
        Check_mtbF5CID()
    End Sub

    Private Sub mtbF6CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF6CID.TextChanged
        Check_mtbF6CID()
    End Sub

    Private Sub mtbF7CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF7CID.TextChanged
        Check_mtbF7CID()
    End Sub

    Private Sub mtbF8CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF8CID.TextChanged
        Check_mtbF8CID()
    End Sub

    Private Sub mtbF1max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF1max.TextChanged
        Check_mtbF1max()
    End Sub

    Private Sub mtbF2max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF2max.TextChanged
        Check_mtbF2max()
    End Sub

    Private Sub mtbF3max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF3max.TextChanged
        Check_mtbF3max()
    End Sub

    Private Sub mtbF4max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF4max.TextChanged
        Check_mtbF4max()
    End Sub

    Private Sub mtbF5max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF5max.TextChanged
        Check_mtbF5max()
    End Sub

    Private Sub mtbF6max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF6max.TextChanged
        Check_mtbF6max()
    End Sub

    Private Sub mtbF7max_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF7max.TextChanged
        Check_mtbF7max()
    End Sub
End Class
