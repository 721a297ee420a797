Public Class PortTests
    <Fact>
    Public Sub OpenShowsTheIdentityAndReadsBack()
        Using b As New Bench
            b.Open()
            Assert.Equal("Close", b.Form.btnOpen.Text)
            Assert.Contains("stand-in", b.Form.ToolStripStatusLabel1.Text)
            Assert.True(b.Form.btnUpdate.Enabled)
            Assert.Equal("193400.0", b.Form.comFreq.Text)
        End Using
    End Sub
End Class
