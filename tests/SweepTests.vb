''' <summary>
''' Runs sweeps from the Sweep button over the laser's default 11-point wavelength scan, checking
''' the progress label, the Abort button and the readback afterwards. SetDwell changes only the
''' dwell field before it presses the settings button. Bench.Watching samples the form on a 50 ms
''' timer while the click's wait runs.
''' </summary>
Public Class SweepTests
    ''' <summary>Sets the dwell through the sweep settings; the wavelength scan 1528..1538 step 1 has 11 points.</summary>
    Private Shared Sub SetDwell(ByVal b As Bench, ByVal sDwell As String)
        b.Form.cobPause2.Text = sDwell
        b.Form.btnSet1.PerformClick()
    End Sub

    <Fact>
    Public Sub SweepShowsProgressAndReadsBack()
        Using b As New Bench
            b.Open()
            SetDwell(b, "0.1")
            Dim lstProgress As New List(Of String)
            Dim bAbortEnabled As Boolean = False
            Bench.Watching(Sub() b.Form.btnSweep.PerformClick(),
                           Sub()
                               lstProgress.Add(b.Form.lblSweep.Text)
                               bAbortEnabled = bAbortEnabled Or b.Form.btnAbort.Enabled
                           End Sub)
            Assert.True(bAbortEnabled)
            ' At least one sample must end in "/11" past the first point, so the label moved
            ' during the wait and not only at its end.
            Assert.Contains(lstProgress, Function(s) s.EndsWith("/11") AndAlso Not s.StartsWith("0/"))
            Assert.True(b.Form.btnSweep.Enabled)
            Assert.False(b.Form.btnAbort.Enabled)
            Assert.Equal("1538.000", b.Form.cobWave.Text)
            Assert.Contains("received: SWEEP:INITIATE", b.Log)
        End Using
    End Sub

    <Fact>
    Public Sub AbortStopsALongSweep()
        Using b As New Bench
            b.Open()
            SetDwell(b, "1")
            Dim sw As Stopwatch = Stopwatch.StartNew
            Dim bClicked As Boolean = False
            Bench.Watching(Sub() b.Form.btnSweep.PerformClick(),
                           Sub()
                               If Not bClicked AndAlso sw.ElapsedMilliseconds > 1500 Then
                                   bClicked = True
                                   b.Form.btnAbort.PerformClick()
                               End If
                           End Sub)
            Assert.InRange(sw.ElapsedMilliseconds, 1500, 6000)
            Assert.True(b.Form.btnSweep.Enabled)
            Assert.False(b.Form.btnAbort.Enabled)
            ' At 1 s per point, an abort at about 1.5 s stops the scan near its start, so the
            ' wavelength read back lies between 1528.5 and 1532 rather than at 1538.
            Assert.InRange(Double.Parse(b.Form.cobWave.Text, Globalization.CultureInfo.InvariantCulture), 1528.5, 1532)
            Assert.Contains("received: SWEEP:ABORT", b.Log)
        End Using
    End Sub
End Class
