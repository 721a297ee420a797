''' <summary>
''' Stand-in for the TLS-1006 laser, which is not attached here. It speaks the laser's serial
''' protocol on standard input and output (socat joins it to a pseudo-terminal that the program
''' opens as its serial port), keeps the laser's state and computes every answer from it. Each line
''' received is logged to standard error.
''' </summary>
Module Laser
    Private Const SPEED_OF_LIGHT As Double = 299792458 'nm * GHz, so nm = SPEED_OF_LIGHT / GHz
    Private Const FREQ_MIN As Double = 191560
    Private Const FREQ_MAX As Double = 196585
    Private Const WAVE_MIN As Double = 1525
    Private Const WAVE_MAX As Double = 1565
    Private Const POWER As Double = 10 'output power while the laser is on

    'Longer headers are not matched by a shorter one: the header has to end at " ", "?" or the line's end.
    Private ReadOnly sHeaders() As String = {"*IDN", "SOURCE:FREQUENCY", "SOURCE:WAVELENGTH", "SOURCE:POWER", "SOURCE:STATE",
        "SWEEP:FREQ:START", "SWEEP:FREQ:STOP", "SWEEP:FREQ:STEP", "SWEEP:FREQ:PAUSE", "SWEEP:PULSE PAUSE",
        "SWEEP:WAVE:START", "SWEEP:WAVE:STOP", "SWEEP:WAVE:STEP", "SWEEP:MODE", "SWEEP:OUTPUT:TOGGLE",
        "SOURCE:DISPLAY:UNIT", "SOURCE:FREQUENCY:OFFSET", "SOURCE:WAVELENGTH:OFFSET",
        "SWEEP:INITIATE", "SWEEP:SWEEP CYCLES", "SWEEP:ABORT", "SYS:UPGRADE:CALDATA"}

    Private dblFreq As Double = 193400 'the laser line in GHz; the wavelength follows from it
    Private bLaserOn As Boolean = False
    Private bOutputOn As Boolean = False
    Private sUnit As String = "NM"
    Private dblFreqOffset As Double = 0
    Private dblWaveOffset As Double = 0
    Private dblFreqSweep() As Double = {191700, 196100, 5} 'start, stop, step
    Private dblWaveSweep() As Double = {1528, 1538, 1}
    Private dblSynchDelay As Double = 0.001
    Private dblDwell As Double = 0.01
    Private intModeType As Integer = 0
    Private intModeScan As Integer = 1 '0 sweeps the frequency scan, 1 the wavelength scan
    Private bSweeping As Boolean = False
    Private bAbort As Boolean = False
    Private bUpload As Boolean = False
    Private lstCalData As New List(Of String)
    Private objOut As Stream
    Private ReadOnly objLock As New Object

    Sub Main()
        Dim objIn As Stream = Console.OpenStandardInput
        Dim bytBuf(4095) As Byte
        Dim sbLine As New StringBuilder
        Dim bCR As Boolean = False
        objOut = Console.OpenStandardOutput
        Do
            Dim n As Integer = objIn.Read(bytBuf, 0, bytBuf.Length)
            If n <= 0 Then Exit Do
            'The answers to all lines of one read go out together.
            Dim sbReply As New StringBuilder
            SyncLock objLock
                For i As Integer = 0 To n - 1
                    Dim ch As Char = ChrW(bytBuf(i))
                    If ch = ControlChars.Lf AndAlso bCR Then
                        bCR = False 'the LF of a CR LF
                    ElseIf ch = ControlChars.Cr OrElse ch = ControlChars.Lf Then
                        bCR = (ch = ControlChars.Cr)
                        Console.Error.WriteLine("received: " & sbLine.ToString)
                        sbReply.Append(Answer(sbLine.ToString))
                        sbLine.Clear()
                    Else
                        bCR = False
                        sbLine.Append(ch)
                    End If
                Next
                Send(sbReply.ToString)
            End SyncLock
        Loop
    End Sub

    'An answer goes out before its prompt, a moment apart, so that the program reads them in two pieces as a serial line may deliver them.
    Private Sub Send(ByVal sText As String)
        If sText = "" Then Exit Sub
        Dim intPrompt As Integer = sText.IndexOf(">"c)
        If intPrompt > 0 Then
            Send(sText.Substring(0, intPrompt))
            Thread.Sleep(10)
            sText = sText.Substring(intPrompt)
        End If
        SyncLock objLock
            Dim bytText() As Byte = Encoding.ASCII.GetBytes(sText)
            objOut.Write(bytText, 0, bytText.Length)
            objOut.Flush()
        End SyncLock
    End Sub

    'The answer to one line with its prompt, or Nothing where the line gets no answer.
    Private Function Answer(ByVal sLine As String) As String
        Dim s As String = sLine.Trim.ToUpperInvariant
        While s.Contains("  ")
            s = s.Replace("  ", " ")
        End While
        If bUpload Then
            If s = "END" Then
                bUpload = False
                Console.Error.WriteLine("calibration table: " & lstCalData.Count & " lines")
                Return Nothing
            End If
            If s <> "" Then lstCalData.Add(sLine)
            Return ">"
        End If
        If s = "" Then Return ">"
        For Each sHeader As String In sHeaders
            If s.StartsWith(sHeader) AndAlso (s.Length = sHeader.Length OrElse s(sHeader.Length) = " "c OrElse s(sHeader.Length) = "?"c) Then
                Dim sReply As String = Command(sHeader, s.Substring(sHeader.Length).Trim)
                If sReply Is Nothing Then Return Nothing
                Return sReply & ">"
            End If
        Next
        Return "ERROR>"
    End Function

    'Carries out one command: "" for a setting made, the value for a query, "ERROR" for a refusal.
    Private Function Command(ByVal sHeader As String, ByVal sArg As String) As String
        Select Case sHeader
            Case "*IDN"
                If sArg = "?" Then Return "TLS-1006 laser stand-in (stubs/Laser), no laser attached"
            Case "SOURCE:FREQUENCY"
                If sArg = "?MAX" Then Return Fmt(FREQ_MAX, "F1")
                If sArg = "?MIN" Then Return Fmt(FREQ_MIN, "F1")
                If sArg = "MAX" Then sArg = Fmt(FREQ_MAX, "R")
                If sArg = "MIN" Then sArg = Fmt(FREQ_MIN, "R")
                Return Setting(sArg, dblFreq, FREQ_MIN, FREQ_MAX, "F1")
            Case "SOURCE:WAVELENGTH"
                If sArg = "?MAX" Then Return Fmt(WAVE_MAX, "F3")
                If sArg = "?MIN" Then Return Fmt(WAVE_MIN, "F3")
                If sArg = "MAX" Then sArg = Fmt(WAVE_MAX, "R")
                If sArg = "MIN" Then sArg = Fmt(WAVE_MIN, "R")
                Dim dblWave As Double = SPEED_OF_LIGHT / dblFreq
                Dim sReply As String = Setting(sArg, dblWave, WAVE_MIN, WAVE_MAX, "F3")
                If sReply = "" Then dblFreq = SPEED_OF_LIGHT / dblWave
                Return sReply
            Case "SOURCE:POWER"
                If sArg = "?" Then Return Fmt(If(bLaserOn, POWER, 0), "F2")
            Case "SOURCE:STATE"
                Return OnOff(sArg, bLaserOn)
            Case "SWEEP:OUTPUT:TOGGLE"
                Return OnOff(sArg, bOutputOn)
            Case "SWEEP:FREQ:START"
                Return Setting(sArg, dblFreqSweep(0), FREQ_MIN, FREQ_MAX, "F1")
            Case "SWEEP:FREQ:STOP"
                Return Setting(sArg, dblFreqSweep(1), FREQ_MIN, FREQ_MAX, "F1")
            Case "SWEEP:FREQ:STEP"
                Return Setting(sArg, dblFreqSweep(2), Double.Epsilon, FREQ_MAX - FREQ_MIN, "R")
            Case "SWEEP:WAVE:START"
                Return Setting(sArg, dblWaveSweep(0), WAVE_MIN, WAVE_MAX, "F3")
            Case "SWEEP:WAVE:STOP"
                Return Setting(sArg, dblWaveSweep(1), WAVE_MIN, WAVE_MAX, "F3")
            Case "SWEEP:WAVE:STEP"
                Return Setting(sArg, dblWaveSweep(2), Double.Epsilon, WAVE_MAX - WAVE_MIN, "R")
            Case "SWEEP:FREQ:PAUSE"
                Return Setting(sArg, dblSynchDelay, 0, 60, "R")
            Case "SWEEP:PULSE PAUSE"
                Return Setting(sArg, dblDwell, 0, 60, "R")
            Case "SWEEP:MODE"
                If sArg = "?" Then Return intModeType & "," & intModeScan
                Dim sMode() As String = sArg.Split(","c)
                Dim intType, intScan As Integer
                If sMode.Length = 2 AndAlso Integer.TryParse(sMode(0), intType) AndAlso Integer.TryParse(sMode(1), intScan) AndAlso
                        intType >= 0 AndAlso intType <= 2 AndAlso intScan >= 0 AndAlso intScan <= 1 Then
                    intModeType = intType
                    intModeScan = intScan
                    Return ""
                End If
            Case "SOURCE:DISPLAY:UNIT"
                If sArg = "?" Then Return sUnit
                If sArg = "NM" OrElse sArg = "HZ" Then
                    sUnit = sArg
                    Return ""
                End If
            Case "SOURCE:FREQUENCY:OFFSET"
                Return Setting(sArg, dblFreqOffset, -50, 50, "F1")
            Case "SOURCE:WAVELENGTH:OFFSET"
                Return Setting(sArg, dblWaveOffset, -5, 5, "F4")
            Case "SWEEP:INITIATE", "SWEEP:SWEEP CYCLES"
                If sArg = "" AndAlso Not bSweeping Then
                    bSweeping = True
                    bAbort = False
                    Dim thrSweep As New Thread(AddressOf Sweep)
                    thrSweep.IsBackground = True
                    thrSweep.Start()
                    Return Nothing 'the sweep writes its own progress and prompt
                End If
            Case "SWEEP:ABORT"
                If bSweeping Then
                    bAbort = True
                    Return Nothing 'the sweep's own prompt answers it
                End If
                Return ""
            Case "SYS:UPGRADE:CALDATA"
                If sArg = "" Then
                    bUpload = True
                    lstCalData.Clear()
                    Return "Ready"
                End If
        End Select
        Return "ERROR"
    End Function

    'Goes through the scan that SWEEP:MODE chose: one "." a point after the dwell, then the prompt.
    Private Sub Sweep()
        Dim dblScan() As Double
        SyncLock objLock
            dblScan = CType(If(intModeScan = 0, dblFreqSweep, dblWaveSweep).Clone, Double())
        End SyncLock
        Dim intPoints As Integer = CInt(Math.Floor((dblScan(1) - dblScan(0)) / dblScan(2))) + 1
        For i As Integer = 0 To intPoints - 1
            If bAbort Then Exit For
            SyncLock objLock
                Dim dblPoint As Double = dblScan(0) + i * dblScan(2)
                dblFreq = If(intModeScan = 0, dblPoint, SPEED_OF_LIGHT / dblPoint)
            End SyncLock
            Thread.Sleep(TimeSpan.FromSeconds(dblDwell))
            Send(".")
        Next
        SyncLock objLock
            bSweeping = False
            Send(">")
        End SyncLock
    End Sub

    Private Function OnOff(ByVal sArg As String, ByRef bState As Boolean) As String
        If sArg = "?" Then Return If(bState, "ON", "OFF")
        If sArg = "ON" OrElse sArg = "OFF" Then
            bState = (sArg = "ON")
            Return ""
        End If
        Return "ERROR"
    End Function

    'A query ("?") answers the value; a number inside dblMin..dblMax sets it.
    Private Function Setting(ByVal sArg As String, ByRef dblValue As Double, ByVal dblMin As Double, ByVal dblMax As Double, ByVal sFormat As String) As String
        If sArg = "?" Then Return Fmt(dblValue, sFormat)
        Dim dblNew As Double
        If Not Double.TryParse(sArg, NumberStyles.Float, CultureInfo.InvariantCulture, dblNew) OrElse dblNew < dblMin OrElse dblNew > dblMax Then
            Return "ERROR"
        End If
        dblValue = dblNew
        Return ""
    End Function

    Private Function Fmt(ByVal dblValue As Double, ByVal sFormat As String) As String
        Return dblValue.ToString(sFormat, CultureInfo.InvariantCulture)
    End Function
End Module
