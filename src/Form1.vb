''' <summary>
''' ******************************************************************
''' Project:TLS1006 GUI
''' Version:V1.2
''' Description:This is a guide software for developers.
''' Contents:After open the port and set the connect param correctly, user
''' can send cmd to control the tunable laser connected with serial port.
'''
'''Note:This software is designed according to the Communications Protocol of
'''TLS-1006 version 2.4.
'''
'''History:
''' 1.Now the program can decide the cmd is a query or not automatically,
'''and also can do the right process.
''' 2.The program now capable of update the param option automatically.
''' 
''' **************************************************************************
''' </summary>
Public Class Form1


#Region "部分字段定义"
    ''' <summary>
    ''' The one port that every command in this form goes through. Each exchange blocks the handler
    ''' that started it, while Application.DoEvents inside the wait loops keeps the form responsive.
    ''' </summary>
    Dim serPPM As New System.IO.Ports.SerialPort 'add new SerialPort object
    Dim objOutputSender As Object = Nothing 'Save last sender object from control events(Sweep output setting)
    Dim objStateSender As Object = Nothing 'Save last sender object from control events(Laser state setting)
    ''' <summary>
    ''' Init copies the device's reported frequency and wavelength limits into these four fields,
    ''' with the "&gt;" prompt already removed.
    ''' </summary>
    Dim sMaxFreq As String = ""
    Dim sMinFreq As String = ""
    Dim sMaxWave As String = ""
    Dim sMinWave As String = ""
    ''' <summary>
    ''' Abort sets this True. WriteThenWait ends its loop on it. WriteThenRead stops waiting when it
    ''' sees it while btnSweep is disabled, and then clears it. Sweep and Sweep_Cyc clear it again
    ''' when they return.
    ''' </summary>
    Dim bAbort As Boolean = False '停止扫描的标志，在回复字符中检测到“>”后置True，点击abort时置false
    ''' <summary>
    ''' Path of the command file chosen in btnFile_Click. btnSendCmds_Click does nothing while it is
    ''' still Nothing.
    ''' </summary>
    Private sPath As String 'save file path

    Private iMode As Integer
    'Cmds
    Private Const CMD_DISPLAY As String = "SOURCE:DISPLAY:UNIT ?"
    Private Const CMD_FREQ As String = "SOURCE:FREQUENCY ?"
    Private Const CMD_FREQ_GET_MAX As String = "SOURCE:FREQUENCY ?MAX"
    Private Const CMD_FREQ_GET_MIN As String = "SOURCE:FREQUENCY ?MIN"
    ''' <summary>
    ''' "$VAL" in the setter templates is swapped for a value with String.Replace before sending.
    ''' For example, CMD_FREQ_SET_VAL with "MAX" becomes "SOURCE:FREQUENCY MAX". Templates without
    ''' it are sent as they stand.
    ''' </summary>
    Private Const CMD_FREQ_SET_VAL As String = "SOURCE:FREQUENCY $VAL"
    Private Const CMD_WAVE As String = "SOURCE:WAVELENGTH ?"
    Private Const CMD_WAVE_GET_MAX As String = "SOURCE:WAVELENGTH ?MAX"
    Private Const CMD_WAVE_GET_MIN As String = "SOURCE:WAVELENGTH ?MIN"
    Private Const CMD_WAVE_SET_VAL As String = "SOURCE:WAVELENGTH  $VAL"
    Private Const CMD_POWER As String = "SOURCE:POWER ?"
    Private Const CMD_STATE As String = "SOURCE:STATE ?"
    Private Const CMD_STATE_ON As String = "SOURCE:STATE ON"
    Private Const CMD_STATE_OFF As String = "SOURCE:STATE OFF"
    Private Const CMD_OUTPUT As String = "SWEEP:OUTPUT:TOGGLE?"
    Private Const CMD_OUTPUT_ON As String = "SWEEP:OUTPUT:TOGGLE ON"
    Private Const CMD_OUTPUT_OFF As String = "SWEEP:OUTPUT:TOGGLE OFF"
    Private Const CMD_START As String = "SWEEP:FREQ:START?"
    Private Const CMD_STOP As String = "SWEEP:FREQ:STOP?"
    Private Const CMD_STEP As String = "SWEEP:FREQ:STEP?"
    Private Const CMD_PAUSE As String = "SWEEP:FREQ:PAUSE?"
    Private Const CMD_PULSE_PAUSE As String = "SWEEP:PULSE PAUSE?"
    Private Const CMD_SWEEP_START As String = "SWEEP:WAVE:START?"
    Private Const CMD_SWEEP_SET_START As String = "SWEEP:WAVE:START $VAL"
    Private Const CMD_SWEEP_STOP As String = "SWEEP:WAVE:STOP?"
    Private Const CMD_SWEEP_SET_STOP As String = "SWEEP:WAVE:STOP $VAL"
    Private Const CMD_SWEEP_STEP As String = "SWEEP:WAVE:STEP?"
    Private Const CMD_SWEEP_SET_STEP As String = "SWEEP:WAVE:STEP $VAL"
    Private Const CMD_SWEEP_MODE As String = "SWEEP:MODE ?"
    Private Const CMD_SWEEP_SET_MODE As String = "SWEEP:MODE $VAL"
    Private Const CMD_SET_START As String = "SWEEP:FREQ:START $VAL"
    Private Const CMD_SET_STOP As String = "SWEEP:FREQ:STOP $VAL"
    Private Const CMD_SET_STEP As String = "SWEEP:FREQ:STEP $VAL"
    Private Const CMD_SET_PAUSE As String = "SWEEP:FREQ:PAUSE $VAL"
    Private Const CMD_SET_PAUSE2 As String = "SWEEP:PULSE PAUSE $VAL"
    Private Const CMD_INITIATE As String = "SWEEP:INITIATE"
    Private Const CMD_ABORT As String = "SWEEP:ABORT"
    ''' <summary>
    ''' btnSendCmds_Click sends this with the "?" removed, leaving "SYS:UPGRADE:CALDATA " with a
    ''' trailing space, and expects a reply containing "Ready".
    ''' </summary>
    Private Const CMD_CALDATA As String = "SYS:UPGRADE:CALDATA ?"
    Private Const CMD_FREQ_SET_OFFSET As String = "SOURCE:FREQUENCY:OFFSET $VAL"
    Private Const CMD_FREQ_GET_OFFSET As String = "SOURCE:FREQUENCY:OFFSET ?"
    Private Const CMD_WAVE_SET_OFFSET As String = "SOURCE:WAVELENGTH:OFFSET $VAL"
    Private Const CMD_WAVE_GET_OFFSET As String = "SOURCE:WAVELENGTH:OFFSET ?"
    Private Const CMD_DISPLAY_SET_UNIT As String = "SOURCE:DISPLAY:UNIT $VAL"
    Private Const CMD_DISPLAY_GET_UNIT As String = "SOURCE:DISPLAY:UNIT ?"
    ''' <summary>
    ''' Display unit as read by Init: 1 when the device reports a unit containing "HZ" but no "M",
    ''' otherwise 0. It picks which offset controls are enabled, and which unit lblOffsetFreq_Click
    ''' and lblOffsetWave_Click may switch to.
    ''' </summary>
    Private intDU As Integer = 0
#End Region


    Public intNum As Integer
    ''' <summary>
    ''' Text received by WriteThenRead, accumulated across calls. Sweep empties it before starting,
    ''' and timerSweep_Tick counts its characters for the progress label.
    ''' </summary>
    Public strResultPoints As String
    Public chResultPoints() As Char
    ''' <summary>
    ''' Start, stop and step of the wavelength and frequency sweeps, in that order, as last read by
    ''' Init. Sweep derives its point count from these arrays, not from the combo boxes.
    ''' </summary>
    Public dblWaveSweep(2) As Double
    Public dblFreSweep(2) As Double
    ''' <summary>
    ''' Expected number of sweep points, set by Sweep and shown as the denominator in lblSweep.
    ''' </summary>
    Public intPoints As Integer
    ''' <summary>
    ''' Scan mode index taken from cobScanMode. 0 selects the frequency sweep values; any other
    ''' index selects the wavelength values.
    ''' </summary>
    Public intMode As Integer
    '写指令到端口，每条指令均以“\r\n结尾”
    Public Function GMWrite(ByRef serP As System.IO.Ports.SerialPort, ByRef str As String) As Boolean
        ' The array has str.Length + 3 slots. The text fills indexes 0 to Length-1, CR and LF
        ' follow, and Length + 2 bytes are written. Example: "*idn?" (5 characters) sends 7 bytes
        ' ending 0D 0A.
        Dim bytes(str.Length + 2) As Byte
        Dim i As Short = 0
        For i = 0 To str.Length - 1
            bytes(i) = Asc(str(i))
        Next
        ' After the loop, i equals str.Length, so the terminator starts right after the text. For
        ' an empty string i stays 0 and only CR LF is sent.
        bytes(i) = &HD 'add 0D ，对应回车
        i += 1
        bytes(i) = &HA 'add 0A ，对应换行

        Try
            ' A write failure is reported as False. This includes a closed port or a timeout after
            ' the 3000 ms WriteTimeout set in Open. Every caller then returns an empty string
            ' without reading.
            serP.Write(bytes, 0, i + 1)
        Catch e As Exception
            Return False
        End Try
        Return True
    End Function

    '旧的命令发送程序 20150617，收到“>”结束
    Public Function WriteThenWait(ByRef serP As IO.Ports.SerialPort, ByRef str As String, ByRef txtBox As RichTextBox) As String
        ' Reads whatever has arrived on each pass and shows only the new part. It stops once the
        ' accumulated text holds ">", the port closes, or bAbort is True after a pass. Unlike
        ' WriteThenRead, it does not empty the input buffer first, so bytes left from an earlier
        ' reply count toward this one.
        Dim strResult As String = ""
        Dim recvd As Integer = 0

        '获得开始时间 
        Dim sDateTime As DateTime = DateTime.Now
        Try
            If Not GMWrite(serP, str) Then Return ""
        Catch ex As Exception
            Return ""
        End Try


        Try
            strResult = ""
            Do
                recvd = strResult.Length
                strResult += serP.ReadExisting()
                ' recvd is the length before this read, so Substring(recvd) is exactly the new
                ' chunk. For example, with 12 characters held and 5 arriving, only those 5 are
                ' appended.
                txtBox.AppendText(strResult.Substring(recvd))
                If strResult.Contains(">") Then
                    Exit Do
                End If
                If Not serP.IsOpen Then '检测到端口已经关闭则退出循环
                    Return strResult
                End If
                ' DoEvents lets button clicks, including Abort, run while this loop spins; without
                ' it the form would not respond until the device answers.
                Application.DoEvents()
            Loop While (Not (bAbort = True))
        Catch ex As Exception
            Return strResult
        End Try

        '获得结束时间 
        Dim eDateTime As DateTime = DateTime.Now
        ' Elapsed time is printed as the hour, minute, second and millisecond fields of one
        ' TimeSpan. For example, 1.25 s prints "0 h 0 m 1 s 250 ms".
        txtBox.AppendText("Time:" + (eDateTime - sDateTime).Hours.ToString + " h " + (eDateTime - sDateTime).Minutes.ToString + " m " + (eDateTime - sDateTime).Seconds.ToString + " s " + (eDateTime - sDateTime).Milliseconds.ToString + " ms")
        txtBox.AppendText(vbCrLf)
        Return strResult
    End Function


    '新的程序，对于无返回值的指令，检测到回车“>=\r\b”，或者检测到发送完成的“..”都认为返回正确。
    Public Function WriteThenWait1(ByRef serP As IO.Ports.SerialPort, ByRef str As String, ByRef txtBox As RichTextBox) As String
        ' Used by Init for all its queries. It has no abort check: only a ">" in the text or a
        ' closed port ends the loop. The returned text still holds the prompt, which Init removes
        ' with Replace.
        Dim strResult As String = ""
        Dim recvd As Integer = 0

        '获得开始时间 
        Dim sDateTime As DateTime = DateTime.Now
        Try
            If Not GMWrite(serP, str) Then Return ""
        Catch ex As Exception
            Return ""
        End Try


        Try
            strResult = ""
            Do
                ' This test runs before the next read. So a ">" that arrives without a preceding
                ' CR LF still ends the loop, one pass later than the CR LF + ">" test below.
                If strResult.Contains(">") Then
                    Exit Do
                End If
                recvd = strResult.Length
                strResult += serP.ReadExisting()
                txtBox.AppendText(strResult.Substring(recvd))
                '检测到发送完成
                If (strResult.Equals(".")) Then       '发送完成后发返回值里有个小数点“.”，此时把读到的小数点指令给替换掉，更新参数时一起更新
                    strResult = ""

                End If
                If (strResult.Contains(vbCrLf + ">")) Then
                    Exit Do
                End If
                If Not serP.IsOpen Then '检测到端口已经关闭则退出循环
                    Return strResult
                End If
                ' The loop polls ReadExisting without sleeping, so it runs continuously until the
                ' reply ends.
                Application.DoEvents()
            Loop While (True)
        Catch ex As Exception
            Return strResult
        End Try

        '获得结束时间 
        Dim eDateTime As DateTime = DateTime.Now
        txtBox.AppendText("Time:" + (eDateTime - sDateTime).Hours.ToString + " h " + (eDateTime - sDateTime).Minutes.ToString + " m " + (eDateTime - sDateTime).Seconds.ToString + " s " + (eDateTime - sDateTime).Milliseconds.ToString + " ms")
        txtBox.AppendText(vbCrLf)
        Return strResult
    End Function


    ''' <summary>
    ''' Sends str and waits until a chunk containing "&gt;" arrives, the port closes, or bAbort is
    ''' set during a sweep. Each chunk is shown once and strResult is cleared after it; strReply
    ''' keeps the whole reply, which is returned when "&gt;" arrives.
    ''' </summary>
    Public Function WriteThenRead(ByRef serP As IO.Ports.SerialPort, ByRef str As String, Optional ByRef txtBox As System.Windows.Forms.RichTextBox = Nothing) As String
        Dim strResult As String = ""
        Dim strReply As String = ""
        ' Emptying the input buffer first keeps bytes left from an earlier command out of this
        ' reply. The discarded text is neither shown nor returned.
        Try
            Do
                serP.ReadExisting() 'Read Existing data from last transportation
                Application.DoEvents()
            Loop While serP.BytesToRead <> 0
        Catch ex As Exception

            Return ""
        End Try

        Dim sDateTime As DateTime = DateTime.Now '获得开始时间
        Try
            If Not GMWrite(serP, str) Then Return ""
        Catch ex As Exception
            Return ""
        End Try


        Try
            strResult = "" 'strResult denote the returns for a cmd.
            Do
                ' strResult here is whatever the previous pass read and did not clear. With a text
                ' box it has already been cleared, so only the read below adds to strResultPoints.
                strResultPoints += strResult
                If strResult.Contains(">") Then
                    Dim eDateTime As DateTime = DateTime.Now '获得结束时间 
                    txtBox.AppendText(strResult)
                    txtBox.AppendText("Time:" + (eDateTime - sDateTime).Hours.ToString + " h " + (eDateTime - sDateTime).Minutes.ToString + " m " + (eDateTime - sDateTime).Seconds.ToString + " s " + (eDateTime - sDateTime).Milliseconds.ToString + " ms")
                    txtBox.AppendText(vbCrLf)
                    Return strResult
                End If
                strResult = serP.ReadExisting()
                strResultPoints += strResult
                strReply += strResult
                ' The return is strReply, every chunk since the write. Only the last chunk is
                ' written to the text box here, because earlier chunks were shown as they came.
                If strResult.Contains(">") Then
                    Dim eDateTime As DateTime = DateTime.Now '获得结束时间 
                    txtBox.AppendText(strResult)
                    txtBox.AppendText("Time:" + (eDateTime - sDateTime).Hours.ToString + " h " + (eDateTime - sDateTime).Minutes.ToString + " m " + (eDateTime - sDateTime).Seconds.ToString + " s " + (eDateTime - sDateTime).Milliseconds.ToString + " ms")
                    txtBox.AppendText(vbCrLf)
                    Return strReply
                End If
                If (Object.ReferenceEquals(txtBox, Nothing)) Then

                Else
                    txtBox.AppendText(strResult)
                    strResult = ""
                End If

                ' Only Sweep disables btnSweep, so this exit applies while SWEEP:INITIATE is
                ' waiting. Abort, reached through DoEvents, calls WriteThenRead again inside this
                ' loop, and whichever loop sees the flag first returns and clears it. The value
                ' returned is strResult, which is empty once a text box has shown the chunk.
                If (btnSweep.Enabled = False And bAbort) Then
                    Dim eDateTime As DateTime = DateTime.Now '获得结束时间 
                    txtBox.AppendText(strResult)
                    txtBox.AppendText("Time:" + (eDateTime - sDateTime).Hours.ToString + " h " + (eDateTime - sDateTime).Minutes.ToString + " m " + (eDateTime - sDateTime).Seconds.ToString + " s " + (eDateTime - sDateTime).Milliseconds.ToString + " ms")
                    txtBox.AppendText(vbCrLf)
                    bAbort = False
                    Return strResult
                End If

                ' A closed port ends the wait with whatever strResult currently holds.
                If Not serP.IsOpen Then '检测到端口已经关闭则退出循环
                    Return strResult
                End If
                Application.DoEvents()
            Loop While (True)
        Catch ex As Exception
            ' Exceptions from the port or the text box end the wait the same way, returning the
            ' current chunk.
            Return strResult
        End Try

        If (Object.ReferenceEquals(txtBox, Nothing)) Then

        Else
            Dim eDateTime As DateTime = DateTime.Now '获得结束时间 
            txtBox.AppendText("Time:" + (eDateTime - sDateTime).Hours.ToString + " h " + (eDateTime - sDateTime).Minutes.ToString + " m " + (eDateTime - sDateTime).Seconds.ToString + " s " + (eDateTime - sDateTime).Milliseconds.ToString + " ms")
            txtBox.AppendText(vbCrLf)
        End If
        Return strResult
    End Function

    Private Sub btnSend_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSend.Click
        ' The text is matched with Contains, so any command holding "SWEEP:INITIATE" or
        ' "SWEEP:ABORT" goes to Sweep or Abort. Those log and send the bare constant instead of
        ' the typed text.
        Dim sCMD As String = Me.comCMD.Text.Trim
        If sCMD.Contains(CMD_INITIATE) Then
            Sweep()
        ElseIf sCMD.Contains(CMD_ABORT) Then
            Abort()
        Else : txtResult.AppendText("【Send:】 " + sCMD + vbCrLf)
            ' Other text is sent as typed. Unlike btnSweep_Click, nothing refreshes the parameter
            ' controls afterwards.
            WriteThenRead(serPPM, sCMD, txtResult)
        End If
    End Sub

    Private Sub btnCls_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCls.Click
        txtResult.Clear()
    End Sub

    ''' <summary>
    ''' PortName cannot be changed on an open port, so calling this while serP is open ends in the
    ''' Catch and reports failure.
    ''' </summary>
    Public Function Open(ByRef serP As System.IO.Ports.SerialPort, ByVal sCom As String, Optional ByVal iBR As Integer = 9600) As String
        ' Settings are 8 data bits, no parity and one stop bit at the given baud rate. Callers
        ' recognise success by the " opened" suffix, which the failure text "failed to open." does
        ' not contain.
        Try
            With serP
                .PortName = sCom
                .BaudRate = iBR
                .StopBits = IO.Ports.StopBits.One
                .DataBits = 8
                .ReadTimeout = 3000
                .WriteTimeout = 3000
                .Parity = IO.Ports.Parity.None 'should match the PPM setup
                ' 1048576 bytes (1 MiB) of input buffer. Like PortName, SerialPort rejects a
                ' change of ReadBufferSize on an open port.
                .ReadBufferSize = 1048576 'Set Input-Buffer-Size
                If Not .IsOpen Then '如果端口已经打开则不打开端口
                    .Open()
                End If
            End With
            Return sCom + " opened"
        Catch ex As Exception
            Return sCom + " failed to open."
        End Try
    End Function

    ''' <summary>
    ''' Callers check the returned text for " closed", which the failure text " closing failed."
    ''' does not contain.
    ''' </summary>
    Public Function MyClose(ByRef serP As System.IO.Ports.SerialPort) As String
        Try
            serP.Close()
            Return serP.PortName + " closed"
        Catch ex As Exception
            Return serP.PortName + " closing failed."
        End Try
    End Function

    Private Sub InitCob(Optional ByVal iFreqMax As Integer = 196585, Optional ByVal iFreqMin As Integer = 191560, Optional ByVal iWaveMax As Integer = 1565, Optional ByVal iWaveMin As Integer = 1525)
        ' All frequency items are six-digit strings, so the combo's alphabetical sort matches
        ' numeric order.
        comFreq.Sorted = True
        ' With the values from Form1_Load, 191560 to 196585 in steps of 5 gives 1006 entries in
        ' each of the three lists. The wavelength loop below gives 41 entries (1525 to 1565).
        For i As Integer = iFreqMin To iFreqMax Step 5
            comFreq.Items.Add(i.ToString)
            cobStart.Items.Add(i.ToString)
            cobStop.Items.Add(i.ToString)
        Next
        For i As Integer = iWaveMin To iWaveMax
            cobWave.Items.Add(i.ToString)
            cobWaveStart.Items.Add(i.ToString)
            cobWaveStop.Items.Add(i.ToString)
        Next

        '初始化波长偏移量为-5--5，步长=0.0001,共100001个点
        For i As Double = -50 To 50.1 Step 0.1
            ' The loop adds 0.1 to a Double, so values drift slightly. Formatting with F1 hides
            ' the drift, and the bound of 50.1 rather than 50 keeps a value that lands just above
            ' 50 in the list.
            comOffSetFreq.Items.Add(Format(i, "F1"))
        Next
        For i As Double = -5 To 5.0001 Step 0.0001
            ' Same scheme at F4 for the wavelength offset, -5 to 5 by 0.0001, with 5.0001 as the
            ' bound.
            comOffSetWave.Items.Add(Format(i, "F4"))
        Next
    End Sub

    ''' <summary>
    ''' Queries the device one command at a time through WriteThenWait1, logging each first, then
    ''' writes every reply into the form. All steps share one Try, so the first exception skips
    ''' every later step silently. Such an exception can come from a reply that is not a number when
    ''' stored in a Double.
    ''' </summary>
    Private Function Init() As Boolean
        Dim temp(0) As String
        Dim sDisplay As String
        Try
            RecordeTheCmd(CMD_FREQ)
            Dim SFREQ_GET_VAL As String = WriteThenWait1(serPPM, CMD_FREQ, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_FREQ_GET_MAX)
            Dim SFREQ_GET_MAX As String = WriteThenWait1(serPPM, CMD_FREQ_GET_MAX, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_FREQ_GET_MIN)
            Dim SFREQ_GET_MIN As String = WriteThenWait1(serPPM, CMD_FREQ_GET_MIN, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_WAVE)
            Dim SWAVE_GET_VAL As String = WriteThenWait1(serPPM, CMD_WAVE, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_WAVE_GET_MAX)
            Dim SWAVE_GET_MAX As String = WriteThenWait1(serPPM, CMD_WAVE_GET_MAX, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_WAVE_GET_MIN)
            Dim SWAVE_GET_MIN As String = WriteThenWait1(serPPM, CMD_WAVE_GET_MIN, txtResult).Replace(">", "")
            '==============================================================================================================
            RecordeTheCmd(CMD_POWER)
            Dim SPOWER_GET_VAL As String = WriteThenWait1(serPPM, CMD_POWER, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_STATE)
            Dim SSTATE_GET_VAL As String = WriteThenWait1(serPPM, CMD_STATE, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_START)
            Dim SSWEEP_FREQ_START_VAL As String = WriteThenWait1(serPPM, CMD_START, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_STOP)
            Dim SSWEEP_FREQ_STOP_VAL As String = WriteThenWait1(serPPM, CMD_STOP, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_STEP)
            Dim SSWEEP_FREQ_STEP_VAL As String = WriteThenWait1(serPPM, CMD_STEP, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_PAUSE)
            Dim PAUSE_VAL As String = WriteThenWait1(serPPM, CMD_PAUSE, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_PULSE_PAUSE)
            Dim PAUSE_PULSE_VAL As String = WriteThenWait1(serPPM, CMD_PULSE_PAUSE, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_SWEEP_START)
            Dim SWEEP_START_VAL As String = WriteThenWait1(serPPM, CMD_SWEEP_START, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_SWEEP_STOP)
            Dim SWEEP_STOP_VAL As String = WriteThenWait1(serPPM, CMD_SWEEP_STOP, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_SWEEP_STEP)
            Dim SWEEP_STEP_VAL As String = WriteThenWait1(serPPM, CMD_SWEEP_STEP, txtResult).Replace(">", "")

            RecordeTheCmd(CMD_SWEEP_MODE)
            Dim SWEEP_MODE_VAL As String = WriteThenWait1(serPPM, CMD_SWEEP_MODE, txtResult).Replace(">", "")

            cobWaveStart.Text = SWEEP_START_VAL
            cobWaveStop.Text = SWEEP_STOP_VAL
            cobWaveStep.Text = SWEEP_STEP_VAL

            ' Assigning a String to a Double element converts it at run time, e.g. "1530.5" to
            ' 1530.5. Sweep later computes its point count from these values.
            dblWaveSweep(0) = SWEEP_START_VAL
            dblWaveSweep(1) = SWEEP_STOP_VAL
            dblWaveSweep(2) = SWEEP_STEP_VAL

            Me.comFreq.Text = SFREQ_GET_VAL
            Me.lblFreqMax1.Text = SFREQ_GET_MAX
            Me.lblFreqMin1.Text = SFREQ_GET_MIN
            Me.cobWave.Text = SWAVE_GET_VAL

            Me.lblPower1.Text = SPOWER_GET_VAL
            Me.lblWaveMax1.Text = SWAVE_GET_MAX
            Me.lblWaveMin1.Text = SWAVE_GET_MIN

            ' Any reply containing "ON" counts as on; everything else, including an empty reply,
            ' selects off. Changing rdoLaserStateOn.Checked here raises its CheckedChanged, whose
            ' handler sends STATE ON unless rdoLaserStateOn was the last sender it acted on.
            If SSTATE_GET_VAL.Contains("ON") Then
                Me.rdoLaserStateOn.Checked = True
                Me.rdoLaserStateOff.Checked = False
            Else
                Me.rdoLaserStateOn.Checked = False
                Me.rdoLaserStateOff.Checked = True
            End If

            cobStart.Text = SSWEEP_FREQ_START_VAL
            cobStop.Text = SSWEEP_FREQ_STOP_VAL
            cobStep.Text = SSWEEP_FREQ_STEP_VAL

            dblFreSweep(0) = SSWEEP_FREQ_START_VAL
            dblFreSweep(1) = SSWEEP_FREQ_STOP_VAL
            dblFreSweep(2) = SSWEEP_FREQ_STEP_VAL

            cobPause.Text = PAUSE_VAL
            cobPause2.Text = PAUSE_PULSE_VAL

            sMaxFreq = SFREQ_GET_MAX
            sMinFreq = SFREQ_GET_MIN
            sMaxWave = SWAVE_GET_MAX
            sMinWave = SWAVE_GET_MIN

            ' The mode reply is "type,scan": field 1 picks cobScanMode and field 0 picks
            ' cobModeType, so "2,1" gives type index 2 and scan index 1. btnSet1_Click builds the
            ' same order. A reply without a comma throws here and ends Init.
            cobScanMode.SelectedIndex = CInt(SWEEP_MODE_VAL.Split(",")(1))
            cobModeType.SelectedIndex = CInt(SWEEP_MODE_VAL.Split(",")(0))

            'Set frequency offset
            '====================================================================================================================
            '先获取单位
            sDisplay = WriteThenWait1(serPPM, CMD_DISPLAY, txtResult).Replace(">", "")
            RecordeTheCmd(CMD_FREQ_GET_OFFSET)
            ' Only the first comma-separated field is used as the unit.
            temp = sDisplay.Split(",")

            ' "M" is tested before "HZ", so a unit holding both, such as "MHZ", gives 0. "NM" also
            ' gives 0, "GHZ" gives 1, and anything unrecognised falls back to 0.
            If temp(0).ToUpper.Contains("M") Then
                intDU = 0
            ElseIf temp(0).ToUpper.Contains("HZ") Then
                intDU = 1
            Else
                intDU = 0
            End If

            ' Only the offset matching the unit is read; its controls are enabled and the other
            ' pair disabled. The reply is reformatted to the decimals of InitCob's list, e.g.
            ' "0.02" becomes "0.0200" for wavelength.
            If intDU = 1 Then
                Dim SFREQ_GET_OFFSET As String = WriteThenWait1(serPPM, CMD_FREQ_GET_OFFSET, txtResult).Replace(">", "")
                RecordeTheCmd(CMD_FREQ_GET_OFFSET)
                comOffSetFreq.Text = Format(Double.Parse(SFREQ_GET_OFFSET), "F1")
                comOffSetFreq.Enabled = True
                btnOffSetFreq.Enabled = True
                comOffSetWave.Enabled = False
                btnOffSetWave.Enabled = False
            Else
                Dim SWAVE_GET_OFFSET As String = WriteThenWait1(serPPM, CMD_WAVE_GET_OFFSET, txtResult).Replace(">", "")
                RecordeTheCmd(CMD_WAVE_GET_OFFSET)
                comOffSetWave.Text = Format(Double.Parse(SWAVE_GET_OFFSET), "F4")
                comOffSetFreq.Enabled = False
                btnOffSetFreq.Enabled = False
                comOffSetWave.Enabled = True
                btnOffSetWave.Enabled = True
            End If
            '=================================================================================================================

        Catch ex As Exception

        End Try
    End Function
    'Record each cmd to the textbox
    Private Sub RecordeTheCmd(ByRef sCmd As String)
        ' Only logs the command. Sending is left to the caller, so each call is paired with a
        ' WriteThen… method.
        txtResult.AppendText("【Send:】 " + sCmd + vbCrLf)
    End Sub

    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Dim sPort As String
        Dim iBR As Integer
        Dim sResult As String
        ' The button caption doubles as the connection state: "Open" means the port is closed, and
        ' "Close" means it is open.
        If btnOpen.Text.Equals("Open") Then
            sPort = Me.cobPort.Text.Trim 'remove redundant blank characters
            Try
                ' A non-numeric baud rate stops here, before the port is touched.
                iBR = Integer.Parse(Me.cobBR.Text.Trim)
            Catch ex As Exception
                MsgBox("the format of baudrate you input is not correct")
                Exit Sub
            End Try


            sResult = Open(serPPM, sPort, iBR)
            If sResult.Contains(" opened") Then
                btnOpen.Text = "Close"
                cobBR.Enabled = False
                cobPort.Enabled = False
                btnUpdate.Enabled = True
                gpSend.Enabled = True
                ' Sending vbCrLf makes GMWrite transmit CR LF CR LF. Waiting for the device's ">"
                ' leaves the port idle before "*idn?" is sent.
                WriteThenRead(serPPM, vbCrLf, txtResult) 'Read strInitnal

                ' The identification reply, minus its prompt, goes to the status bar.
                ToolStripStatusLabel1.Text = WriteThenRead(serPPM, "*idn?", txtResult).Replace(">", "")
                '尝试用串口转USB操作TLS1002时出现错误，不知道原因，使用btnupdate.performclick()方法更新通道参数
                btnUpdate.PerformClick() 'Initialization
            Else
                MsgBox("Opening failed.")
            End If
        ElseIf btnOpen.Text.Equals("Close") Then
            sResult = MyClose(serPPM)
            If sResult.Contains(" closed") Then
                btnOpen.Text = "Open"
                cobBR.Enabled = True
                cobPort.Enabled = True
                btnUpdate.Enabled = False
                gpSend.Enabled = False
            Else
                MsgBox("Closing fialed")
            End If
        End If
    End Sub

    Private Sub btnUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUpdate.Click
        ' Init pumps messages through DoEvents while waiting. Disabling the button keeps a second
        ' click from starting another Init in the middle of this one.
        btnUpdate.Enabled = False
        Init()
        btnUpdate.Enabled = True
    End Sub

    Private Sub Form1_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        If serPPM.IsOpen Then       '如果串口已经打开则在退出程序是自动关闭串口
            MyClose(serPPM)
        End If 'Close com port automatically when the form is closing.
        ' Fades out after the port is closed, over 11 steps of 20 ms.
        FormFade("out")
    End Sub

    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet2Min.Click, btnSetMax1.Click, btnSetMin1.Click, btnSet2Max.Click
        Dim Cmd As String
        ' One handler serves four buttons. The sender decides between frequency and wavelength and
        ' between MAX and MIN. The clicked button stays disabled during the exchange, so DoEvents
        ' cannot rerun it.
        If Object.ReferenceEquals(sender, btnSet2Max) Then
            btnSet2Max.Enabled = False
            Cmd = CMD_FREQ_SET_VAL.Replace("$VAL", "MAX")
            txtResult.AppendText("【Send:】 " + Cmd + vbCrLf)
            WriteThenRead(serPPM, Cmd, txtResult)
            btnSet2Max.Enabled = True
        ElseIf Object.ReferenceEquals(sender, btnSet2Min) Then
            btnSet2Min.Enabled = False
            Cmd = CMD_FREQ_SET_VAL.Replace("$VAL", "MIN")
            txtResult.AppendText("【Send:】 " + Cmd + vbCrLf)
            WriteThenRead(serPPM, Cmd, txtResult)
            btnSet2Min.Enabled = True
        ElseIf Object.ReferenceEquals(sender, btnSetMax1) Then
            btnSetMax1.Enabled = False
            Cmd = CMD_WAVE_SET_VAL.Replace("$VAL", "MAX")
            txtResult.AppendText("【Send:】 " + Cmd + vbCrLf)
            WriteThenRead(serPPM, Cmd, txtResult)
            btnSetMax1.Enabled = True
        ElseIf Object.ReferenceEquals(sender, btnSetMin1) Then
            btnSetMin1.Enabled = False
            Cmd = CMD_WAVE_SET_VAL.Replace("$VAL", "MIN")
            txtResult.AppendText("【Send:】 " + Cmd + vbCrLf)
            WriteThenRead(serPPM, Cmd, txtResult)
            btnSetMin1.Enabled = True


        End If

        ' Every branch ends with a refresh, so the displayed values come from the device after the
        ' change.
        btnUpdate.PerformClick()

    End Sub

    Private Sub rdoLaserStateOn_CheckedChanged(sender As Object, e As EventArgs) Handles rdoLaserStateOn.CheckedChanged
        ' A repeat event from the same control as the last one is ignored. objStateSender is shared
        ' with rdoLaserStateOff_Click, so only a change of control sends a command. The Checked
        ' assignments below raise CheckedChanged again and land here.
        If Object.ReferenceEquals(sender, objStateSender) Then
            Exit Sub
        Else
            objStateSender = sender     'Keep the pre-sender obj in the event
            Dim Cmd As String = CMD_STATE_ON
            txtResult.AppendText("【Send:】 " + Cmd + vbCrLf)
            WriteThenRead(serPPM, Cmd, txtResult)
            Me.rdoLaserStateOn.Checked = True
            Me.rdoLaserStateOff.Checked = False
            ' Red marks the laser as on; rdoLaserStateOff_Click sets it back to black.
            Me.lblLState.ForeColor = Color.Red
        End If

    End Sub

    ''' <summary>
    ''' Handles Click rather than CheckedChanged, so the Checked assignments below do not call it
    ''' again. It shares objStateSender with the On handler.
    ''' </summary>
    Private Sub rdoLaserStateOff_Click(sender As Object, e As EventArgs) Handles rdoLaserStateOff.Click
        If Object.ReferenceEquals(sender, objStateSender) Then
            Exit Sub
        Else
            objStateSender = sender     'Keep the pre-sender obj in the event
            Dim Cmd As String = CMD_STATE_OFF
            txtResult.AppendText("【Send:】 " + Cmd + vbCrLf)
            WriteThenRead(serPPM, Cmd, txtResult)
            Me.rdoLaserStateOn.Checked = False
            Me.rdoLaserStateOff.Checked = True
            Me.lblLState.ForeColor = Color.Black
        End If

    End Sub

    Private Sub rdoOutputOn_CheckedChanged(sender As Object, e As EventArgs) Handles rdoOutputOn.CheckedChanged

        ' objOutputSender plays the same role for the two output buttons, so only a change of
        ' control sends a command.
        If Object.ReferenceEquals(sender, objOutputSender) Then
            Exit Sub
        Else
            objOutputSender = sender     'Keep the pre-sender obj in the event
            Dim Cmd As String = CMD_OUTPUT_ON
            txtResult.AppendText("【Send:】 " + Cmd + vbCrLf)
            WriteThenRead(serPPM, Cmd, txtResult)
            Me.rdoOutputOn.Checked = True
            Me.rdoOutputOff.Checked = False
        End If

    End Sub

    Private Sub rdoOutputOff_CheckedChanged(sender As Object, e As EventArgs) Handles rdoOutputOff.CheckedChanged
        'Cmd should send according to the checkstate and the selected method.

        If Object.ReferenceEquals(sender, objOutputSender) Then
            Exit Sub
        Else
            objOutputSender = sender     'Keep the pre-sender obj in the event
            Dim Cmd As String = CMD_OUTPUT_OFF
            txtResult.AppendText("【Send:】 " + Cmd + vbCrLf)
            WriteThenRead(serPPM, Cmd, txtResult)
            Me.rdoOutputOn.Checked = False
            Me.rdoOutputOff.Checked = True
        End If
    End Sub

    ''' <summary>
    ''' Runs a sweep synchronously. It prepares the progress display, starts timerSweep and sends
    ''' SWEEP:INITIATE. It then blocks in WriteThenRead until the device's "&gt;", an abort or a
    ''' closed port, and finally restores the buttons and stops the timer.
    ''' </summary>
    Private Sub Sweep()
        bAbort = False
        btnSweep.Enabled = False
        btnAbort.Enabled = True
        Dim Cmd As String = CMD_INITIATE
        intNum = 1
        lblSweep.Visible = True
        intMode = cobScanMode.SelectedIndex

        ' Mode 0 (frequency) hides the progress label, so only wavelength sweeps show the count,
        ' although both compute it.
        If intMode = 0 Then
            lblSweep.Visible = False
            ' Example: start 191560, stop 196560, step 50 gives floor(5000 / 50) + 1 = 101 points.
            ' A range that is not a whole number of steps drops the remainder, e.g. 0 to 10 by 3
            ' gives 4.
            intPoints = Math.Floor((dblFreSweep(1) - dblFreSweep(0)) / dblFreSweep(2)) + 1
            lblSweep.Text = "0/" + CStr(intPoints)
        Else
            lblSweep.Visible = True
            intPoints = Math.Floor((dblWaveSweep(1) - dblWaveSweep(0)) / dblWaveSweep(2)) + 1
            lblSweep.Text = "0/" + CStr(intPoints)
        End If

        ' The timer ticks during the wait below, because WriteThenRead calls DoEvents.
        timerSweep.Enabled = True

        ' Emptied so the progress count starts from zero for this sweep.
        strResultPoints = ""
        txtResult.AppendText("【Send:】 " + Cmd + vbCrLf)
        WriteThenRead(serPPM, Cmd, txtResult)

        ' Reached only after WriteThenRead returns, whichever way the wait ended.
        btnSweep.Enabled = True
        btnAbort.Enabled = False
        bAbort = False
        timerSweep.Enabled = False
    End Sub
    ''' <summary>
    ''' Like Sweep but without progress tracking: it neither starts timerSweep nor resets
    ''' strResultPoints.
    ''' </summary>
    Private Sub Sweep_Cyc()
        btnSweep_Cyc.Enabled = False
        btnAbort.Enabled = True
        Dim Cmd As String = "SWEEP:SWEEP CYCLES"
        txtResult.AppendText("【Send:】 " + Cmd + vbCrLf)
        WriteThenRead(serPPM, Cmd, txtResult)
        btnSweep_Cyc.Enabled = True
        btnAbort.Enabled = False
        bAbort = False
    End Sub
    ''' <summary>
    ''' Usually runs nested inside Sweep's wait through DoEvents. Setting bAbort before sending lets
    ''' WriteThenRead stop waiting during a sweep.
    ''' </summary>
    Private Sub Abort()
        ''================================================================================
        ''终止循环，恢复记录按钮
        bAbort = True

        Dim Cmd As String = CMD_ABORT
        txtResult.AppendText("【Send:】 " + Cmd + vbCrLf)
        WriteThenRead(serPPM, Cmd, txtResult)

        ' Stopping the timer freezes lblSweep at its last count.
        timerSweep.Enabled = False
    End Sub
    Private Sub btnSweep_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSweep.Click
        ' Init runs after the sweep returns, so the controls are refreshed from the device once it
        ' is idle.
        Sweep()
        Init()
    End Sub

    Private Sub btnAbort_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAbort.Click
        Abort()
    End Sub

    Private Sub btnSet1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet1.Click
        intMode = cobScanMode.SelectedIndex

        If intMode = 0 Then
            lblSweep.Visible = False
        Else
            lblSweep.Visible = True
            lblSweep.Text = "0/0"
        End If

        ' The mode is sent first, then start, stop and step for the selected scan mode only, then
        ' both pauses. With no selection, SelectedIndex is -1; it is sent as it stands and skips
        ' both value blocks.
        Dim intScanMode, intModeType As Integer
        Dim Cmd As String
        intScanMode = cobScanMode.SelectedIndex
        intModeType = cobModeType.SelectedIndex

        ' Example: cobModeType index 2 and cobScanMode index 1 give "SWEEP:MODE 2,1", the order
        ' Init parses back.
        Cmd = CMD_SWEEP_SET_MODE.Replace("$VAL", intModeType.ToString + "," + intScanMode.ToString)
        RecordeTheCmd(Cmd)
        WriteThenRead(serPPM, Cmd, txtResult)

        If cobScanMode.SelectedIndex = 0 Then
            Cmd = CMD_SET_START.Replace("$VAL", Me.cobStart.Text.Trim)
            RecordeTheCmd(Cmd)
            WriteThenRead(serPPM, Cmd, txtResult)

            Cmd = CMD_SET_STOP.Replace("$VAL", Me.cobStop.Text.Trim)
            RecordeTheCmd(Cmd)
            WriteThenRead(serPPM, Cmd, txtResult)

            Cmd = CMD_SET_STEP.Replace("$VAL", Me.cobStep.Text.Trim)
            RecordeTheCmd(Cmd)
            WriteThenRead(serPPM, Cmd, txtResult)
        ElseIf cobScanMode.SelectedIndex = 1 Then
            Cmd = CMD_SWEEP_SET_START.Replace("$VAL", Me.cobWaveStart.Text.Trim)
            RecordeTheCmd(Cmd)
            WriteThenRead(serPPM, Cmd, txtResult)

            Cmd = CMD_SWEEP_SET_STOP.Replace("$VAL", Me.cobWaveStop.Text.Trim)
            RecordeTheCmd(Cmd)
            WriteThenRead(serPPM, Cmd, txtResult)

            Cmd = CMD_SWEEP_SET_STEP.Replace("$VAL", Me.cobWaveStep.Text.Trim)
            RecordeTheCmd(Cmd)
            WriteThenRead(serPPM, Cmd, txtResult)
        End If

        ' Both pause values are sent whatever the scan mode. The Replace on the reply has no
        ' effect because its result is discarded.
        Cmd = CMD_SET_PAUSE.Replace("$VAL", Me.cobPause.Text.Trim)
        RecordeTheCmd(Cmd) : WriteThenRead(serPPM, Cmd, txtResult).Replace(">", "")

        Cmd = CMD_SET_PAUSE2.Replace("$VAL", Me.cobPause2.Text.Trim)
        RecordeTheCmd(Cmd) : WriteThenRead(serPPM, Cmd, txtResult).Replace(">", "")

        ' The refresh also re-reads the stored sweep values that Sweep uses for its point count.
        btnUpdate.PerformClick()
    End Sub

    Private Sub btnSetFreq_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetFreq.Click
        ' The combo text is sent without any check against lblFreqMax1 or lblFreqMin1. The refresh
        ' afterwards shows the value the device reports.
        Dim Cmd As String = CMD_FREQ_SET_VAL.Replace("$VAL", Me.comFreq.Text.Trim)
        RecordeTheCmd(Cmd)
        WriteThenRead(serPPM, Cmd, txtResult).Replace(">", "")
        btnUpdate.PerformClick()
    End Sub

    Private Sub btnSetWave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetWave.Click
        Dim Cmd As String = CMD_WAVE_SET_VAL.Replace("$VAL", Me.cobWave.Text.Trim)
        RecordeTheCmd(Cmd)
        WriteThenRead(serPPM, Cmd, txtResult).Replace(">", "")
        btnUpdate.PerformClick()
    End Sub

    Private Sub Form1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fills the combo lists with the same ranges as InitCob's own defaults, before any port is
        ' open.
        InitCob(196585, 191560, 1565, 1525)

        cobPort.Items.Clear()
        ' The port list is read once here, from the names the system reports at load time.
        For i = 0 To My.Computer.Ports.SerialPortNames.Count - 1
            cobPort.Items.Add(My.Computer.Ports.SerialPortNames(i))
        Next
        DoubleBuffered = True
        ' Fade-in: opacity goes from 0 to 1 in 11 steps of 20 ms.
        FormFade("in")
    End Sub

    Private Sub comCMD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles comCMD.KeyPress
        ' Enter in the command box acts as Send. The two handlers below map Enter to Set for
        ' frequency and wavelength in the same way.
        If e.KeyChar = ControlChars.Cr Then Me.btnSend.PerformClick()
    End Sub

    Private Sub comFreq_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles comFreq.KeyPress
        If e.KeyChar = ControlChars.Cr Then Me.btnSetFreq.PerformClick()
    End Sub

    Private Sub cobWave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cobWave.KeyPress
        If e.KeyChar = ControlChars.Cr Then Me.btnSetWave.PerformClick()
    End Sub
    'file has some variables like the "Format" from PPM Manual, and no annotations. it has a header and the command must be displayed in first column, seperated by tab.
    Private Sub AddItemsFromFile(ByVal sPath As String)
        'define a stream of bytes to collect data from file--read
        Dim oFile As New System.IO.FileStream(sPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        ' After the header line is skipped, each line is added with tabs expanded to four spaces,
        ' for display. btnSendCmds_Click rereads the file itself. cobFile is not cleared here, so
        ' loading a file twice appends a second copy.
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(oFile) 'Creates a StreamReader
        Dim stemp As String
        'It reads the first line and ignore it.
        sr.ReadLine()
        While Not sr.EndOfStream
            stemp = sr.ReadLine.Replace(Microsoft.VisualBasic.vbTab, "    ")
            cobFile.Items.Add(stemp)
        End While
        oFile.Close() 'Close the file stream
        sr = Nothing 'Releases the StreamReader
    End Sub

    Private Sub btnFile_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFile.Click
        Dim sp As String
        dlgFile.ShowDialog()
        sp = dlgFile.FileName
        ' Only paths containing "U_0001" or "U_0005", in upper or lower case as written, are
        ' accepted. Any other choice leaves sPath as it was.
        If sp.Contains("U_0001") Or sp.Contains("u_0001") Or sp.Contains("U_0005") Or sp.Contains("u_0005") Then
            sPath = sp
            AddItemsFromFile(sPath)
            Application.DoEvents()
        End If
        ToolStripStatusLabel2.Text = "Ready"
    End Sub

    Private Sub btnSendCmds_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSendCmds.Click
        ' Needs an open port and a file chosen through btnFile_Click.
        If serPPM.IsOpen = False Or sPath Is Nothing Then
            Exit Sub
        End If

        'define a stream of bytes to collect data from file--read
        Dim oFile As New System.IO.FileStream(sPath, System.IO.FileMode.Open, System.IO.FileAccess.Read)
        Dim sr As System.IO.StreamReader = New System.IO.StreamReader(oFile)
        sr.ReadLine() 'Read the first line of header and skip the loop below.
        ' Splitting on CR alone leaves the LF of each CR LF line ending at the front of the next
        ' element. For example, "A\r\nB\r\n" gives "A", "\nB" and "\n", and each element is sent
        ' as it stands, with CR LF added by GMWrite.
        Dim arr As String() = sr.ReadToEnd.Split(Microsoft.VisualBasic.vbCr) '将字符串整体放入字符串数组列表中
        Dim recvStr As String = ""

        ' The device must answer the upgrade command with text containing "Ready" before any line
        ' is sent. Otherwise the file is closed and nothing else happens.
        recvStr = WriteThenRead(serPPM, CMD_CALDATA.Replace("?", ""), txtResult)


        If Not (recvStr.Contains("Ready")) Then
            oFile.Close()         'Close the file stream
            sr = Nothing
        Else
            Dim i As Integer = 0
            recvStr = ""
            For i = 0 To arr.Length - 1      '应该遍历数据行数+长度-1
                ' Lines go one after another, each waiting for the ">" prompt before the next is
                ' sent.
                recvStr = WriteThenRead(serPPM, arr(i), txtResult)
                ' Progress reads like "In Progress: 3\10" for the third of ten elements.
                ToolStripStatusLabel2.Text = "In Progress: " & (i + 1).ToString & "\" & arr.Length   '设置状态栏
                Application.DoEvents()

            Next
            ToolStripStatusLabel2.Text = "Ready"
            ' SerialPort.WriteLine ends with its NewLine, a single LF by default, rather than the
            ' CR LF that GMWrite adds. No reply is read for this line.
            serPPM.WriteLine("END")
            oFile.Close()         'Close the file stream
            sr = Nothing
            MsgBox("Done") 'Notice
        End If

    End Sub

    Private Sub Form1_Paint(ByVal sender As System.Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles MyBase.Paint

    End Sub

    Private Sub pbViewport_Click(sender As Object, e As EventArgs) Handles pbViewport.Click

    End Sub

    Private Sub pbViewport_MouseHover(sender As Object, e As EventArgs) Handles pbViewport.MouseHover
        ' Shows a hand cursor over the picture box while the pointer rests on it.
        Me.pbViewport.Cursor = Cursors.Hand

    End Sub

    Private Sub pbViewport_MouseMove(sender As Object, e As MouseEventArgs) Handles pbViewport.MouseMove
    End Sub

    ''' <summary>
    ''' FType is compared as text. Any value other than "in" or "out" just waits through the 11
    ''' steps without changing opacity. DoEvents in each step lets the new opacity paint.
    ''' </summary>
    Private Sub FormFade(ByVal FType As Object)
        'FType = "in" or "out"
        Dim i As Integer
        For i = 0 To 10
            If FType = "in" Then
                Me.Opacity = i / 10
            ElseIf FType = "out" Then
                Me.Opacity = 1 - i / 10
            End If
            Application.DoEvents()
            System.Threading.Thread.Sleep(20)
        Next
    End Sub

    Private Sub btnSweep_Cyc_Click(sender As Object, e As EventArgs) Handles btnSweep_Cyc.Click
        Sweep_Cyc()
    End Sub

    Private Sub timerSweep_Tick(sender As Object, e As EventArgs) Handles timerSweep.Tick
        Try
            ' The numerator is the number of characters received since Sweep reset
            ' strResultPoints, not a count of parsed points; 300 characters with 101 points shows
            ' "300/101". An exception, such as strResultPoints still being Nothing, leaves the
            ' label unchanged.
            chResultPoints = strResultPoints.ToCharArray
            lblSweep.Text = chResultPoints.Length & "/" & intPoints
        Catch ex As Exception
            Exit Sub
        End Try

    End Sub

    Private Sub lblOffsetFreq_Click(sender As Object, e As EventArgs) Handles lblOffsetFreq.Click
        ' Acts only while the unit is read as wavelength (intDU 0). It switches the display unit
        ' to HZ, and the refresh then enables the frequency offset controls.
        If intDU = 0 Then
            Dim Cmd As String = CMD_DISPLAY_SET_UNIT.Replace("$VAL", "HZ")
            RecordeTheCmd(Cmd)
            WriteThenRead(serPPM, Cmd, txtResult).Replace(">", "")
            btnUpdate.PerformClick()
        End If

    End Sub

    Private Sub lblOffsetWave_Click(sender As Object, e As EventArgs) Handles lblOffsetWave.Click
        ' Mirror of the frequency label: only while intDU is 1, it switches the unit to NM.
        If intDU = 1 Then
            Dim Cmd As String = CMD_DISPLAY_SET_UNIT.Replace("$VAL", "NM")
            RecordeTheCmd(Cmd)
            WriteThenRead(serPPM, Cmd, txtResult).Replace(">", "")
            btnUpdate.PerformClick()
        End If

    End Sub

    Private Sub btnOffSetFreq_Click(sender As Object, e As EventArgs) Handles btnOffSetFreq.Click
        ' The offset text is sent verbatim. The refresh reads the offset back in the current unit.
        Dim Cmd As String = CMD_FREQ_SET_OFFSET.Replace("$VAL", Me.comOffSetFreq.Text.Trim)
        RecordeTheCmd(Cmd)
        WriteThenRead(serPPM, Cmd, txtResult).Replace(">", "")
        btnUpdate.PerformClick()
    End Sub

    Private Sub btnOffSetWave_Click(sender As Object, e As EventArgs) Handles btnOffSetWave.Click
        ' Same as the frequency offset, for the wavelength offset list formatted to four decimals.
        Dim Cmd As String = CMD_WAVE_SET_OFFSET.Replace("$VAL", Me.comOffSetWave.Text.Trim)
        RecordeTheCmd(Cmd)
        WriteThenRead(serPPM, Cmd, txtResult).Replace(">", "")
        btnUpdate.PerformClick()
    End Sub


End Class
