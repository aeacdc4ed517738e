Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Sets what the form reads and no control sets: the listening port, the DSP, the fader bank,
    ''' the pages shown, and the local addresses for the network adapter box.
    ''' </summary>
    Private Sub Main_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The program listens on 48630, the first entry.
        cbPortNew.SelectedIndex = 0
        ' DSP starts as "1" and Faderbank as "0"; cbFaderbank_CheckedChanged keeps Faderbank in
        ' step with the check box afterwards, and while it is "0" BWSendSettings_DoWork sends ID
        ' "0000" for faders "a" to "h".
        DSP = "1"
        Faderbank = "0"
        ' The preset boxes start hidden; cbx1_CheckedChanged and cbx2_CheckedChanged show
        ' cbPreset1 and cbPreset2 only while preset mode is checked.
        cbPreset1.Visible = False
        cbPreset2.Visible = False
        cbPreset3.Visible = False
        cbPreset4.Visible = False
        ' The network page is moved onto the setup page's position, so both pages occupy one spot
        ' and the two menu handlers below show one page and hide the other.
        gbNetworkSetup.Visible = False
        gbNetworkSetup.Location = gbARVIGOSetup.Location

        ' Every IPv4 address of this PC but loopback. With more than one, the user chooses the
        ' adapter that the panels are reached through.
        For Each adapter In System.Net.NetworkInformation.NetworkInterface.GetAllNetworkInterfaces()
            ' Each adapter can carry several unicast addresses, IPv4 and IPv6, so every IPv4
            ' address of every adapter becomes its own list entry.
            For Each address In adapter.GetIPProperties().UnicastAddresses
                If address.Address.AddressFamily = AddressFamily.InterNetwork And Not IPAddress.IsLoopback(address.Address) Then
                    lbNetworkAdapter.Items.Add(address.Address.ToString())
                End If
            Next
        Next
        ' With two or more addresses, SearchQualalio binds to the chosen address once IPSelected
        ' is set, and WaitForPackets keeps btnConnect disabled until then; with zero or one
        ' address the adapter box stays hidden.
        Multinetwork = lbNetworkAdapter.Items.Count > 1
        gbNetworkAdapter.Visible = Multinetwork
    End Sub

    ''' <summary>
    ''' The two menu handlers always set opposite visibility, so only one setup page shows at a
    ''' time.
    ''' </summary>
    Private Sub MSARVIGOSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MSARVIGOSetup.Click
        gbARVIGOSetup.Visible = True
        gbNetworkSetup.Visible = False
    End Sub

    Private Sub MSNetworkSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MSNetworkSetup.Click
        gbNetworkSetup.Visible = True
        gbARVIGOSetup.Visible = False
    End Sub

    ''' <summary>
    ''' No panel answered the search: nothing is selected to send to.
    ''' </summary>
    Sub NoQualalio()
        ' WaitForPackets calls this when no reply filled IP_UDP(1); the list is disabled as well
        ' as the target being cleared.
        IPQualalio = ""
        lbQUALALIO.Enabled = False
    End Sub

    ''' <summary>
    ''' Only the list is re-enabled here; IPQualalio is set afterwards by
    ''' lbQUALALIO_SelectedIndexChanged when WaitForPackets selects entry 0.
    ''' </summary>
    Sub QualalioAvailable()
        lbQUALALIO.Enabled = True
    End Sub

    ''' <summary>
    ''' Opens tnSocket as a TCP connection to the panel's setup menu.
    ''' </summary>
    Sub Connect(ByVal ip As String, ByVal port As String)
        ' IPAddress.Parse and CInt throw on text that is not an address or a number, and
        ' Socket.Connect blocks until it connects or throws; getDSPIP calls this inside its Try
        ' and closes tnSocket itself.
        remoteIPAddress = IPAddress.Parse(ip)
        ep = New IPEndPoint(remoteIPAddress, CInt(port))
        tnSocket = New Socket(AddressFamily.InterNetwork, SocketType.Stream, ProtocolType.Tcp)
        tnSocket.Connect(ep)
    End Sub

    ''' <summary>
    ''' Sends one carriage return to the setup menu and reads the reply into returndata as the read
    ''' blocks of getDSPIP do.
    ''' </summary>
    Sub SendCr9999()
        ' One CR moves the setup menu on by one prompt; getDSPIP calls this in runs of seven and
        ' five to step past prompts it does not read.
        Command = Chr(13)
        SendBytes = System.Text.Encoding.ASCII.GetBytes(Command)
        tnSocket.Send(SendBytes, SendBytes.Length, SocketFlags.None)
        ' The reply is expected within 200 ms; if nothing has arrived by then, Available is 0, the
        ' loop is skipped and returndata stays empty.
        Thread.Sleep(200)
        returndata = ""

        While tnSocket.Available > 0
            tnSocket.Receive(inStream, inStream.Length, SocketFlags.None)

            ' The scrub covers the first 10001 bytes of the buffer, not only the bytes this
            ' Receive returned, so leftover bytes from earlier replies are scrubbed too.
            For c As Integer = 0 To 10000
                If (inStream(c) = 0 Or inStream(c) = 1 Or inStream(c) = 3 Or inStream(c) = 255 Or inStream(c) = 251) Then
                    inStream(c) = 32
                End If
            Next

            ' returndata is reset at the start of each call, so after getDSPIP's runs of calls
            ' only the reply to the last CR remains.
            returndata = System.Text.Encoding.ASCII.GetString(inStream)
        End While
    End Sub

    ''' <summary>
    ''' TimerGetSettings drives the progress bar while BWGetSettings reads the panel's settings.
    ''' </summary>
    Private Sub btnGetSettings_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetSettings.Click
        ' btnDisconnect stays off until BWGetSettings_RunWorkerCompleted turns it back on and
        ' calls ActivateButtons.
        btnDisconnect.Enabled = False
        DeactivateButtons()
        ' The timer ticks on the UI thread and shares the time counter with TimerSendSettings; the
        ' buttons are disabled first because RunWorkerAsync throws if the worker is still busy.
        TimerGetSettings.Enabled = True
        BWGetSettings.RunWorkerAsync()
    End Sub

    Private Sub BWGetSettings_DoWork(ByVal sender As System.Object, ByVal e As System.ComponentModel.DoWorkEventArgs) Handles BWGetSettings.DoWork
        ' After ConvertandSendUDP returns, answer is split at every CR, so each line of the
        ' panel's reply reaches SettingAuswerten as one array entry.
        ConvertandSendUDP(GetAll)
        SettingAuswerten(Split(answer, Chr(13)))
    End Sub

    ''' <summary>
    ''' Writes the typed address into the panel's setup menu as the DSP's address, with TimerDSPIP
    ''' showing progress.
    ''' </summary>
    Private Sub btnSetIPDSPnew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetIPDSPnew.Click
        ' IPDSP is read here on the UI thread before the worker starts, and the setup page switch
        ' stays off until the operation ends.
        MSARVIGOSetup.Enabled = False
        DeactivateButtons()
        IPDSP = mtbIPDSPNew.Text
        TimerDSPIP.Enabled = True
        BWSetDSPIP.RunWorkerAsync()
    End Sub

    Private Sub mtbIPxPicoNew_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbIPxPicoNew.TextChanged
        ' ActivateButtons applies the same MaskCompleted rule when it re-enables buttons after an
        ' operation.
        btnSetxPicoIP.Enabled = mtbIPxPicoNew.MaskCompleted
    End Sub

    Private Sub mtbIPDSPNew_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbIPDSPNew.TextChanged
        btnSetIPDSPnew.Enabled = mtbIPDSPNew.MaskCompleted
    End Sub

    Private Sub cbFaderbank_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbFaderbank.CheckedChanged
        ' Faderbank holds "1" or "0" as text because it is appended directly to FaderbankCmd when
        ' settings are sent.
        If cbFaderbank.Checked Then
            Faderbank = "1"
        Else
            Faderbank = "0"
        End If
        ' AllOK is rerun because the fader bank state changes what has to be valid before sending.
        AllOK()
    End Sub

    ''' <summary>
    ''' KeyUp and TextChanged both run the same check, so the state is refreshed on each keystroke
    ''' and on programmatic text changes.
    ''' </summary>
    Private Sub mtbF9CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF9CID.KeyUp
        Check_mtbF9CID()
    End Sub

    Private Sub mtbF9CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF9CID.TextChanged
        Check_mtbF9CID()
    End Sub

    ''' <summary>
    ''' A complete mask stores the text itself, leading zeros included, e.g. "0042" gives Fader9 =
    ''' "0042", and marks slot 24 valid; an incomplete mask marks it invalid and leaves Fader9 at
    ''' its last value.
    ''' </summary>
    Private Sub Check_mtbF9CID()
        If (mtbF9CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF9CID.Text) <= 9999 And Convert.ToInt32(mtbF9CID.Text) >= 0)) Then
                Fader9 = mtbF9CID.Text
                valid(24)
            Else
                ' Clearing the text raises TextChanged, which reruns this check; that pass sees an
                ' incomplete mask and calls notValid(24) again.
                mtbF9CID.Text = ""
                notValid(24)
            End If
        Else
            notValid(24)
        End If
    End Sub

    Private Sub mtbF10CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF10CID.KeyUp
        Check_mtbF10CID()
    End Sub

    Private Sub mtbF10CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF10CID.TextChanged
        Check_mtbF10CID()
    End Sub

    ''' <summary>
    ''' Same rule as Check_mtbF9CID for fader 10, using slot 25 and Fader10.
    ''' </summary>
    Private Sub Check_mtbF10CID()
        If (mtbF10CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF10CID.Text) <= 9999 And Convert.ToInt32(mtbF10CID.Text) >= 0)) Then
                Fader10 = mtbF10CID.Text
                valid(25)
            Else
                mtbF10CID.Text = ""
                notValid(25)
            End If
        Else
            notValid(25)
        End If
    End Sub

    Private Sub mtbF11CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF11CID.KeyUp
        Check_mtbF11CID()
    End Sub

    Private Sub mtbF11CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF11CID.TextChanged
        Check_mtbF11CID()
    End Sub

    ''' <summary>
    ''' Faders 11 to 16 follow the same pattern with slots 26 to 31, one slot per fader in order.
    ''' </summary>
    Private Sub Check_mtbF11CID()
        If (mtbF11CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF11CID.Text) <= 9999 And Convert.ToInt32(mtbF11CID.Text) >= 0)) Then
                Fader11 = mtbF11CID.Text
                valid(26)
            Else
                mtbF11CID.Text = ""
                notValid(26)
            End If
        Else
            notValid(26)
        End If
    End Sub

    Private Sub mtbF12CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF12CID.KeyUp
        Check_mtbF12CID()
    End Sub

    Private Sub mtbF12CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF12CID.TextChanged
        Check_mtbF12CID()
    End Sub

    ''' <summary>
    ''' Fader 12 uses slot 27; its value is sent as fader "d" only when Faderbank is "1".
    ''' </summary>
    Private Sub Check_mtbF12CID()
        If (mtbF12CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF12CID.Text) <= 9999 And Convert.ToInt32(mtbF12CID.Text) >= 0)) Then
                Fader12 = mtbF12CID.Text
                valid(27)
            Else
                mtbF12CID.Text = ""
                notValid(27)
            End If
        Else
            notValid(27)
        End If
    End Sub

    Private Sub mtbF13CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF13CID.KeyUp
        Check_mtbF13CID()
    End Sub

    Private Sub mtbF13CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF13CID.TextChanged
        Check_mtbF13CID()
    End Sub

    ''' <summary>
    ''' Fader 13 uses slot 28 and Fader13.
    ''' </summary>
    Private Sub Check_mtbF13CID()
        If (mtbF13CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF13CID.Text) <= 9999 And Convert.ToInt32(mtbF13CID.Text) >= 0)) Then
                Fader13 = mtbF13CID.Text
                valid(28)
            Else
                mtbF13CID.Text = ""
                notValid(28)
            End If
        Else
            notValid(28)
        End If
    End Sub

    Private Sub mtbF14CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF14CID.KeyUp
        Check_mtbF14CID()
    End Sub

    Private Sub mtbF14CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF14CID.TextChanged
        Check_mtbF14CID()
    End Sub

    ''' <summary>
    ''' Fader 14 uses slot 29 and Fader14.
    ''' </summary>
    Private Sub Check_mtbF14CID()
        If (mtbF14CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF14CID.Text) <= 9999 And Convert.ToInt32(mtbF14CID.Text) >= 0)) Then
                Fader14 = mtbF14CID.Text
                valid(29)
            Else
                mtbF14CID.Text = ""
                notValid(29)
            End If
        Else
            notValid(29)
        End If
    End Sub

    Private Sub mtbF15CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF15CID.KeyUp
        Check_mtbF15CID()
    End Sub

    Private Sub mtbF15CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF15CID.TextChanged
        Check_mtbF15CID()
    End Sub

    ''' <summary>
    ''' Fader 15 uses slot 30 and Fader15.
    ''' </summary>
    Private Sub Check_mtbF15CID()
        If (mtbF15CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF15CID.Text) <= 9999 And Convert.ToInt32(mtbF15CID.Text) >= 0)) Then
                Fader15 = mtbF15CID.Text
                valid(30)
            Else
                mtbF15CID.Text = ""
                notValid(30)
            End If
        Else
            notValid(30)
        End If
    End Sub

    Private Sub mtbF16CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF16CID.KeyUp
        Check_mtbF16CID()
    End Sub

    Private Sub mtbF16CID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbF16CID.TextChanged
        Check_mtbF16CID()
    End Sub

    ''' <summary>
    ''' Fader 16 uses slot 31 and is sent as fader "h".
    ''' </summary>
    Private Sub Check_mtbF16CID()
        If (mtbF16CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF16CID.Text) <= 9999 And Convert.ToInt32(mtbF16CID.Text) >= 0)) Then
                Fader16 = mtbF16CID.Text
                valid(31)
            Else
                mtbF16CID.Text = ""
                notValid(31)
            End If
        Else
            notValid(31)
        End If
    End Sub

    Private Sub mtbBtn5ID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbBtn5ID.KeyUp
        Check_mtbBtn5ID()
    End Sub

    Private Sub mtbBtn5ID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbBtn5ID.TextChanged
        Check_mtbBtn5ID()
    End Sub

    ''' <summary>
    ''' Button 5 uses slot 41, and Button5ID goes out as ButtonIDCmd + "5" + Button5ID.
    ''' </summary>
    Private Sub Check_mtbBtn5ID()
        If (mtbBtn5ID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbBtn5ID.Text) <= 9999 And Convert.ToInt32(mtbBtn5ID.Text) >= 0)) Then
                Button5ID = mtbBtn5ID.Text
                valid(41)
            Else
                mtbBtn5ID.Text = ""
                notValid(41)
            End If
        Else
            notValid(41)
        End If
    End Sub

    Private Sub mtbLED5ID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbLED5ID.KeyUp
        Check_mtbLED5ID()
    End Sub

    Private Sub mtbLED5ID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbLED5ID.TextChanged
        Check_mtbLED5ID()
    End Sub

    ''' <summary>
    ''' LED 5 uses slot 36; cbx1 and cbx2 set slots 37 and 32, and 38 and 33, directly in preset
    ''' mode.
    ''' </summary>
    Private Sub Check_mtbLED5ID()
        If (mtbLED5ID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbLED5ID.Text) <= 9999 And Convert.ToInt32(mtbLED5ID.Text) >= 0)) Then
                LED5ID = mtbLED5ID.Text
                valid(36)
            Else
                mtbLED5ID.Text = ""
                notValid(36)
            End If
        Else
            notValid(36)
        End If
    End Sub

    ''' <summary>
    ''' Buttons 1 to 4 and LEDs 1 to 4 have only TextChanged handlers; cbx1_CheckedChanged and
    ''' cbx2_CheckedChanged also call their checks when leaving preset mode.
    ''' </summary>
    Private Sub mtbBtn1ID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbBtn1ID.TextChanged
        Check_mtbBtn1ID()
    End Sub

    Private Sub mtbBtn2ID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbBtn2ID.TextChanged
        Check_mtbBtn2ID()
    End Sub

    Private Sub mtbBtn3ID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbBtn3ID.TextChanged
        Check_mtbBtn3ID()
    End Sub

    Private Sub mtbBtn4ID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbBtn4ID.TextChanged
        Check_mtbBtn4ID()
    End Sub

    Private Sub mtbLED1ID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbLED1ID.TextChanged
        Check_mtbLED1ID()
    End Sub

    Private Sub mtbLED2ID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbLED2ID.TextChanged
        Check_mtbLED2ID()
    End Sub

    Private Sub mtbLED3ID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbLED3ID.TextChanged
        Check_mtbLED3ID()
    End Sub

    Private Sub mtbLED4ID_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbLED4ID.TextChanged
        Check_mtbLED4ID()
    End Sub

    ''' <summary>
    ''' HeartbeatID is sent only while cbHeartbeat is checked; otherwise BWSendSettings_DoWork sends
    ''' the heartbeat command with "0" and no ID.
    ''' </summary>
    Private Sub mtbHeartbeat_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mtbHeartbeat.TextChanged
        Check_HeartbeatID()
    End Sub
End Class
