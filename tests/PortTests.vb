''' <summary>
''' Opens and closes the port through Form1's buttons against the laser on the pseudo-terminal,
''' checking which controls each state enables and the serial port's own IsOpen. PortOpen reads that
''' port from Form1's non-public serPPM field by reflection. Refused inputs are counted by the
''' message boxes that WhileModal closes.
''' </summary>
Public Class PortTests
    Private Shared Function PortOpen(ByVal b As Bench) As Boolean
        Dim ser As IO.Ports.SerialPort = GetType(Form1).GetField("serPPM", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(b.Form)
        Return ser.IsOpen
    End Function

    <Fact>
    Public Sub OpenShowsTheIdentityAndCloseRestores()
        Using b As New Bench
            b.Open()
            Assert.Equal("Close", b.Form.btnOpen.Text)
            Assert.Equal("TLS-1006 laser stand-in (stubs/Laser), no laser attached", b.Form.ToolStripStatusLabel1.Text)
            Assert.True(b.Form.btnUpdate.Enabled)
            Assert.False(b.Form.cobPort.Enabled)
            Assert.Equal("193400.0", b.Form.comFreq.Text)
            ' The laser logs each line as received, before uppercasing it, so the lowercase query
            ' appears as sent and is still answered.
            Assert.Contains("received: *idn?", b.Log)

            b.Form.btnOpen.PerformClick()
            Assert.Equal("Open", b.Form.btnOpen.Text)
            Assert.False(b.Form.btnUpdate.Enabled)
            Assert.True(b.Form.cobPort.Enabled)
            Assert.False(PortOpen(b))
        End Using
    End Sub

    <Fact>
    Public Sub BaudRateThatIsNotANumberIsRefused()
        Using b As New Bench
            b.Form.cobPort.SelectedItem = b.Port
            b.Form.cobBR.Text = "fast"
            Assert.Single(b.WhileModal(Sub() b.Form.btnOpen.PerformClick()))
            Assert.Equal("Open", b.Form.btnOpen.Text)
            Assert.False(PortOpen(b))
        End Using
    End Sub

    <Fact>
    Public Sub PortThatDoesNotOpenIsReported()
        Using b As New Bench
            ' A port name with no device behind it fails to open; the form reports this in one
            ' message box and stays closed.
            b.Form.cobPort.Text = b.Port & "-missing"
            Assert.Single(b.WhileModal(Sub() b.Form.btnOpen.PerformClick()))
            Assert.Equal("Open", b.Form.btnOpen.Text)
            Assert.False(b.Form.btnUpdate.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub ClosingTheWindowClosesThePort()
        Using b As New Bench
            b.Open()
            Assert.True(PortOpen(b))
            b.Form.Close()
            Assert.False(PortOpen(b))
            Assert.Equal(0.0, b.Form.Opacity)
        End Using
    End Sub
End Class
