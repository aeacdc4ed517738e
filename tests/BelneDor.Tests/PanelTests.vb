''' <summary>
''' The panel jobs, run against the panel stand-in (stubs/panel-net.sh): panel A at 10.77.0.2,
''' panel B at 10.77.0.3 with another firmware; this PC is 10.77.0.10.
''' </summary>
Public Class PanelTests

    Shared Sub Search(ByVal main As BelneDor.Main, ByVal address As String)
        main.btnSearchQualalio.PerformClick()
        main.lbQUALALIO.SelectedIndex = main.lbQUALALIO.FindString(address & " ")
    End Sub

    ''' <summary>
    ''' Fails the test when the form has not enabled Disconnect within WaitFor's two minutes, which
    ''' is how a finished connect shows.
    ''' </summary>
    Shared Sub Connect(ByVal main As BelneDor.Main, ByVal address As String)
        Search(main, address)
        main.btnConnect.PerformClick()
        Assert.True(WaitFor(Function() main.btnDisconnect.Enabled))
    End Sub

    Shared Sub Disconnect(ByVal main As BelneDor.Main)
        main.btnDisconnect.PerformClick()
        Assert.True(WaitFor(Function() main.btnConnect.Enabled))
    End Sub

    ''' <summary>
    ''' Trim drops the final newline first, so the last item of the split is the last line said
    ''' rather than an empty string: for a, LF, b, LF it gives b.
    ''' </summary>
    Shared Function LastLine(ByVal name As String) As String
        Return Panel(name).Trim().Split(ControlChars.Lf).Last()
    End Function

    ''' <summary>
    ''' Finds the last line starting with setup saved, wherever it lies; Last throws when there is
    ''' none, which fails the test.
    ''' </summary>
    Shared Function LastSaved(ByVal name As String) As String
        Return Panel(name).Split(ControlChars.Lf).Last(Function(l) l.StartsWith("setup saved"))
    End Function

    <Fact>
    Public Sub SearchListsEachPanelWithItsMac()
        Run(Sub(main)
                main.btnSearchQualalio.PerformClick()
                ' Each entry is the address padded with spaces, then the MAC as colon-separated
                ' upper-case hex. Both panels must answer the one search.
                Dim items = main.lbQUALALIO.Items.Cast(Of String).ToArray()
                Assert.Equal(2, items.Length)
                Assert.Contains("10.77.0.2        MAC: 00:20:4A:12:0A:01", items)
                Assert.Contains("10.77.0.3        MAC: 00:20:4A:12:0B:02", items)
                Assert.True(main.btnConnect.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ConnectSetsThisPcAsRemoteAndDisconnectWritesTheOldOneBack()
        Run(Sub(main)
                Using boxes As New Messages
                    Connect(main, "10.77.0.2")
                    Assert.Empty(boxes.Captions)
                    Assert.Equal("setup saved: remote 10.77.0.10:48630", LastSaved("A"))
                    Assert.True(main.gbARVIGOSetup.Visible)
                    Assert.True(main.gbFWVersion.Visible)
                    Assert.False(main.btnSearchQualalio.Enabled)

                    ' A panel that stops answering: the disconnect fails and can be clicked again.
                    Freeze(True)
                    ' Freeze(False) sits in Finally so that panel A goes on even when the wait
                    ' fails; a stopped panel would break every later test.
                    Try
                        main.btnDisconnect.PerformClick()
                        Assert.True(WaitFor(Function() Not main.BWDisconnect.IsBusy))
                    Finally
                        Freeze(False)
                    End Try
                    Assert.True(main.btnDisconnect.Enabled)
                    Assert.False(main.btnConnect.Enabled)
                    Disconnect(main)
                    Assert.Equal("setup saved: remote 10.77.0.99:48630", LastLine("A"))
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub WrongFirmwareIsToldAndDisconnected()
        Run(Sub(main)
                Using boxes As New Messages
                    ' Panel B answers the firmware query with another text. The form then reports
                    ' this in one message box and disconnects without a click.
                    Search(main, "10.77.0.3")
                    main.btnConnect.PerformClick()
                    Assert.True(WaitFor(Function() boxes.Captions.Count > 0))
                    Assert.Equal("Wrong device connected!", boxes.Captions.Single())
                    Assert.True(WaitFor(Function() main.btnConnect.Enabled))
                    ' The disconnect the form did by itself restores panel B's old remote.
                    Assert.Equal("setup saved: remote 10.77.0.99:48630", LastLine("B"))
                    Assert.False(main.btnDisconnect.Enabled)
                End Using
            End Sub)
    End Sub

    <Fact>
    Public Sub IdentifyAndFirmwareVersion()
        Run(Sub(main)
                Connect(main, "10.77.0.2")
                main.btnIdentify.PerformClick()
                Assert.True(WaitFor(Function() main.btnIdentify.Enabled))
                Assert.Equal("identify", LastLine("A"))
                ' There is no wait here: the firmware text must be present as soon as the click
                ' returns, taken from panel A's answer to #|.
                main.btnGetFWVersion.PerformClick()
                Assert.Equal("CalriDexSym=V1.0", main.tbFWVersion.Text)
                Disconnect(main)
            End Sub)
    End Sub

    <Fact>
    Public Sub GetSettingsThenSendSettings()
        Run(Sub(main)
                Connect(main, "10.77.0.2")
                ' Panel A answers #] with the values it holds, which start as 1000 plus the fader
                ' number, 2000 plus the button number and 3000 plus the LED number: fader 16 gives
                ' 1016.
                main.btnGetSettings.PerformClick()
                Assert.True(WaitFor(Function() main.btnGetSettings.Enabled))
                Assert.Equal("1001", main.mtbF1CID.Text)
                Assert.Equal("1016", main.mtbF16CID.Text)
                Assert.Equal("2005", main.mtbBtn5ID.Text)
                Assert.Equal("3004", main.mtbLED4ID.Text)
                ' LED 5 holds -49, an LED with no ID, which the form shows as 0000.
                Assert.Equal("0000", main.mtbLED5ID.Text)
                Assert.True(main.cbFaderbank.Checked)
                Assert.False(main.cbHeartbeat.Checked)
                Assert.True(main.btnSendSettings.Enabled)

                main.mtbF9CID.Text = "0042"
                main.mtbBtn5ID.Text = "0055"
                main.mtbLED5ID.Text = "0066"
                main.cbHeartbeat.Checked = True
                main.mtbHeartbeat.Text = "0777"
                ' The changed values reach panel A as commands, and it logs each one in words; a
                ' checked faderbank goes out as #1.
                main.btnSendSettings.PerformClick()
                Assert.True(WaitFor(Function() main.btnGetSettings.Enabled))
                Dim said = Panel("A")
                Assert.Contains("fader 9 = 0042", said)
                Assert.Contains("button 5 = 0055", said)
                Assert.Contains("LED 5 = 0066", said)
                Assert.Contains("heartbeat on 0777", said)
                Assert.Contains("faderbank = 1", said)

                ' With the faderbank off, fader 16 goes out as 0000 although its box showed 1016,
                ' and it is the last command panel A logs.
                main.cbFaderbank.Checked = False
                main.btnSendSettings.PerformClick()
                Assert.True(WaitFor(Function() main.btnGetSettings.Enabled))
                Assert.Equal("fader 16 = 0000", LastLine("A"))
                Assert.Contains("faderbank = 0", Panel("A"))
                Disconnect(main)
            End Sub)
    End Sub

    <Fact>
    Public Sub EditingEnablesSendOnlyWhenEveryNeededFieldIsValid()
        Run(Sub(main)
                Connect(main, "10.77.0.2")
                ' Faders 1 to 8 and all buttons and LEDs hold four digits here, which is enough to
                ' enable Send.
                Dim boxes = {main.mtbF1CID, main.mtbF2CID, main.mtbF3CID, main.mtbF4CID, main.mtbF5CID, main.mtbF6CID, main.mtbF7CID, main.mtbF8CID,
                             main.mtbBtn1ID, main.mtbBtn2ID, main.mtbBtn3ID, main.mtbBtn4ID, main.mtbBtn5ID,
                             main.mtbLED1ID, main.mtbLED2ID, main.mtbLED3ID, main.mtbLED4ID, main.mtbLED5ID}
                For Each box In boxes
                    box.Text = "0101"
                Next
                Assert.True(main.btnSendSettings.Enabled)
                main.mtbLED5ID.Text = "01"
                Assert.False(main.btnSendSettings.Enabled)
                main.mtbLED5ID.Text = "0101"
                Assert.True(main.btnSendSettings.Enabled)

                ' A preset stands for its hidden IDs; leaving it takes the IDs shown again.
                main.mtbBtn3ID.Text = ""
                main.mtbLED3ID.Text = ""
                Assert.False(main.btnSendSettings.Enabled)
                ' Preset 3 makes the empty button 3 and LED 3 boxes count as valid.
                main.cbx3.Checked = True
                Assert.True(main.btnSendSettings.Enabled)
                main.mtbF1CID.Text = "01"
                main.mtbF1CID.Text = "0101"
                Assert.True(main.btnSendSettings.Enabled)
                ' Checking preset 1 and then unchecking it makes button 1 and LED 1 go out from
                ' their boxes, as 0101.
                main.cbx1.Checked = True
                main.cbx1.Checked = False
                ' Only the log written after this length is searched, so commands from earlier
                ' sends cannot satisfy the asserts.
                Dim before As Integer = Panel("A").Length
                main.btnSendSettings.PerformClick()
                Assert.True(WaitFor(Function() main.btnGetSettings.Enabled))
                Dim said = Panel("A").Substring(before)
                Assert.Contains("button 1 = 0101", said)
                Assert.Contains("LED 1 = 0101", said)
                ' Preset 3 sends its hidden button ID 0003 instead of the empty box.
                Assert.Contains("button 3 = 0003", said)
                main.cbx3.Checked = False
                Assert.False(main.btnSendSettings.Enabled)
                main.mtbBtn3ID.Text = "0101"
                main.mtbLED3ID.Text = "0101"

                ' Faders 9 to 16 are needed only while the faderbank is checked.
                main.cbFaderbank.Checked = True
                Assert.False(main.btnSendSettings.Enabled)
                For Each box In {main.mtbF9CID, main.mtbF10CID, main.mtbF11CID, main.mtbF12CID, main.mtbF13CID, main.mtbF14CID, main.mtbF15CID, main.mtbF16CID}
                    box.Text = "0202"
                Next
                Assert.True(main.btnSendSettings.Enabled)

                ' Once heartbeat is checked, its ID box shows and must be filled.
                main.cbHeartbeat.Checked = True
                Assert.True(main.mtbHeartbeat.Visible)
                Assert.False(main.btnSendSettings.Enabled)
                ' 0000 reads back as empty and is refused, while 0303 is taken.
                main.mtbHeartbeat.Text = "0000"
                Assert.Equal("", main.mtbHeartbeat.Text.Trim())
                Assert.False(main.btnSendSettings.Enabled)
                main.mtbHeartbeat.Text = "0303"
                Assert.True(main.btnSendSettings.Enabled)
                ' An unchecked heartbeat no longer needs its ID, even an empty one.
                main.cbHeartbeat.Checked = False
                main.mtbHeartbeat.Text = ""
                Assert.True(main.btnSendSettings.Enabled)
                Disconnect(main)
            End Sub)
    End Sub

    <Fact>
    Public Sub NetworkSetupPage()
        Run(Sub(main)
                ' Reads back panel A's remote address and port without connecting first.
                Search(main, "10.77.0.2")
                main.MSNetworkSetup.PerformClick()
                main.btnGetDSPIP.PerformClick()
                Assert.True(WaitFor(Function() main.btnGetDSPIP.Enabled))
                Assert.Equal("10.77.0.99", main.tbIPDSPSet.Text)
                Assert.Equal("48630", main.tbPortDSPSet.Text)

                ' Set stays disabled until the mask is full; the twelve digits 010077000050 stand
                ' for 10.77.0.50.
                Assert.False(main.btnSetIPDSPnew.Enabled)
                main.mtbIPDSPNew.Text = "010077000050"
                Assert.True(main.btnSetIPDSPnew.Enabled)
                main.btnSetIPDSPnew.PerformClick()
                ' The wait treats MaskCompleted turning false, when the form clears the mask, as
                ' the sign that the set has finished.
                Assert.True(WaitFor(Function() Not main.mtbIPDSPNew.MaskCompleted))
                Assert.Equal("setup saved: remote 10.77.0.50:48630", LastLine("A"))
                main.mtbIPDSPNew.Text = "010077000099"
                main.btnSetIPDSPnew.PerformClick()
                Assert.True(WaitFor(Function() Not main.mtbIPDSPNew.MaskCompleted))
                Assert.Equal("setup saved: remote 10.77.0.99:48630", LastLine("A"))

                ' Each disconnect writes back the address the panel had.
                For i As Integer = 1 To 2
                    Connect(main, "10.77.0.2")
                    Disconnect(main)
                    Assert.Equal("setup saved: remote 10.77.0.99:48630", LastLine("A"))
                Next

                ' A panel that doesn't answer: the address set fails and is told.
                Using boxes As New Messages
                    main.MSNetworkSetup.PerformClick()
                    main.mtbIPDSPNew.Text = "010077000050"
                    Freeze(True)
                    Try
                        main.btnSetIPDSPnew.PerformClick()
                        Assert.True(WaitFor(Function() Not main.BWSetDSPIP.IsBusy))
                    Finally
                        Freeze(False)
                    End Try
                    ' The failed set shows exactly one message box, captioned Error.
                    Assert.Equal({"Error"}, boxes.Captions)
                End Using
                ' The refused set left panel A's remote alone, so a connect and disconnect still
                ' restore 10.77.0.99.
                Connect(main, "10.77.0.2")
                Disconnect(main)
                Assert.Equal("setup saved: remote 10.77.0.99:48630", LastLine("A"))

                main.MSNetworkSetup.PerformClick()
                ' The first group, 300, is above 255: the click clears the mask and searching
                ' stays enabled.
                main.mtbIPxPicoNew.Text = "300077000002"
                main.btnSetxPicoIP.PerformClick()
                Assert.False(main.mtbIPxPicoNew.MaskCompleted)
                Assert.True(main.btnSearchQualalio.Enabled)
                main.mtbIPxPicoNew.Text = "010077000002"
                Assert.True(main.btnSetxPicoIP.Enabled)
                ' Panel A logs an IP-SETUP only when bytes 14 and 15 match the last two bytes of
                ' its MAC, so this line shows that the packet named panel A. The search still
                ' lists two panels afterwards.
                main.btnSetxPicoIP.PerformClick()
                Assert.Equal("IP-SETUP: new address 10.77.0.2", LastLine("A"))
                Assert.Equal(2, main.lbQUALALIO.Items.Count)
            End Sub)
    End Sub

End Class
