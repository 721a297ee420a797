''' <summary>
''' Sets laser values through Form1's controls or through typed commands, then checks how the form
''' reads them back and what the laser logged. The laser formats frequencies with one decimal,
''' wavelengths with three and power with two, and gives steps and pauses in round-trip form. Each
''' expected string therefore follows from the value sent, with wavelength in nm taken as 299792458
''' divided by frequency in GHz.
''' </summary>
Public Class SettingTests
    <Fact>
    Public Sub UpdateReadsEverySettingBack()
        Using b As New Bench
            b.Open()
            Dim f As Form1 = b.Form
            For Each sCmd As String In {"SOURCE:FREQUENCY 195000", "SOURCE:STATE ON", "SWEEP:FREQ:START 192000", "SWEEP:FREQ:STOP 193000",
                                        "SWEEP:FREQ:STEP 10", "SWEEP:WAVE:START 1530", "SWEEP:WAVE:STOP 1540", "SWEEP:WAVE:STEP 0.5",
                                        "SWEEP:FREQ:PAUSE 0.005", "SWEEP:PULSE PAUSE 0.1", "SWEEP:MODE 2,0", "SOURCE:DISPLAY:UNIT HZ",
                                        "SOURCE:FREQUENCY:OFFSET -2.5"}
                b.Type(sCmd)
            Next
            Bench.Raise(f.btnCls, "Click")
            f.btnUpdate.PerformClick()
            'Each answer, though it arrives in pieces, stands once in the log.
            Assert.Single(Text.RegularExpressions.Regex.Matches(f.txtResult.Text, "195000\.0"))
            ' 195000 GHz gives 299792458 / 195000 = 1537.397 nm; the limits come from the laser's
            ' ?MAX and ?MIN answers, and power reads 10.00 because the state was turned on.
            Assert.Equal({"195000.0", "196585.0", "191560.0", "1537.397", "1565.000", "1525.000", "10.00"},
                         {f.comFreq.Text, f.lblFreqMax1.Text, f.lblFreqMin1.Text, f.cobWave.Text, f.lblWaveMax1.Text, f.lblWaveMin1.Text, f.lblPower1.Text})
            Assert.True(f.rdoLaserStateOn.Checked)
            ' Round-trip formatting drops trailing zeros, so step 10 reads "10" and the pauses
            ' read "0.005" and "0.1", while the wavelength start and stop keep three decimals.
            Assert.Equal({"192000.0", "193000.0", "10", "1530.000", "1540.000", "0.5", "0.005", "0.1"},
                         {f.cobStart.Text, f.cobStop.Text, f.cobStep.Text, f.cobWaveStart.Text, f.cobWaveStop.Text, f.cobWaveStep.Text, f.cobPause.Text, f.cobPause2.Text})
            ' The mode answer is "2,0", type then scan, so the scan list gets index 0 and the type
            ' list gets index 2.
            Assert.Equal(0, f.cobScanMode.SelectedIndex)
            Assert.Equal(2, f.cobModeType.SelectedIndex)
            Assert.Equal("-2.5", f.comOffSetFreq.Text)
            ' With the display unit set to HZ, only the frequency offset is enabled.
            Assert.True(f.comOffSetFreq.Enabled)
            Assert.False(f.comOffSetWave.Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub SetFrequencyByEnterAndToMaxAndMin()
        Using b As New Bench
            b.Open()
            b.Form.comFreq.Text = "194000"
            Bench.Raise(b.Form.comFreq, "KeyPress", New KeyPressEventArgs(ChrW(13)))
            Assert.Equal("194000.0", b.Form.comFreq.Text)
            ' The wavelength follows from the frequency: 299792458 / 194000 = 1545.322 nm.
            Assert.Equal("1545.322", b.Form.cobWave.Text)
            b.Form.btnSet2Max.PerformClick()
            Assert.Equal("196585.0", b.Form.comFreq.Text)
            b.Form.btnSet2Min.PerformClick()
            Assert.Equal("191560.0", b.Form.comFreq.Text)
        End Using
    End Sub

    <Fact>
    Public Sub SetWavelengthAndToMaxAndMin()
        Using b As New Bench
            b.Open()
            b.Form.cobWave.Text = "1550"
            b.Form.btnSetWave.PerformClick()
            Assert.Equal("1550.000", b.Form.cobWave.Text)
            ' 1550 nm is stored as the frequency 299792458 / 1550 = 193414.489, shown with one
            ' decimal as 193414.5.
            Assert.Equal("193414.5", b.Form.comFreq.Text)
            b.Form.btnSetMax1.PerformClick()
            Assert.Equal("1565.000", b.Form.cobWave.Text)
            b.Form.btnSetMin1.PerformClick()
            Assert.Equal("1525.000", b.Form.cobWave.Text)
            ' The two spaces are part of the line as sent; the laser collapses repeated spaces
            ' before matching, so MIN still reaches the wavelength setting.
            Assert.Contains("received: SOURCE:WAVELENGTH  MIN", b.Log)
        End Using
    End Sub

    <Fact>
    Public Sub LaserOnAndOff()
        Using b As New Bench
            b.Open()
            b.Form.rdoLaserStateOn.PerformClick()
            Assert.Equal(Drawing.Color.Red, b.Form.lblLState.ForeColor)
            b.Form.btnUpdate.PerformClick()
            ' The laser reports a fixed power of 10 while on and 0 while off.
            Assert.Equal("10.00", b.Form.lblPower1.Text)
            Assert.True(b.Form.rdoLaserStateOn.Checked)
            b.Form.rdoLaserStateOff.PerformClick()
            Assert.Equal(Drawing.Color.Black, b.Form.lblLState.ForeColor)
            b.Form.btnUpdate.PerformClick()
            Assert.Equal("0.00", b.Form.lblPower1.Text)
            Assert.True(b.Form.rdoLaserStateOff.Checked)
            Dim lstState As List(Of String) = b.Log.Where(Function(s) s.StartsWith("received: SOURCE:STATE O")).ToList
            Assert.Equal({"received: SOURCE:STATE ON", "received: SOURCE:STATE OFF"}, lstState)
        End Using
    End Sub

    <Fact>
    Public Sub SweepSettingsSendTheChosenScan()
        Using b As New Bench
            b.Open()
            Dim f As Form1 = b.Form
            f.cobScanMode.SelectedIndex = 0
            f.cobStart.Text = "192000"
            f.cobStop.Text = "192100"
            f.cobStep.Text = "10"
            f.cobWaveStart.Text = "1530"
            f.cobPause.Text = "0.005"
            f.cobPause2.Text = "0.1"
            f.btnSet1.PerformClick()
            Assert.Equal({"192000.0", "192100.0", "10", "0.005", "0.1"}, {f.cobStart.Text, f.cobStop.Text, f.cobStep.Text, f.cobPause.Text, f.cobPause2.Text})
            Assert.Equal(0, f.cobScanMode.SelectedIndex)
            ' With the frequency scan chosen, the typed wavelength start is not applied, so the
            ' readback shows the laser's default of 1528.
            Assert.Equal("1528.000", f.cobWaveStart.Text)
            Assert.Contains("received: SWEEP:MODE 0,0", b.Log)

            f.cobScanMode.SelectedIndex = 1
            f.cobWaveStart.Text = "1530"
            f.cobWaveStop.Text = "1535"
            f.cobWaveStep.Text = "0.5"
            f.btnSet1.PerformClick()
            Assert.Equal({"1530.000", "1535.000", "0.5"}, {f.cobWaveStart.Text, f.cobWaveStop.Text, f.cobWaveStep.Text})
            Assert.Equal(1, f.cobScanMode.SelectedIndex)
        End Using
    End Sub

    <Fact>
    Public Sub UnitSwitchPicksTheOffsetThatIsSet()
        Using b As New Bench
            b.Open()
            Dim f As Form1 = b.Form
            Assert.True(f.comOffSetWave.Enabled)
            Assert.False(f.btnOffSetFreq.Enabled)
            Bench.Raise(f.lblOffsetFreq, "Click")
            Assert.True(f.btnOffSetFreq.Enabled)
            Assert.False(f.comOffSetWave.Enabled)
            f.comOffSetFreq.Text = "1.50"
            f.btnOffSetFreq.PerformClick()
            ' One decimal turns 1.50 into 1.5; the wavelength offset below keeps four decimals, so
            ' -0.012 reads -0.0120.
            Assert.Equal("1.5", f.comOffSetFreq.Text)

            Bench.Raise(f.lblOffsetWave, "Click")
            Assert.True(f.btnOffSetWave.Enabled)
            f.comOffSetWave.Text = "-0.012"
            f.btnOffSetWave.PerformClick()
            Assert.Equal("-0.0120", f.comOffSetWave.Text)
            ' Switching back to the wavelength offset sends the NM unit, which the laser logs.
            Assert.Contains("received: SOURCE:DISPLAY:UNIT NM", b.Log)
        End Using
    End Sub
End Class
