''' <summary>
''' The network adapter job, run where this PC has two addresses (stubs/panel-net.sh, bd-app2):
''' 10.77.0.20, with the panel stand-ins behind it, and 10.78.0.20, with none.
''' </summary>
<Trait("Category", "TwoAdapters")>
Public Class AdapterTests

    <Fact>
    Public Sub ChosenAdapterIsUsedForSearchRangeCheckAndRemoteAddress()
        Run(Sub(main)
                Using boxes As New Messages
                    Assert.True(main.gbNetworkAdapter.Visible)
                    Assert.Equal({"10.77.0.20", "10.78.0.20"}, main.lbNetworkAdapter.Items.Cast(Of String).OrderBy(Function(i) i).ToArray())

                    main.btnSearchQualalio.PerformClick()
                    Assert.Equal(2, main.lbQUALALIO.Items.Count)
                    Assert.False(main.btnConnect.Enabled)

                    ' The adapter with no panels behind it gives exactly one message box, with the
                    ' not-found caption, and leaves the list empty.
                    main.lbNetworkAdapter.SelectedItem = "10.78.0.20"
                    main.btnSearchQualalio.PerformClick()
                    Assert.Equal({"No QUALALIO found"}, boxes.Captions)
                    Assert.Empty(main.lbQUALALIO.Items)
                    Assert.False(main.btnConnect.Enabled)

                    main.lbNetworkAdapter.SelectedItem = "10.77.0.20"
                    PanelTests.Search(main, "10.77.0.2")
                    main.MSNetworkSetup.PerformClick()
                    main.btnGetDSPIP.PerformClick()
                    Assert.True(WaitFor(Function() main.btnGetDSPIP.Enabled))
                    main.lbNetworkAdapter.SelectedItem = "10.78.0.20"
                    main.mtbIPDSPNew.Text = "010077000050"
                    main.btnSetIPDSPnew.PerformClick()
                    Assert.True(WaitFor(Function() Not main.BWSetDSPIP.IsBusy))
                    Assert.Equal("Wrong IP-range!", boxes.Captions.Last())
                    Assert.True(main.MSARVIGOSetup.Enabled)
                    ' Connect makes the same range check and stays enabled after refusing.
                    main.btnConnect.PerformClick()
                    Assert.Equal("Wrong IP-range!", boxes.Captions.Last())
                    Assert.True(main.btnConnect.Enabled)

                    main.lbNetworkAdapter.SelectedItem = "10.77.0.20"
                    main.btnConnect.PerformClick()
                    Assert.True(WaitFor(Function() main.btnDisconnect.Enabled))
                    Assert.Equal("setup saved: remote 10.77.0.20:48630", PanelTests.LastSaved("A"))
                    PanelTests.Disconnect(main)
                End Using
            End Sub)
    End Sub

End Class
