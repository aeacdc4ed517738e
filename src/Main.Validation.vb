' Keeps one validity flag per settings entry in AllValid and decides from those flags, DSP and
' Connected whether btnSendSettings is offered for sending. Each KeyUp handler calls its Check_
' routine, which range-tests the entry, copies its text into a setting field and calls valid or
' notValid. Both of those rescan the masks and end in AllOK, which passes True or False to
' AppendButtons. Button6 runs a UDP exchange in which SetupSettings opens the shared client,
' ConvertandSendUDP sends each command and GetAnswer stores the reply in answer, so client must be
' open before any send.
Imports System.Text
Imports System.Net
Imports System.Net.Sockets
Imports System.Threading
Partial Public Class Main
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Preset mode for button 3 replaces the manual button, LED and direction entries with a preset
    ''' list. It writes fixed IDs so the send settings hold defined values while the entries are
    ''' hidden, and counts those IDs as valid.
    ''' </summary>
    Private Sub cbx3_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx3.CheckedChanged
        If cbx3.Checked = True Then
            mtbBtn3ID.Visible = False
            mtbLED3ID.Visible = False
            cbDirection3.Visible = False
            cbPreset3.Visible = True
            ' The connecting line's end point moves to 900 while the preset list is shown and back
            ' to 1100 when the manual entries return.
            LineShape2.X2 = 900
            cbPreset3.SelectedIndex = 0

            Button3Preset = "1"
            Button3ID = "0003"
            LED3ID = "0000"
            ' Flags 39 (button 3) and 34 (LED 3) are set directly rather than through valid, so no
            ' other flag is rescanned here.
            AllValid(39) = True
            AllValid(34) = True
        Else
            mtbBtn3ID.Visible = True
            mtbLED3ID.Visible = True
            cbDirection3.Visible = True
            cbPreset3.Visible = False
            LineShape2.X2 = 1100
            ' Leaving preset mode checks the entries again, so Button3ID, LED3ID and their flags
            ' follow what the text boxes show.
            Button3Preset = "0"
            Check_mtbBtn3ID()
            Check_mtbLED3ID()
        End If
        ' Runs after either branch so the send state follows the new flags. In the checked branch
        ' this is the only recompute, because valid and notValid are not called there.
        AllOK()
    End Sub

    ''' <summary>
    ''' Mirrors cbx3 for button 4, with fixed IDs "0004" and "0000", flags 40 (button 4) and 35 (LED
    ''' 4), and LineShape4 as the line that moves.
    ''' </summary>
    Private Sub cbx4_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbx4.CheckedChanged
        If cbx4.Checked = True Then
            mtbBtn4ID.Visible = False
            mtbLED4ID.Visible = False
            cbDirection4.Visible = False
            cbPreset4.Visible = True
            LineShape4.X2 = 900
            cbPreset4.SelectedIndex = 0

            Button4Preset = "1"
            Button4ID = "0004"
            LED4ID = "0000"
            AllValid(40) = True
            AllValid(35) = True
        Else
            mtbBtn4ID.Visible = True
            mtbLED4ID.Visible = True
            cbDirection4.Visible = True
            cbPreset4.Visible = False
            LineShape4.X2 = 1100
            ' Re-running both checks on leaving preset mode copies the text box values back into
            ' Button4ID and LED4ID and resets flags 40 and 35 from them.
            Button4Preset = "0"
            Check_mtbBtn4ID()
            Check_mtbLED4ID()
        End If
        AllOK()
    End Sub

    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click

        ' Runs synchronously in the click handler, so the form is blocked for at least 3 × 350 ms
        ' = 1050 ms of sleeps plus any receive time.
        SetupSettings()

    End Sub
    Private Sub SetupSettings()

        Dim splitString() As String
        ' GetAnswer passes this endpoint to Receive, which overwrites it with the endpoint of the
        ' sender of each datagram read.
        receivePoint = New IPEndPoint(IPAddress.Any, 48630)
        ' Binding the fixed port 48630 fails with a SocketException if another socket still holds
        ' it. The Close at the end releases it for the next call, also when a command fails.
        client = New UdpClient(48630)
        Try
            ' The three commands go out in this order, and each send waits 350 ms and reads
            ' replies before the next starts, so each command's reply is read before the following
            ' one is sent.
            ConvertandSendUDP(StartCommunication)
            ConvertandSendUDP(OpenSetup)
            ConvertandSendUDP(GetAll)
            ' answer is only replaced when a datagram arrived, so if none came after GetAll it
            ' still holds an earlier reply. Split on carriage return gives one element per line,
            ' e.g. "A" CR "B" CR gives "A", "B" and a trailing empty string.
            splitString = Split(answer, Chr(13))
        Finally
            client.Close()
        End Try
    End Sub
    ''' <summary>
    ''' Sends Data as one UDP datagram to IPQualalio on port 10001, ending in a carriage return,
    ''' then waits and reads the reply into answer. Data must be at most 100 characters, because
    ''' index 100 of the 101-byte buffer is the last slot and holds the terminator. Each character
    ''' must have a code below 256, or Convert.ToByte throws OverflowException. For "AB" the
    ''' datagram is 65, 66, 13.
    ''' </summary>
    Function ConvertandSendUDP(ByRef Data As String) As Byte()
        Dim strBuffer As Char()
        Dim bytSend As Byte()
        ' Indexes 0 to 100 are available, which sets the 100-character limit on Data.
        Dim bytDataSend(100) As Byte
        Dim a, i, leng As Integer
        leng = Data.Length
        ' i is the last character index; for empty Data it is -1, the loop does not run and the
        ' datagram is the single byte 13.
        i = leng - 1
        strBuffer = Data.ToCharArray()
        For a = 0 To i
            bytDataSend(a) = Convert.ToByte(strBuffer(a))
        Next
        ' The terminator goes right after the last character, at index leng.
        bytDataSend(leng) = 13
        ' ReDim with upper bound leng gives leng + 1 elements, e.g. 3 for "AB", which is exactly
        ' the characters plus the terminator.
        ReDim bytSend(leng)
        Array.Copy(bytDataSend, bytSend, leng + 1)
        client.Send(bytSend, bytSend.Length, IPQualalio, 10001)
        ' Gives the reply time to arrive before GetAnswer checks Available. GetAnswer does not
        ' wait, so a reply slower than 350 ms is not read by this call.
        Thread.Sleep(350)
        GetAnswer()
        ' Returns the exact bytes sent; SetupSettings ignores the result.
        Return bytSend
    End Function
    Sub GetAnswer()
        Dim result As [Byte]() ' Incoming data as bytes
        Dim a As Integer
        Dim AnswerPresent As Integer
        ' Available is the number of bytes queued on the socket. When it is zero the loop is
        ' skipped and answer keeps its previous value.
        a = client.Available
        While (a > 0) 'pakket ontvangen
            ' Each Receive returns one datagram, and the loop overwrites result each time, so only
            ' the last datagram queued is kept.
            result = client.Receive(receivePoint) 'Wachten op inkomend pakket
            AnswerPresent = 1
            a = client.Available
        End While
        ' AnswerPresent starts at 0 on each call, so answer is written only when this call read at
        ' least one datagram.
        If AnswerPresent = 1 Then
            answer = ASCIIBytesToString(result)
            AnswerPresent = 0
        End If
    End Sub
    ''' <summary>
    ''' Decodes the bytes as ASCII. Any byte above 0x7F becomes a question mark.
    ''' </summary>
    Private Function ASCIIBytesToString(ByVal bytes As [Byte]()) As String
        Return System.Text.Encoding.ASCII.GetString(bytes)
    End Function

    ''' <summary>
    ''' Clears flag Nr, then clears the flag of every entry whose mask is not complete. AllValid
    ''' index map: 0-15 fader max, 16-31 fader CID, 32-36 LED1-5, 37-41 button 1-5, 42 heartbeat. A
    ''' button or LED entry hidden by its preset checkbox keeps its flag, as the preset sets its ID.
    ''' </summary>
    Private Sub notValid(ByVal Nr As Integer)
        ' Nr is cleared even though its own mask is checked again below. This keeps the flag down
        ' after a Check_ routine empties an out-of-range entry.
        AllValid(Nr) = False
        ' Every entry is rescanned on each call, not just Nr, so a flag left set for a now
        ' incomplete entry is cleared here too.
        If (mtbF1max.MaskCompleted = False) Then
            AllValid(0) = False
        End If
        If (mtbF2max.MaskCompleted = False) Then
            AllValid(1) = False
        End If
        If (mtbF3max.MaskCompleted = False) Then
            AllValid(2) = False
        End If
        If (mtbF4max.MaskCompleted = False) Then
            AllValid(3) = False
        End If
        If (mtbF5max.MaskCompleted = False) Then
            AllValid(4) = False
        End If
        If (mtbF6max.MaskCompleted = False) Then
            AllValid(5) = False
        End If
        If (mtbF7max.MaskCompleted = False) Then
            AllValid(6) = False
        End If
        If (mtbF8max.MaskCompleted = False) Then
            AllValid(7) = False
        End If
        If (mtbF9max.MaskCompleted = False) Then
            AllValid(8) = False
        End If
        If (mtbF10max.MaskCompleted = False) Then
            AllValid(9) = False
        End If
        If (mtbF11max.MaskCompleted = False) Then
            AllValid(10) = False
        End If
        If (mtbF12max.MaskCompleted = False) Then
            AllValid(11) = False
        End If
        If (mtbF13max.MaskCompleted = False) Then
            AllValid(12) = False
        End If
        If (mtbF14max.MaskCompleted = False) Then
            AllValid(13) = False
        End If
        If (mtbF15max.MaskCompleted = False) Then
            AllValid(14) = False
        End If
        If (mtbF16max.MaskCompleted = False) Then
            AllValid(15) = False
        End If

        If (mtbF1CID.MaskCompleted = False) Then
            AllValid(16) = False
        End If
        If (mtbF2CID.MaskCompleted = False) Then
            AllValid(17) = False
        End If
        If (mtbF3CID.MaskCompleted = False) Then
            AllValid(18) = False
        End If
        If (mtbF4CID.MaskCompleted = False) Then
            AllValid(19) = False
        End If
        If (mtbF5CID.MaskCompleted = False) Then
            AllValid(20) = False
        End If
        If (mtbF6CID.MaskCompleted = False) Then
            AllValid(21) = False
        End If
        If (mtbF7CID.MaskCompleted = False) Then
            AllValid(22) = False
        End If
        If (mtbF8CID.MaskCompleted = False) Then
            AllValid(23) = False
        End If
        If (mtbF9CID.MaskCompleted = False) Then
            AllValid(24) = False
        End If
        If (mtbF10CID.MaskCompleted = False) Then
            AllValid(25) = False
        End If
        If (mtbF11CID.MaskCompleted = False) Then
            AllValid(26) = False
        End If
        If (mtbF12CID.MaskCompleted = False) Then
            AllValid(27) = False
        End If
        If (mtbF13CID.MaskCompleted = False) Then
            AllValid(28) = False
        End If
        If (mtbF14CID.MaskCompleted = False) Then
            AllValid(29) = False
        End If
        If (mtbF15CID.MaskCompleted = False) Then
            AllValid(30) = False
        End If
        If (mtbF16CID.MaskCompleted = False) Then
            AllValid(31) = False
        End If

        ' And evaluates both sides. An LED or button entry is marked invalid only when its mask is
        ' incomplete and its preset checkbox is unchecked, so hidden preset entries keep the True
        ' set by the checkbox handler.
        If (mtbLED1ID.MaskCompleted = False And cbx1.Checked = False) Then
            AllValid(32) = False
        End If
        If (mtbLED2ID.MaskCompleted = False And cbx2.Checked = False) Then
            AllValid(33) = False
        End If
        If (mtbLED3ID.MaskCompleted = False And cbx3.Checked = False) Then
            AllValid(34) = False
        End If
        If (mtbLED4ID.MaskCompleted = False And cbx4.Checked = False) Then
            AllValid(35) = False
        End If
        ' Entry 5 has no preset condition, so an incomplete LED 5 mask always clears flag 36.
        If (mtbLED5ID.MaskCompleted = False) Then
            AllValid(36) = False
        End If

        If (mtbBtn1ID.MaskCompleted = False And cbx1.Checked = False) Then
            AllValid(37) = False
        End If
        If (mtbBtn2ID.MaskCompleted = False And cbx2.Checked = False) Then
            AllValid(38) = False
        End If
        If (mtbBtn3ID.MaskCompleted = False And cbx3.Checked = False) Then
            AllValid(39) = False
        End If
        If (mtbBtn4ID.MaskCompleted = False And cbx4.Checked = False) Then
            AllValid(40) = False
        End If
        If (mtbBtn5ID.MaskCompleted = False) Then
            AllValid(41) = False
        End If
        If (mtbHeartbeat.MaskCompleted = False) Then
            AllValid(42) = False
        End If
        ' Recomputes the send state after the flags change.
        AllOK()
    End Sub
    
    Private Sub valid(ByVal Nr As Integer)
        ' Sets flag Nr, then rescans every mask. A complete mask alone sets a flag here, while the
        ' range test in the Check_ routines applies only to the entry being edited.
        AllValid(Nr) = True
        If (mtbF1max.MaskCompleted = True) Then
            AllValid(0) = True
        End If
        If (mtbF2max.MaskCompleted = True) Then
            AllValid(1) = True
        End If
        If (mtbF3max.MaskCompleted = True) Then
            AllValid(2) = True
        End If
        If (mtbF4max.MaskCompleted = True) Then
            AllValid(3) = True
        End If
        If (mtbF5max.MaskCompleted = True) Then
            AllValid(4) = True
        End If
        If (mtbF6max.MaskCompleted = True) Then
            AllValid(5) = True
        End If
        If (mtbF7max.MaskCompleted = True) Then
            AllValid(6) = True
        End If
        If (mtbF8max.MaskCompleted = True) Then
            AllValid(7) = True
        End If
        If (mtbF9max.MaskCompleted = True) Then
            AllValid(8) = True
        End If
        If (mtbF10max.MaskCompleted = True) Then
            AllValid(9) = True
        End If
        If (mtbF11max.MaskCompleted = True) Then
            AllValid(10) = True
        End If
        If (mtbF12max.MaskCompleted = True) Then
            AllValid(11) = True
        End If
        If (mtbF13max.MaskCompleted = True) Then
            AllValid(12) = True
        End If
        If (mtbF14max.MaskCompleted = True) Then
            AllValid(13) = True
        End If
        If (mtbF15max.MaskCompleted = True) Then
            AllValid(14) = True
        End If
        If (mtbF16max.MaskCompleted = True) Then
            AllValid(15) = True
        End If


        If (mtbF1CID.MaskCompleted = True) Then
            AllValid(16) = True
        End If
        If (mtbF2CID.MaskCompleted = True) Then
            AllValid(17) = True
        End If
        If (mtbF3CID.MaskCompleted = True) Then
            AllValid(18) = True
        End If
        If (mtbF4CID.MaskCompleted = True) Then
            AllValid(19) = True
        End If
        If (mtbF5CID.MaskCompleted = True) Then
            AllValid(20) = True
        End If
        If (mtbF6CID.MaskCompleted = True) Then
            AllValid(21) = True
        End If
        If (mtbF7CID.MaskCompleted = True) Then
            AllValid(22) = True
        End If
        If (mtbF8CID.MaskCompleted = True) Then
            AllValid(23) = True
        End If
        If (mtbF9CID.MaskCompleted = True) Then
            AllValid(24) = True
        End If
        If (mtbF10CID.MaskCompleted = True) Then
            AllValid(25) = True
        End If
        If (mtbF11CID.MaskCompleted = True) Then
            AllValid(26) = True
        End If
        If (mtbF12CID.MaskCompleted = True) Then
            AllValid(27) = True
        End If
        If (mtbF13CID.MaskCompleted = True) Then
            AllValid(28) = True
        End If
        If (mtbF14CID.MaskCompleted = True) Then
            AllValid(29) = True
        End If
        If (mtbF15CID.MaskCompleted = True) Then
            AllValid(30) = True
        End If
        If (mtbF16CID.MaskCompleted = True) Then
            AllValid(31) = True
        End If

        ' Unlike notValid, LED and button flags have no preset condition here. In preset mode
        ' those flags are already True, so a complete or incomplete hidden mask does not lower
        ' them in this routine.
        If (mtbLED1ID.MaskCompleted = True) Then
            AllValid(32) = True
        End If
        If (mtbLED2ID.MaskCompleted = True) Then
            AllValid(33) = True
        End If
        If (mtbLED3ID.MaskCompleted = True) Then
            AllValid(34) = True
        End If
        If (mtbLED4ID.MaskCompleted = True) Then
            AllValid(35) = True
        End If
        If (mtbLED5ID.MaskCompleted = True) Then
            AllValid(36) = True
        End If

        If (mtbBtn1ID.MaskCompleted = True) Then
            AllValid(37) = True
        End If
        If (mtbBtn2ID.MaskCompleted = True) Then
            AllValid(38) = True
        End If
        If (mtbBtn3ID.MaskCompleted = True) Then
            AllValid(39) = True
        End If
        If (mtbBtn4ID.MaskCompleted = True) Then
            AllValid(40) = True
        End If
        If (mtbBtn5ID.MaskCompleted = True) Then
            AllValid(41) = True
        End If
        If (mtbHeartbeat.MaskCompleted = True) Then
            AllValid(42) = True
        End If
        ' Recomputes the send state after the flags change.
        AllOK()
    End Sub
    Private Sub AllOK()
        ' OK is used as a counter: one "1" is appended per set flag, so its length is the number
        ' of set flags in the range scanned.
        Dim OK As String = ""
        Dim i As Integer
        ' With DSP other than "1" nothing is called, so the send state stays as it was. Flags 0 to
        ' 15 (fader max) are never read in this routine, so those entries do not affect it.
        If DSP = "1" Then
            ' Unchecked faderbank means only faders 1 to 8 count, i.e. CID flags 16 to 23.
            If cbFaderbank.Checked = False Then
                For i = 16 To 23
                    If AllValid(i) Then
                        OK = OK + "1"
                    End If
                Next

                ' All eight must be set, e.g. with seven of flags 16 to 23 set OK is "1111111",
                ' its length is 7 and False is passed.
                If OK.Length >= 8 And Connected = True Then
                    OK = ""
                    ' OK is reset, then the ten LED and button flags 32 to 41 are counted
                    ' together.
                    For i = 32 To 41
                        If AllValid(i) Then
                            OK = OK + "1"
                        End If
                    Next

                    If OK.Length >= 10 And Connected = True Then
                        ' The heartbeat flag 42 is only required when cbHeartbeat is checked;
                        ' otherwise the ten LED and button flags are enough.
                        If cbHeartbeat.Checked = True Then
                            If AllValid(42) Then
                                AppendButtons(btnSendSettings, True)
                            Else
                                AppendButtons(btnSendSettings, False)
                            End If
                        Else
                            AppendButtons(btnSendSettings, True)
                        End If
                    Else
                        AppendButtons(btnSendSettings, False)
                    End If

                Else

                    AppendButtons(btnSendSettings, False)
                End If
            Else
                ' With the faderbank checked, all sixteen CID flags 16 to 31 must be set.
                For i = 16 To 31

                    If AllValid(i) Then
                        OK = OK + "1"
                    End If
                Next
                If OK.Length >= 16 And Connected = True Then
                    OK = ""
                    ' Both loops together count the same ten flags 32 to 41 as the single loop in
                    ' the other branch.
                    For i = 32 To 36
                        If AllValid(i) Then
                            OK = OK + "1"
                        End If
                    Next
                    For i = 37 To 41
                        If AllValid(i) Then
                            OK = OK + "1"
                        End If
                    Next
                    ' Ten means every LED and button flag is set; the heartbeat rule that follows
                    ' matches the other branch.
                    If OK.Length >= 10 And Connected = True Then
                        If cbHeartbeat.Checked = True Then
                            If AllValid(42) Then
                                AppendButtons(btnSendSettings, True)
                            Else
                                AppendButtons(btnSendSettings, False)
                            End If
                        Else
                            AppendButtons(btnSendSettings, True)
                        End If
                    Else
                        AppendButtons(btnSendSettings, False)
                    End If
                Else
                    AppendButtons(btnSendSettings, False)
                End If

            End If
        End If
    End Sub

    ''' <summary>
    ''' Runs on every key release, so validation happens while typing and a partly filled entry is
    ''' marked invalid until its mask is complete.
    ''' </summary>
    Private Sub mtbF1max_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF1max.KeyUp
        Check_mtbF1max()
    End Sub
    ''' <summary>
    ''' Fader n max maps to flag n - 1. A complete entry must lie in 0 to 65535, e.g. 65536 fails
    ''' the upper bound.
    ''' </summary>
    Private Sub Check_mtbF1max()
        If (mtbF1max.MaskCompleted = True) Then
            ' Convert.ToInt32 throws FormatException if the complete text is not an integer
            ' string.
            If ((Convert.ToInt32(mtbF1max.Text) <= 65535 And Convert.ToInt32(mtbF1max.Text) >= 0)) Then
                ' The setting is stored as the entry's text, not as the parsed number.
                Fader1max = mtbF1max.Text
                valid(0)
            Else
                ' Emptying the entry makes its mask incomplete, so the rescan in notValid also
                ' keeps flag 0 down.
                mtbF1max.Text = ""
                notValid(0)

            End If

        Else
            notValid(0)
        End If
    End Sub
    Private Sub mtbF2max_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF2max.KeyUp
        Check_mtbF2max()
    End Sub
    ''' <summary>
    ''' Same as fader 1 with flag 1; faders 3 to 8 below follow the same pattern with flags 2 to 7.
    ''' </summary>
    Private Sub Check_mtbF2max()
        If (mtbF2max.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF2max.Text) <= 65535 And Convert.ToInt32(mtbF2max.Text) >= 0)) Then
                Fader2max = mtbF2max.Text
                valid(1)
            Else
                mtbF2max.Text = ""
                notValid(1)

            End If

        Else
            notValid(1)

        End If
    End Sub
    Private Sub mtbF3max_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF3max.KeyUp
        Check_mtbF3max()
    End Sub
    Private Sub Check_mtbF3max()
        If (mtbF3max.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF3max.Text) <= 65535 And Convert.ToInt32(mtbF3max.Text) >= 0)) Then
                Fader3max = mtbF3max.Text
                valid(2)
            Else
                mtbF3max.Text = ""
                notValid(2)

            End If

        Else
            notValid(2)

        End If
    End Sub
    Private Sub mtbF4max_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF4max.KeyUp
        Check_mtbF4max()
    End Sub
    Private Sub Check_mtbF4max()
        If (mtbF4max.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF4max.Text) <= 65535 And Convert.ToInt32(mtbF4max.Text) >= 0)) Then
                Fader4max = mtbF4max.Text
                valid(3)
            Else
                mtbF4max.Text = ""
                notValid(3)

            End If

        Else
            notValid(3)

        End If
    End Sub
    Private Sub mtbF5max_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF5max.KeyUp
        Check_mtbF5max()
    End Sub
    Private Sub Check_mtbF5max()
        If (mtbF5max.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF5max.Text) <= 65535 And Convert.ToInt32(mtbF5max.Text) >= 0)) Then
                Fader5max = mtbF5max.Text
                valid(4)
            Else
                mtbF5max.Text = ""
                notValid(4)

            End If

        Else
            notValid(4)

        End If
    End Sub
    Private Sub mtbF6max_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF6max.KeyUp
        Check_mtbF6max()
    End Sub
    Private Sub Check_mtbF6max()
        If (mtbF6max.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF6max.Text) <= 65535 And Convert.ToInt32(mtbF6max.Text) >= 0)) Then
                Fader6max = mtbF6max.Text
                valid(5)
            Else
                mtbF6max.Text = ""
                notValid(5)

            End If

        Else
            notValid(5)

        End If
    End Sub
    Private Sub mtbF7max_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF7max.KeyUp
        Check_mtbF7max()
    End Sub
    Private Sub Check_mtbF7max()
        If (mtbF7max.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF7max.Text) <= 65535 And Convert.ToInt32(mtbF7max.Text) >= 0)) Then
                Fader7max = mtbF7max.Text
                valid(6)
            Else
                mtbF7max.Text = ""
                notValid(6)

            End If

        Else
            notValid(6)

        End If
    End Sub
    Private Sub mtbF8max_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF8max.KeyUp
        Check_mtbF8max()
    End Sub
    Private Sub Check_mtbF8max()
        If (mtbF8max.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF8max.Text) <= 65535 And Convert.ToInt32(mtbF8max.Text) >= 0)) Then
                Fader8max = mtbF8max.Text
                valid(7)
            Else
                mtbF8max.Text = ""
                notValid(7)

            End If

        Else
            notValid(7)

        End If
    End Sub


    Private Sub mtbF1CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF1CID.KeyUp
        Check_mtbF1CID()
    End Sub
    ''' <summary>
    ''' Fader n CID maps to flag 15 + n and must lie in 0 to 9999. The text goes into Fader1, which
    ''' feeds the fader count in AllOK.
    ''' </summary>
    Private Sub Check_mtbF1CID()
        If (mtbF1CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF1CID.Text) <= 9999 And Convert.ToInt32(mtbF1CID.Text) >= 0)) Then
                Fader1 = mtbF1CID.Text
                valid(16)
            Else
                mtbF1CID.Text = ""
                notValid(16)

            End If

        Else
            notValid(16)

        End If
    End Sub
    Private Sub mtbF2CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF2CID.KeyUp
        Check_mtbF2CID()
    End Sub
    ''' <summary>
    ''' Same pattern for fader 2 with flag 17; faders 3 to 8 use flags 18 to 23, the eight flags
    ''' AllOK needs when the faderbank is unchecked.
    ''' </summary>
    Private Sub Check_mtbF2CID()
        If (mtbF2CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF2CID.Text) <= 9999 And Convert.ToInt32(mtbF2CID.Text) >= 0)) Then
                Fader2 = mtbF2CID.Text
                valid(17)
            Else
                mtbF2CID.Text = ""
                notValid(17)

            End If

        Else
            notValid(17)

        End If
    End Sub
    Private Sub mtbF3CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF3CID.KeyUp
        Check_mtbF3CID()
    End Sub
    Private Sub Check_mtbF3CID()
        If (mtbF3CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF3CID.Text) <= 9999 And Convert.ToInt32(mtbF3CID.Text) >= 0)) Then
                Fader3 = mtbF3CID.Text
                valid(18)
            Else
                mtbF3CID.Text = ""
                notValid(18)

            End If

        Else
            notValid(18)

        End If
    End Sub
    Private Sub mtbF4CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF4CID.KeyUp
        Check_mtbF4CID()
    End Sub
    Private Sub Check_mtbF4CID()
        If (mtbF4CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF4CID.Text) <= 9999 And Convert.ToInt32(mtbF4CID.Text) >= 0)) Then
                Fader4 = mtbF4CID.Text
                valid(19)
            Else
                mtbF4CID.Text = ""
                notValid(19)

            End If

        Else
            notValid(19)

        End If
    End Sub
    Private Sub mtbF5CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF5CID.KeyUp
        Check_mtbF5CID()
    End Sub
    Private Sub Check_mtbF5CID()
        If (mtbF5CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF5CID.Text) <= 9999 And Convert.ToInt32(mtbF5CID.Text) >= 0)) Then
                Fader5 = mtbF5CID.Text
                valid(20)
            Else
                mtbF5CID.Text = ""
                notValid(20)

            End If

        Else
            notValid(20)

        End If
    End Sub
    Private Sub mtbF6CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF6CID.KeyUp
        Check_mtbF6CID()
    End Sub
    Private Sub Check_mtbF6CID()
        If (mtbF6CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF6CID.Text) <= 9999 And Convert.ToInt32(mtbF6CID.Text) >= 0)) Then
                Fader6 = mtbF6CID.Text
                valid(21)
            Else
                mtbF6CID.Text = ""
                notValid(21)

            End If

        Else
            notValid(21)

        End If
    End Sub
    Private Sub mtbF7CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF7CID.KeyUp
        Check_mtbF7CID()
    End Sub
    Private Sub Check_mtbF7CID()
        If (mtbF7CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF7CID.Text) <= 9999 And Convert.ToInt32(mtbF7CID.Text) >= 0)) Then
                Fader7 = mtbF7CID.Text
                valid(22)
            Else
                mtbF7CID.Text = ""
                notValid(22)

            End If

        Else
            notValid(22)

        End If
    End Sub
    Private Sub mtbF8CID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbF8CID.KeyUp
        Check_mtbF8CID()
    End Sub
    Private Sub Check_mtbF8CID()
        If (mtbF8CID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbF8CID.Text) <= 9999 And Convert.ToInt32(mtbF8CID.Text) >= 0)) Then
                Fader8 = mtbF8CID.Text
                valid(23)
            Else
                mtbF8CID.Text = ""
                notValid(23)

            End If

        Else
            notValid(23)

        End If
    End Sub


    Private Sub mtbLED1ID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbLED1ID.KeyUp
        Check_mtbLED1ID()
    End Sub
    ''' <summary>
    ''' LED n maps to flag 31 + n and must lie in 0 to 9999. A valid entry copies its text into
    ''' LED1ID.
    ''' </summary>
    Private Sub Check_mtbLED1ID()
        If (mtbLED1ID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbLED1ID.Text) <= 9999 And Convert.ToInt32(mtbLED1ID.Text) >= 0)) Then
                LED1ID = mtbLED1ID.Text
                valid(32)
            Else
                mtbLED1ID.Text = ""
                notValid(32)

            End If

        Else
            notValid(32)

        End If
    End Sub
    Private Sub mtbLED2ID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbLED2ID.KeyUp
        Check_mtbLED2ID()
    End Sub
    Private Sub Check_mtbLED2ID()
        If (mtbLED2ID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbLED2ID.Text) <= 9999 And Convert.ToInt32(mtbLED2ID.Text) >= 0)) Then
                LED2ID = mtbLED2ID.Text
                valid(33)
            Else
                mtbLED2ID.Text = ""
                notValid(33)

            End If

        Else
            notValid(33)
        End If
    End Sub
    Private Sub mtbLED3ID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbLED3ID.KeyUp
        Check_mtbLED3ID()
    End Sub
    ''' <summary>
    ''' Also called when cbx3 is unchecked, which makes LED3ID follow the text box again in place of
    ''' the preset value "0000".
    ''' </summary>
    Private Sub Check_mtbLED3ID()
        If (mtbLED3ID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbLED3ID.Text) <= 9999 And Convert.ToInt32(mtbLED3ID.Text) >= 0)) Then
                LED3ID = mtbLED3ID.Text
                valid(34)
            Else
                mtbLED3ID.Text = ""
                notValid(34)

            End If

        Else
            notValid(34)

        End If
    End Sub

    Private Sub mtbLED4ID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbLED4ID.KeyUp
        Check_mtbLED4ID()
    End Sub
    ''' <summary>
    ''' Also called when cbx4 is unchecked, replacing the preset LED4ID with the text box value.
    ''' </summary>
    Private Sub Check_mtbLED4ID()
        If (mtbLED4ID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbLED4ID.Text) <= 9999 And Convert.ToInt32(mtbLED4ID.Text) >= 0)) Then
                LED4ID = mtbLED4ID.Text
                valid(35)
            Else
                mtbLED4ID.Text = ""
                notValid(35)

            End If

        Else
            notValid(35)

        End If
    End Sub

    Private Sub mtbBtn1ID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbBtn1ID.KeyUp
        Check_mtbBtn1ID()
    End Sub
    ''' <summary>
    ''' Button n maps to flag 36 + n and must lie in 0 to 9999. A valid entry copies its text into
    ''' Button1ID.
    ''' </summary>
    Private Sub Check_mtbBtn1ID()
        If (mtbBtn1ID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbBtn1ID.Text) <= 9999 And Convert.ToInt32(mtbBtn1ID.Text) >= 0)) Then
                Button1ID = mtbBtn1ID.Text
                valid(37)
            Else
                mtbBtn1ID.Text = ""
                notValid(37)

            End If

        Else
            notValid(37)

        End If
    End Sub
    Private Sub mtbBtn2ID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbBtn2ID.KeyUp
        Check_mtbBtn2ID()
    End Sub
    Private Sub Check_mtbBtn2ID()
        If (mtbBtn2ID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbBtn2ID.Text) <= 9999 And Convert.ToInt32(mtbBtn2ID.Text) >= 0)) Then
                Button2ID = mtbBtn2ID.Text
                valid(38)
            Else
                mtbBtn2ID.Text = ""
                notValid(38)

            End If

        Else
            notValid(38)

        End If
    End Sub

    Private Sub mtbBtn3ID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbBtn3ID.KeyUp
        Check_mtbBtn3ID()
    End Sub
    ''' <summary>
    ''' Also called when cbx3 is unchecked, replacing the preset Button3ID "0003" with the text box
    ''' value.
    ''' </summary>
    Private Sub Check_mtbBtn3ID()
        If (mtbBtn3ID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbBtn3ID.Text) <= 9999 And Convert.ToInt32(mtbBtn3ID.Text) >= 0)) Then
                Button3ID = mtbBtn3ID.Text
                valid(39)
            Else
                mtbBtn3ID.Text = ""
                notValid(39)

            End If

        Else
            notValid(39)
        End If
    End Sub


    Private Sub mtbBtn4ID_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mtbBtn4ID.KeyUp
        Check_mtbBtn4ID()
    End Sub
    ''' <summary>
    ''' Also called when cbx4 is unchecked, replacing the preset Button4ID "0004" with the text box
    ''' value.
    ''' </summary>
    Private Sub Check_mtbBtn4ID()
        If (mtbBtn4ID.MaskCompleted = True) Then
            If ((Convert.ToInt32(mtbBtn4ID.Text) <= 9999 And Convert.ToInt32(mtbBtn4ID.Text) >= 0)) Then
                Button4ID = mtbBtn4ID.Text
                valid(40)
            Else
                mtbBtn4ID.Text = ""
                notValid(40)

            End If

        Else
            notValid(40)
        End If
    End Sub

    Private Sub lbNetworkAdapter_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lbNetworkAdapter.SelectedIndexChanged

        ' The selected list entry becomes IP.
        IP = lbNetworkAdapter.SelectedItem
        ' An empty selection changes nothing, and btnConnect is never disabled in this handler.
        If IP = "" Then

        Else
            ' IPSelected is set for any non-empty selection, even when Connect stays disabled
            ' because IPQualalio is empty.
            IPSelected = True
            ' Connect is only enabled once IPQualalio, the address commands are sent to, is
            ' non-empty.
            If IPQualalio = "" Then
            Else

                IPSelected = True
                btnConnect.Enabled = True


            End If
        End If
       
    End Sub

   
    Private Sub lbNetworkAdapter_DrawItem(ByVal sender As Object, ByVal e As System.Windows.Forms.DrawItemEventArgs) Handles lbNetworkAdapter.DrawItem
        ' The list is owner-drawn, so this handler paints every item: background, optional
        ' selection fill, text and focus rectangle, in that order.
        e.DrawBackground()

        ' State is a bit set, so the Selected bit is masked out rather than compared to the whole
        ' value.
        If (e.State And System.Windows.Forms.DrawItemState.Selected) = System.Windows.Forms.DrawItemState.Selected Then
            ' FromArgb with three arguments gives an opaque colour, which covers the default
            ' selection background drawn just before.
            Using brush As New System.Drawing.SolidBrush(System.Drawing.Color.FromArgb(0, 97, 125))
                e.Graphics.FillRectangle(brush, e.Bounds)
            End Using
        End If

        Using brush As New System.Drawing.SolidBrush(e.ForeColor)
            ' Index is -1 when there is no item to draw, e.g. for an empty list, and then no text
            ' is drawn.
            If e.Index <> -1 Then
                e.Graphics.DrawString(lbNetworkAdapter.GetItemText(lbNetworkAdapter.Items(e.Index)), e.Font, brush, e.Bounds)
            End If
        End Using

        ' Drawn last so the focus outline sits on top of the fill and the text.
        e.DrawFocusRectangle()
    End Sub

End Class
