Public Class StartTests

    <Fact>
    Public Sub MainWindowOpensWithMenuAndSearchBox()
        Run(Sub(main)
                Assert.True(main.Visible)
                Assert.Equal({"ARVIGO setup", "Network setup", "About"}, main.MSMenu.Items.Cast(Of ToolStripItem).Select(Function(i) i.Text).ToArray())
                Assert.True(main.gbFindArvigo.Visible)
                Assert.True(main.btnSearchQualalio.Enabled)
                Assert.False(main.btnConnect.Enabled)
            End Sub)
    End Sub

End Class
