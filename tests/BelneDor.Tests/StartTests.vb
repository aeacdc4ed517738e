''' <summary>
''' Drives the main setup form through Run, which hands each check the form instance. The tests
''' cover the opening layout, menu page switching with the About dialog, the checkbox that swaps a
''' preset list for ID fields, and SettingAuswerten filling the page from setting lines. The last
''' test parses the same list twice, so the second pass shows that earlier values get overwritten.
''' </summary>
Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensWithMenuAndSearchBox()
        Run(Sub(main)
                Assert.True(main.Visible)
                ' The array comparison is element by element, so the menu order is checked too.
                Assert.Equal({"ARVIGO setup", "Network setup", "About"}, main.MSMenu.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())
                Assert.True(main.gbFindArvigo.Visible)
                Assert.True(main.btnSearchQualalio.Enabled)
                Assert.False(main.btnConnect.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub MenuSwitchesPagesAndShowsAbout()
        Run(Sub(main)
                Assert.True(main.gbARVIGOSetup.Visible)
                Assert.False(main.gbNetworkSetup.Visible)
                main.MSNetworkSetup.PerformClick()
                Assert.True(main.gbNetworkSetup.Visible)
                Assert.False(main.gbARVIGOSetup.Visible)
                ' Both pages share one location, so switching shows one page in place of the
                ' other.
                Assert.Equal(main.gbARVIGOSetup.Location, main.gbNetworkSetup.Location)
                main.MSARVIGOSetup.PerformClick()
                Assert.True(main.gbARVIGOSetup.Visible)
                Assert.False(main.gbNetworkSetup.Visible)
                main.MSAbout.PerformClick()
                ' Single fails on zero or several About forms, so one click must open exactly one.
                Dim about = Application.OpenForms.OfType(Of BelneDor.About).Single()
                Assert.Contains("CalriDex Setup Tool", about.lbProduct.Text)
                about.btnOK.PerformClick()
                Assert.Empty(Application.OpenForms.OfType(Of BelneDor.About))
            End Sub)
    End Sub

    <Fact>
    Public Sub PresetBoxHidesAndShowsItsFields()
        Run(Sub(main)
                Assert.False(main.cbPreset1.Visible)
                main.cbx1.Checked = True
                Assert.True(main.cbPreset1.Visible)
                Assert.False(main.mtbBtn1ID.Visible)
                Assert.False(main.mtbLED1ID.Visible)
                ' The line's end depends on the checkbox: 900 while the preset list shows and 1100
                ' while the ID fields show.
                Assert.Equal(900, main.LineShape1.X2)
                main.cbx1.Checked = False
                Assert.False(main.cbPreset1.Visible)
                Assert.True(main.mtbBtn1ID.Visible)
                Assert.Equal(1100, main.LineShape1.X2)
            End Sub)
    End Sub

    <Fact>
    Public Sub SettingAuswertenFillsThePage()
        Run(Sub(main)
                Dim lines As New List(Of String)
                For i As Integer = 1 To 16
                    ' F2 gets the malformed value "12??", and the field is expected to show "12".
                    lines.Add("F" & i & If(i = 2, "12??", (1000 + i).ToString()))
                Next
                For i As Integer = 1 To 5
                    ' Button lines end in a carriage return, which must not reach the text, since
                    ' Btn5 reads "2005".
                    lines.Add("B" & i & (2000 + i).ToString() & vbCr)
                Next
                For i As Integer = 1 To 5
                    ' L3 carries "-49", and the page is expected to show "0000" for it.
                    lines.Add("L" & i & If(i = 3, "-49", (3000 + i).ToString()))
                Next
                lines.Add("H491234")
                lines.Add("N1")
                main.SettingAuswerten(lines.ToArray())
                Assert.Equal("1001", main.mtbF1CID.Text)
                Assert.Equal("12", main.mtbF2CID.Text)
                Assert.Equal("1016", main.mtbF16CID.Text)
                Assert.Equal("2005", main.mtbBtn5ID.Text)
                Assert.Equal("0000", main.mtbLED3ID.Text)
                Assert.Equal("3005", main.mtbLED5ID.Text)
                Assert.True(main.cbHeartbeat.Checked)
                Assert.Equal("1234", main.mtbHeartbeat.Text)
                Assert.True(main.cbFaderbank.Checked)

                ' Index 26 is the H line and index 27 is the N line, because 16 F, 5 B and 5 L
                ' lines come first.
                lines(26) = "H48"
                lines(27) = "N0"
                main.SettingAuswerten(lines.ToArray())
                Assert.False(main.cbHeartbeat.Checked)
                Assert.Equal("", main.mtbHeartbeat.Text.Trim())
                Assert.False(main.cbFaderbank.Checked)
            End Sub)
    End Sub

End Class
