Public Class PanelTests

    <Fact>
    Public Sub SearchListsEachPanelWithItsMac()
        Run(Sub(main)
                main.btnSearchQualalio.PerformClick()
                Dim items = main.lbQUALALIO.Items.Cast(Of String).ToArray()
                Assert.Equal(2, items.Length)
                Assert.Contains("10.77.0.2        MAC: 00:20:4A:12:0A:01", items)
                Assert.Contains("10.77.0.3        MAC: 00:20:4A:12:0B:02", items)
                Assert.True(main.btnConnect.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub ConnectAndDisconnect()
        Run(Sub(main)
                Using boxes As New Messages
                    main.btnSearchQualalio.PerformClick()
                    main.lbQUALALIO.SelectedIndex = main.lbQUALALIO.FindString("10.77.0.2 ")
                    main.btnConnect.PerformClick()
                    Assert.True(WaitFor(Function() main.btnDisconnect.Enabled Or boxes.Captions.Count > 0))
                    Assert.Empty(boxes.Captions)
                    Assert.True(main.gbARVIGOSetup.Visible)
                    Assert.Contains("setup saved: remote 10.77.0.10:48630", Panel("A"))
                    main.btnDisconnect.PerformClick()
                    Assert.True(WaitFor(Function() main.btnConnect.Enabled))
                    Assert.EndsWith("setup saved: remote 10.77.0.99:48630", Panel("A").Trim())
                End Using
            End Sub)
    End Sub

End Class
