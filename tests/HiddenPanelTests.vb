''' <summary>
''' Drives Form1's hidden command panel and its command-file controls against the laser program,
''' checking the result box, the status bar and the lines the laser logged as received. Commands are
''' typed through Bench.Type and hidden buttons are clicked through Bench.Raise. WhileModal handles
''' dialogs and message boxes, and the titles it returns count the windows the form opened. Each
''' test builds its own Bench, so each starts from the laser's defaults.
''' </summary>
Public Class HiddenPanelTests
    Private Shared ReadOnly sCalFile As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "data", "U_0001_cal.txt")

    ''' <summary>Answers the file dialog as a user does: types the file's path and clicks Open.</summary>
    Private Shared Sub Choose(ByVal dlg As Form, ByVal sFile As String)
        ' The file name box is taken as the first editable drop-down combo box, and the button as
        ' the one labelled Open; First throws, failing the test, if the dialog has neither.
        dlg.Controls.OfType(Of ComboBox).First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = sFile
        dlg.Controls.OfType(Of Button).First(Function(c) c.Text = "Open").PerformClick()
    End Sub

    <Fact>
    Public Sub TypedCommandIsSentLoggedAndCleared()
        Using b As New Bench
            b.Open()
            Bench.Raise(b.Form.btnCls, "Click")
            Assert.Equal("", b.Form.txtResult.Text)
            b.Type("SOURCE:FREQUENCY ?")
            Assert.Contains("【Send:】 SOURCE:FREQUENCY ?", b.Form.txtResult.Text)
            ' 193400.0 is the laser's default frequency with one decimal, followed by its prompt.
            Assert.Contains("193400.0>", b.Form.txtResult.Text)

            'Enter in the box sends too, where the panel is shown.
            b.Form.gpSend.Visible = True
            b.Form.comCMD.Text = "SOURCE:STATE ?"
            Bench.Raise(b.Form.comCMD, "KeyPress", New KeyPressEventArgs(ChrW(13)))
            Assert.Contains("OFF>", b.Form.txtResult.Text)
        End Using
    End Sub

    ''' <summary>
    ''' A 1 s dwell makes the default 11-point wavelength scan last about 11 s, so the abort typed
    ''' after 1.5 s has to end the wait well inside the 6000 ms bound.
    ''' </summary>
    <Fact>
    Public Sub TypedInitiateAndAbortGoThroughSweepAndAbort()
        Using b As New Bench
            b.Open()
            b.Type("SWEEP:PULSE PAUSE 1")
            Dim bAbortEnabled As Boolean = False
            Dim sw As Stopwatch = Stopwatch.StartNew
            Bench.Watching(Sub() b.Type("SWEEP:INITIATE"),
                           Sub()
                               If Not bAbortEnabled AndAlso sw.ElapsedMilliseconds > 1500 Then
                                   bAbortEnabled = b.Form.btnAbort.Enabled
                                   ' The laser answers an abort only through the sweep's own
                                   ' closing prompt, which is sent once the current dwell ends.
                                   b.Type("SWEEP:ABORT")
                               End If
                           End Sub)
            Assert.True(bAbortEnabled)
            Assert.InRange(sw.ElapsedMilliseconds, 1500, 6000)
            Assert.True(b.Form.btnSweep.Enabled)
            Assert.False(b.Form.timerSweep.Enabled)
            ' 11 is the default scan's point count: floor((1538 - 1528) / 1) + 1.
            Assert.EndsWith("/11", b.Form.lblSweep.Text)
            Dim lstLog As List(Of String) = b.Log
            Assert.Contains("received: SWEEP:INITIATE", lstLog)
            Assert.Contains("received: SWEEP:ABORT", lstLog)
        End Using
    End Sub

    <Fact>
    Public Sub CommandFileIsListedAndUploaded()
        Using b As New Bench
            b.Open()
            'Mono's dialog refuses Open while the folder that it last showed is gone, so it starts in the data folder.
            b.Form.dlgFile.InitialDirectory = Path.GetDirectoryName(sCalFile)
            b.WhileModal(Sub() Bench.Raise(b.Form.btnFile, "Click"), Sub(dlg) Choose(dlg, sCalFile))
            Assert.Equal(6, b.Form.cobFile.Items.Count)
            Assert.Equal("0    191560.0    10.00", b.Form.cobFile.Items(0))

            Assert.Single(b.WhileModal(Sub() Bench.Raise(b.Form.btnSendCmds, "Click")))
            Assert.Equal("Ready", b.Form.ToolStripStatusLabel2.Text)
            Dim lstLog As List(Of String) = b.Log
            ' The trailing space is part of the line as sent; the laser trims it before it matches
            ' the header.
            Assert.Contains("received: SYS:UPGRADE:CALDATA ", lstLog)
            ' The laser reports the count only on END, so 6 here means all non-blank lines were
            ' stored and the upload was closed.
            Assert.Contains("calibration table: 6 lines", lstLog)
            b.Form.btnUpdate.PerformClick()
            ' The upload only stores lines, so the readback still shows the defaults: 299792458 /
            ' 193400 = 1550.116 nm, and 0.00 power with the laser off.
            Assert.Equal({"193400.0", "1550.116", "0.00"}, {b.Form.comFreq.Text, b.Form.cobWave.Text, b.Form.lblPower1.Text})
        End Using
    End Sub

    <Fact>
    Public Sub CommandFileNeedsItsNameAndAnOpenPort()
        Using b As New Bench
            b.Open()
            Assert.Empty(b.WhileModal(Sub() Bench.Raise(b.Form.btnSendCmds, "Click"))) 'no file chosen yet
            b.Form.btnOpen.PerformClick()
            Dim intSent As Integer = b.Log.Count
            Dim sOther As String = Path.Combine(Path.GetDirectoryName(sCalFile), "calibration.txt")
            ' The same lines under another name are not listed, so the listing depends on the
            ' file's name.
            File.Copy(sCalFile, sOther, True)
            b.Form.dlgFile.InitialDirectory = Path.GetDirectoryName(sCalFile)
            b.WhileModal(Sub() Bench.Raise(b.Form.btnFile, "Click"), Sub(dlg) Choose(dlg, sOther))
            Assert.Empty(b.Form.cobFile.Items)

            b.WhileModal(Sub() Bench.Raise(b.Form.btnFile, "Click"), Sub(dlg) Choose(dlg, sCalFile))
            ' With the port closed, Send shows no window and the laser logs nothing new.
            Assert.Empty(b.WhileModal(Sub() Bench.Raise(b.Form.btnSendCmds, "Click")))
            Assert.Equal(intSent, b.Log.Count)
        End Using
    End Sub

    <Fact>
    Public Sub SweepCyclesWaitsForTheEnd()
        Using b As New Bench
            b.Open()
            b.Type("SWEEP:PULSE PAUSE 0.1")
            Dim sw As Stopwatch = Stopwatch.StartNew
            Bench.Raise(b.Form.btnSweep_Cyc, "Click")
            Assert.InRange(sw.ElapsedMilliseconds, 1100, 5000)
            Assert.True(b.Form.btnSweep_Cyc.Enabled)
            Assert.Contains("received: SWEEP:SWEEP CYCLES", b.Log)
            b.Form.btnUpdate.PerformClick()
            Assert.Equal("1538.000", b.Form.cobWave.Text)
        End Using
    End Sub

    <Fact>
    Public Sub OutputToggleOnAndOff()
        Using b As New Bench
            b.Open()
            b.Form.rdoOutputOn.Checked = True
            Bench.Raise(b.Form.btnCls, "Click")
            b.Type("SWEEP:OUTPUT:TOGGLE?")
            Assert.Contains(vbLf & "ON>", b.Form.txtResult.Text)
            b.Form.rdoOutputOff.Checked = True
            Bench.Raise(b.Form.btnCls, "Click")
            b.Type("SWEEP:OUTPUT:TOGGLE?")
            Assert.Contains(vbLf & "OFF>", b.Form.txtResult.Text)
            ' The filter drops the queries, which end in "?", so each radio button sent its
            ' setting exactly once, in order.
            Assert.Equal({"received: SWEEP:OUTPUT:TOGGLE ON", "received: SWEEP:OUTPUT:TOGGLE OFF"},
                         b.Log.Where(Function(s) s.StartsWith("received: SWEEP:OUTPUT:TOGGLE O")))
        End Using
    End Sub
End Class
