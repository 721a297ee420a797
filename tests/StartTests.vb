''' <summary>
''' Checks a freshly shown Form1: full opacity, 1006 frequency entries from 191560 to 196585,
''' whole-nanometre wavelengths from 1525 to 1565, and the pseudo-terminal's port among the listed
''' ports.
''' </summary>
Public Class StartTests
    <Fact>
    Public Sub WindowOpensWithItsLists()
        Using b As New Bench
            Assert.True(b.Form.Visible)
            Assert.Equal(1.0, b.Form.Opacity)
            Assert.Equal(1006, b.Form.comFreq.Items.Count)
            Assert.Equal("191560", b.Form.comFreq.Items(0))
            Assert.Equal("196585", b.Form.comFreq.Items(1005))
            Assert.Equal(Enumerable.Range(1525, 41).Select(Function(i) i.ToString), b.Form.cobWave.Items.Cast(Of String))
            Assert.Contains(b.Port, b.Form.cobPort.Items.Cast(Of String))
        End Using
    End Sub
End Class
