' Turns a set of text lines into fader, button, LED, heartbeat and fader-bank IDs, keeps them in
' the form's fields and shows them in check boxes and masked text boxes. SettingAuswerten does all
' the parsing first and then writes each control through the Append helpers. Each helper hands the
' write to the control's own thread with a synchronous Invoke, so SettingAuswerten may be called
' from any thread. DSPSystem chooses an entry in cbSymetrixDSP through the same helpers, and
' ButtonBlock and LEDBlock only map a digit string to a local number.
Partial Public Class Main
    Inherits System.Windows.Forms.Form

#Region "PDF Settings Auswerten"

    'Variables


    ''' <summary>
    ''' Reads Settings(0) to Settings(27) in a fixed order: 0 to 15 are faders F1 to F16, 16 to 20
    ''' are buttons B1 to B5, 21 to 25 are LEDs L1 to L5, 26 is the heartbeat and 27 is the fader
    ''' bank. An array with fewer than 28 lines throws IndexOutOfRangeException. The parsed values
    ''' stay in the class fields after the call, and True is returned.
    ''' </summary>
    Public Function SettingAuswerten(ByVal Settings As String()) As Boolean

        'Local Variables
        Dim HBEnable, FBEnable As Boolean

        'Begin Function
        Dim Nr As Integer = InStr(Settings(0), "F1")
        ' InStr counts from 1 and Substring from 0, so Nr + 1 starts just after the two-character
        ' tag. For "F10123", InStr gives 1 and Substring(2, 4) gives "0123". If the tag is
        ' missing, InStr returns 0 and the read starts at the second character. A line shorter
        ' than Nr + 5 characters throws ArgumentOutOfRangeException.
        Fader1 = Settings(0).Substring(Nr + 1, 4)
        ' Stripping "?" and the carriage return leaves only the digits of a padded field, so "12?"
        ' followed by a carriage return becomes "12".
        Fader1 = Replace(Fader1, "?", "")
        Fader1 = Replace(Fader1, Chr(13), "")
        Nr = InStr(Settings(1), "F2")
        Fader2 = Settings(1).Substring(Nr + 1, 4)
        Fader2 = Replace(Fader2, "?", "")
        Fader2 = Replace(Fader2, Chr(13), "")
        Nr = InStr(Settings(2), "F3")
        Fader3 = Settings(2).Substring(Nr + 1, 4)
        Fader3 = Replace(Fader3, "?", "")
        Fader3 = Replace(Fader3, Chr(13), "")
        Nr = InStr(Settings(3), "F4")
        Fader4 = Settings(3).Substring(Nr + 1, 4)
        Fader4 = Replace(Fader4, "?", "")
        Fader4 = Replace(Fader4, Chr(13), "")
        Nr = InStr(Settings(4), "F5")
        Fader5 = Settings(4).Substring(Nr + 1, 4)
        Fader5 = Replace(Fader5, "?", "")
        Fader5 = Replace(Fader5, Chr(13), "")
        Nr = InStr(Settings(5), "F6")
        Fader6 = Settings(5).Substring(Nr + 1, 4)
        Fader6 = Replace(Fader6, "?", "")
        Fader6 = Replace(Fader6, Chr(13), "")
        Nr = InStr(Settings(6), "F7")
        Fader7 = Settings(6).Substring(Nr + 1, 4)
        Fader7 = Replace(Fader7, "?", "")
        Fader7 = Replace(Fader7, Chr(13), "")
        Nr = InStr(Settings(7), "F8")
        Fader8 = Settings(7).Substring(Nr + 1, 4)
        Fader8 = Replace(Fader8, "?", "")
        Fader8 = Replace(Fader8, Chr(13), "")
        Nr = InStr(Settings(8), "F9")
        Fader9 = Settings(8).Substring(Nr + 1, 4)
        Fader9 = Replace(Fader9, "?", "")
        Fader9 = Replace(Fader9, Chr(13), "")
        Nr = InStr(Settings(9), "F10")
        ' The three-character tags F10 to F16 need Nr + 2 to skip the whole tag. "F10" at the
        ' start of a line gives Nr = 1, so the ID is read from index 3.
        Fader10 = Settings(9).Substring(Nr + 2, 4)
        Fader10 = Replace(Fader10, "?", "")
        Fader10 = Replace(Fader10, Chr(13), "")
        Nr = InStr(Settings(10), "F11")
        Fader11 = Settings(10).Substring(Nr + 2, 4)
        Fader11 = Replace(Fader11, "?", "")
        Fader11 = Replace(Fader11, Chr(13), "")
        Nr = InStr(Settings(11), "F12")
        Fader12 = Settings(11).Substring(Nr + 2, 4)
        Fader12 = Replace(Fader12, "?", "")
        Fader12 = Replace(Fader12, Chr(13), "")
        Nr = InStr(Settings(12), "F13")
        Fader13 = Settings(12).Substring(Nr + 2, 4)
        Fader13 = Replace(Fader13, "?", "")
        Fader13 = Replace(Fader13, Chr(13), "")
        Nr = InStr(Settings(13), "F14")
        Fader14 = Settings(13).Substring(Nr + 2, 4)
        Fader14 = Replace(Fader14, "?", "")
        Fader14 = Replace(Fader14, Chr(13), "")
        Nr = InStr(Settings(14), "F15")
        Fader15 = Settings(14).Substring(Nr + 2, 4)
        Fader15 = Replace(Fader15, "?", "")
        Fader15 = Replace(Fader15, Chr(13), "")
        Nr = InStr(Settings(15), "F16")
        Fader16 = Settings(15).Substring(Nr + 2, 4)
        Fader16 = Replace(Fader16, "?", "")
        Fader16 = Replace(Fader16, Chr(13), "")
        Nr = InStr(Settings(16), "B1")
        ' Button tags are two characters long, so they use the same Nr + 1 offset and
        ' four-character width as F1 to F9.
        Button1ID = Settings(16).Substring(Nr + 1, 4)
        Button1ID = Replace(Button1ID, "?", "")
        Button1ID = Replace(Button1ID, Chr(13), "")
        Nr = InStr(Settings(17), "B2")
        Button2ID = Settings(17).Substring(Nr + 1, 4)
        Button2ID = Replace(Button2ID, "?", "")
        Button2ID = Replace(Button2ID, Chr(13), "")
        Nr = InStr(Settings(18), "B3")
        Button3ID = Settings(18).Substring(Nr + 1, 4)
        Button3ID = Replace(Button3ID, "?", "")
        Button3ID = Replace(Button3ID, Chr(13), "")
        Nr = InStr(Settings(19), "B4")
        Button4ID = Settings(19).Substring(Nr + 1, 4)
        Button4ID = Replace(Button4ID, "?", "")
        Button4ID = Replace(Button4ID, Chr(13), "")
        Nr = InStr(Settings(20), "B5")
        Button5ID = Settings(20).Substring(Nr + 1, 4)
        Button5ID = Replace(Button5ID, "?", "")
        Button5ID = Replace(Button5ID, Chr(13), "")
        Nr = InStr(Settings(21), "L1")
        ' LED lines have no fixed width, so everything after the tag is taken. Then every "-49",
        ' "?" and carriage return is cut out. For "L1-49?" this leaves an empty ID, which later
        ' falls back to "0000".
        LED1ID = Settings(21).Substring(Nr + 1)
        LED1ID = Replace(LED1ID, "-49", "")
        LED1ID = Replace(LED1ID, "?", "")
        LED1ID = Replace(LED1ID, Chr(13), "")
        Nr = InStr(Settings(22), "L2")
        LED2ID = Settings(22).Substring(Nr + 1)
        LED2ID = Replace(LED2ID, "-49", "")
        LED2ID = Replace(LED2ID, "?", "")
        LED2ID = Replace(LED2ID, Chr(13), "")
        Nr = InStr(Settings(23), "L3")
        LED3ID = Settings(23).Substring(Nr + 1)
        LED3ID = Replace(LED3ID, "-49", "")
        LED3ID = Replace(LED3ID, "?", "")
        LED3ID = Replace(LED3ID, Chr(13), "")
        Nr = InStr(Settings(24), "L4")
        LED4ID = Settings(24).Substring(Nr + 1)
        LED4ID = Replace(LED4ID, "-49", "")
        LED4ID = Replace(LED4ID, "?", "")
        LED4ID = Replace(LED4ID, Chr(13), "")
        Nr = InStr(Settings(25), "L5")
        LED5ID = Settings(25).Substring(Nr + 1)
        LED5ID = Replace(LED5ID, "-49", "")
        LED5ID = Replace(LED5ID, "?", "")
        LED5ID = Replace(LED5ID, Chr(13), "")

        'Heartbeat
        Nr = InStr(Settings(26), "H")
        ' Because "H" is one character, the 1-based Nr is also the 0-based index just after it, so
        ' the two characters after H form the flag. For "H491234", InStr gives 1 and Heartbeat
        ' becomes "49". A line with fewer than two characters after H throws.
        Heartbeat = Settings(26).Substring(Nr, 2)
        If Heartbeat = "2" Then
            HBEnable = False
        ElseIf Heartbeat = "48" Then
            HBEnable = False
        ElseIf Heartbeat = "49" Then
            ' Only "49" turns the heartbeat on. Every other value leaves HBEnable at its default
            ' of False.
            HBEnable = True
        End If

        If HBEnable = True Then
            ' The ID is the four characters after the two flag characters, so "H491234" yields
            ' "1234". This read happens only when the flag enabled the heartbeat, so a shorter
            ' line is accepted when the heartbeat is off.
            HeartbeatID = Settings(26).Substring(Nr + 2, 4)
        Else
            HeartbeatID = ""
        End If

        ' Removes a carriage return that ends up inside the four-character ID.
        HeartbeatID = Replace(HeartbeatID, Chr(13), "")

        'change Checkboxes
        ' The heartbeat controls are always written, so a disabled heartbeat clears an earlier
        ' tick and ID. Replace above turns an empty ID into Nothing, which the box is not given.
        AppendCheckBoxes(cbHeartbeat, HBEnable)
        AppendMaskedTextBoxes(mtbHeartbeat, If(HeartbeatID, ""))

        'Faderbank
        Nr = InStr(Settings(27), "N")
        ' Only the single character after "N" is read, so "N1" gives "1". FBEnable starts False
        ' and becomes True only through the "1" branch below.
        Faderbank = Settings(27).Substring(Nr, 1)
        If Heartbeat = "0" Then
            FBEnable = False
        ElseIf Faderbank = "1" Then
            FBEnable = True
        End If

        ' Like the heartbeat box, the fader-bank box is always written, so a flag other than "1"
        ' clears an earlier tick.
        If FBEnable = True Then
            AppendCheckBoxes(cbFaderbank, True)
        Else
            AppendCheckBoxes(cbFaderbank, False)
        End If

        ' A String compared with Nothing in VB also matches "", so an ID that came out empty or
        ' Nothing is stored back as "0000". The field keeps that value after the call as well as
        ' the box showing it.
        If Fader1 = Nothing Then Fader1 = "0000"
        AppendMaskedTextBoxes(mtbF1CID, Fader1)
        If Fader2 = Nothing Then Fader2 = "0000"
        AppendMaskedTextBoxes(mtbF2CID, Fader2)
        If Fader3 = Nothing Then Fader3 = "0000"
        AppendMaskedTextBoxes(mtbF3CID, Fader3)
        If Fader4 = Nothing Then Fader4 = "0000"
        AppendMaskedTextBoxes(mtbF4CID, Fader4)
        If Fader5 = Nothing Then Fader5 = "0000"
        AppendMaskedTextBoxes(mtbF5CID, Fader5)
        If Fader6 = Nothing Then Fader6 = "0000"
        AppendMaskedTextBoxes(mtbF6CID, Fader6)
        If Fader7 = Nothing Then Fader7 = "0000"
        AppendMaskedTextBoxes(mtbF7CID, Fader7)
        If Fader8 = Nothing Then Fader8 = "0000"
        AppendMaskedTextBoxes(mtbF8CID, Fader8)
        If Fader9 = Nothing Then Fader9 = "0000"
        AppendMaskedTextBoxes(mtbF9CID, Fader9)
        If Fader10 = Nothing Then Fader10 = "0000"
        AppendMaskedTextBoxes(mtbF10CID, Fader10)
        If Fader11 = Nothing Then Fader11 = "0000"
        AppendMaskedTextBoxes(mtbF11CID, Fader11)
        If Fader12 = Nothing Then Fader12 = "0000"
        AppendMaskedTextBoxes(mtbF12CID, Fader12)
        If Fader13 = Nothing Then Fader13 = "0000"
        AppendMaskedTextBoxes(mtbF13CID, Fader13)
        If Fader14 = Nothing Then Fader14 = "0000"
        AppendMaskedTextBoxes(mtbF14CID, Fader14)
        If Fader15 = Nothing Then Fader15 = "0000"
        AppendMaskedTextBoxes(mtbF15CID, Fader15)
        If Fader16 = Nothing Then Fader16 = "0000"
        AppendMaskedTextBoxes(mtbF16CID, Fader16)

        ' The LED IDs get the same "0000" fallback as the faders, so an LED line that held only
        ' "-49" shows "0000".
        If LED1ID = Nothing Then LED1ID = "0000"
        AppendMaskedTextBoxes(mtbLED1ID, LED1ID)
        If LED2ID = Nothing Then LED2ID = "0000"
        AppendMaskedTextBoxes(mtbLED2ID, LED2ID)
        If LED3ID = Nothing Then LED3ID = "0000"
        AppendMaskedTextBoxes(mtbLED3ID, LED3ID)
        If LED4ID = Nothing Then LED4ID = "0000"
        AppendMaskedTextBoxes(mtbLED4ID, LED4ID)
        If LED5ID = Nothing Then LED5ID = "0000"
        AppendMaskedTextBoxes(mtbLED5ID, LED5ID)

        If Button1ID = Nothing Then Button1ID = "0000"
        AppendMaskedTextBoxes(mtbBtn1ID, Button1ID)
        If Button2ID = Nothing Then Button2ID = "0000"
        AppendMaskedTextBoxes(mtbBtn2ID, Button2ID)
        If Button3ID = Nothing Then Button3ID = "0000"
        AppendMaskedTextBoxes(mtbBtn3ID, Button3ID)
        If Button4ID = Nothing Then Button4ID = "0000"
        AppendMaskedTextBoxes(mtbBtn4ID, Button4ID)
        If Button5ID = Nothing Then Button5ID = "0000"
        AppendMaskedTextBoxes(mtbBtn5ID, Button5ID)


        ' The helpers use a synchronous Invoke, so every box already holds its new value when
        ' AllOK runs.
        AllOK()

        ' The result is always True. Bad input shows up as an exception from Substring or from the
        ' index checks instead.
        Return True
    End Function


    ''' <summary>
    ''' Each delegate has the same signature as its helper below, so that helper can pass itself to
    ''' Control.Invoke.
    ''' </summary>
    Delegate Sub AppendCheckBoxDelegate(ByVal CB As CheckBox, ByVal Checked As Boolean)
    Delegate Sub AppendTextBoxDelegate(ByVal TB As TextBox, ByVal txt As String)
    Delegate Sub AppendMaskedTextBoxDelegate(ByVal MTB As MaskedTextBox, ByVal txt As String)
    Delegate Sub AppendComboBoxDelegate(ByVal TB As ComboBox, ByVal Nr As Integer)

    ''' <summary>
    ''' When called off the thread that owns the control, Invoke runs this same method on the owning
    ''' thread and waits for it. On that second pass InvokeRequired is False, so the property is set
    ''' directly. The arguments travel in the Object array in parameter order.
    ''' </summary>
    Private Sub AppendCheckBoxes(ByVal CB As CheckBox, ByVal Checked As Boolean)
        If CB.InvokeRequired Then
            CB.Invoke(New AppendCheckBoxDelegate(AddressOf AppendCheckBoxes), New Object() {CB, Checked})
        Else
            CB.Checked = Checked
        End If
    End Sub

    Private Sub AppendTextBoxes(ByVal TB As TextBox, ByVal txt As String)
        If TB.InvokeRequired Then
            TB.Invoke(New AppendTextBoxDelegate(AddressOf AppendTextBoxes), New Object() {TB, txt})
        Else
            TB.Text = txt
        End If
    End Sub

    ''' <summary>
    ''' Uses the same re-entry through Invoke as AppendCheckBoxes, with the Text of a MaskedTextBox
    ''' as the target.
    ''' </summary>
    Private Sub AppendMaskedTextBoxes(ByVal MTB As MaskedTextBox, ByVal txt As String)
        If MTB.InvokeRequired Then
            MTB.Invoke(New AppendMaskedTextBoxDelegate(AddressOf AppendMaskedTextBoxes), New Object() {MTB, txt})
        Else
            MTB.Text = txt
        End If
    End Sub

    Private Sub AppendComboBoxes(ByVal TB As ComboBox, ByVal Nr As Integer)
        If TB.InvokeRequired Then
            TB.Invoke(New AppendComboBoxDelegate(AddressOf AppendComboBoxes), New Object() {TB, Nr})
        Else
            ' A SelectedIndex outside the item range, other than -1, throws
            ' ArgumentOutOfRangeException. When the call was marshalled, Invoke passes that
            ' exception back to the calling thread.
            TB.SelectedIndex = Nr
        End If
    End Sub

    ''' <summary>
    ''' Maps the strings "0" to "9" onto the same number in the local Nr. The string "-49" and any
    ''' other value leave Nr at its default of 0, and nothing outside the method changes.
    ''' </summary>
    Private Sub ButtonBlock(ByVal Value As String)

        Dim Nr As Integer

        If Value = "-49" Then

        ElseIf Value = "0" Then
            Nr = 0
        ElseIf Value = "1" Then
            Nr = 1
        ElseIf Value = "2" Then
            Nr = 2
        ElseIf Value = "3" Then
            Nr = 3
        ElseIf Value = "4" Then
            Nr = 4
        ElseIf Value = "5" Then
            Nr = 5
        ElseIf Value = "6" Then
            Nr = 6
        ElseIf Value = "7" Then
            Nr = 7
        ElseIf Value = "8" Then
            Nr = 8
        ElseIf Value = "9" Then
            Nr = 9
        End If

    End Sub

    ''' <summary>
    ''' Uses the same digit mapping as ButtonBlock, with the result likewise kept only in the local
    ''' Nr.
    ''' </summary>
    Private Sub LEDBlock(ByVal Value As String)

        Dim Nr As Integer

        If Value = "-49" Then

        ElseIf Value = "0" Then
            Nr = 0
        ElseIf Value = "1" Then
            Nr = 1
        ElseIf Value = "2" Then
            Nr = 2
        ElseIf Value = "3" Then
            Nr = 3
        ElseIf Value = "4" Then
            Nr = 4
        ElseIf Value = "5" Then
            Nr = 5
        ElseIf Value = "6" Then
            Nr = 6
        ElseIf Value = "7" Then
            Nr = 7
        ElseIf Value = "8" Then
            Nr = 8
        ElseIf Value = "9" Then
            Nr = 9
        End If

    End Sub

    Private Sub DSPSystem(ByVal Value As String)

        Dim Nr As Integer

        If Value = "-49" Then

        End If

        ' Only "0" selects index 0 of cbSymetrixDSP. Every other value, including "-49" and an
        ' empty string, selects index 1. For that branch, "1" to "4" then map to 0 to 3 in the
        ' local Nr, so "3" shows index 1 and leaves Nr at 2.
        If Value = "0" Then
            Nr = 0
            AppendComboBoxes(cbSymetrixDSP, Nr)
        Else
            Nr = 1
            AppendComboBoxes(cbSymetrixDSP, Nr)
            If Value = "1" Then
                Nr = 0
            ElseIf Value = "2" Then
                Nr = 1
            ElseIf Value = "3" Then
                Nr = 2
            ElseIf Value = "4" Then
                Nr = 3
            End If
        End If

    End Sub
#End Region
    ''' <summary>
    ''' The field is declared WithEvents so Handles clauses can attach to its events. DSPSystem sets
    ''' its selected index through AppendComboBoxes.
    ''' </summary>
    Public WithEvents cbSymetrixDSP As System.Windows.Forms.ComboBox
End Class
