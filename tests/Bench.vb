<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' One test's setting: the laser stand-in of stubs/ joined by socat to a pseudo-terminal at the
''' port that TLS1006_PORT names (default /dev/ttyUSB9), and Form1 shown as the program shows it.
''' </summary>
Public Class Bench
    Implements IDisposable

    Public ReadOnly Port As String = If(Environment.GetEnvironmentVariable("TLS1006_PORT"), "/dev/ttyUSB9")
    Public ReadOnly Form As Form1
    Private ReadOnly objSocat As Process
    Private ReadOnly lstReceived As New List(Of String)

    Public Sub New()
        Dim dirOut As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory.TrimEnd("/"c)) 'tests/bin/CONFIG/net48
        Dim sLaser As String = Path.Combine(dirOut.Parent.Parent.Parent.Parent.FullName, "stubs", "Laser", "bin", dirOut.Parent.Name, "net48", "Laser.exe")
        Dim psi As New ProcessStartInfo("socat", "pty,raw,echo=0,link=" & Port & " EXEC:""mono " & sLaser & """")
        psi.UseShellExecute = False
        psi.RedirectStandardError = True
        psi.EnvironmentVariables.Remove("LD_PRELOAD")
        objSocat = Process.Start(psi)
        AddHandler objSocat.ErrorDataReceived, Sub(s, e)
                                                   SyncLock lstReceived
                                                       If e.Data IsNot Nothing Then lstReceived.Add(e.Data)
                                                   End SyncLock
                                               End Sub
        objSocat.BeginErrorReadLine()
        Dim sw As Stopwatch = Stopwatch.StartNew
        While Not File.Exists(Port) AndAlso sw.ElapsedMilliseconds < 10000
            Threading.Thread.Sleep(50)
        End While
        Form = New Form1
        Form.Show()
    End Sub

    ''' <summary>Picks the port from ComPort and clicks Open, as a user does.</summary>
    Public Sub Open()
        Form.cobPort.SelectedItem = Port
        Form.btnOpen.PerformClick()
    End Sub

    ''' <summary>Sends a typed command from the (hidden) command panel, as its Send button does.</summary>
    Public Sub Type(ByVal sCmd As String)
        Form.comCMD.Text = sCmd
        Raise(Form.btnSend, "Click")
    End Sub

    ''' <summary>The lines that the stand-in logged, after a moment for its log to arrive.</summary>
    Public Function Log() As List(Of String)
        Threading.Thread.Sleep(300)
        SyncLock lstReceived
            Return New List(Of String)(lstReceived)
        End SyncLock
    End Function

    ''' <summary>Raises a control's event as the user's action does, such as Click on a hidden button.</summary>
    Public Shared Sub Raise(ByVal ctl As Object, ByVal sEvent As String, Optional ByVal e As EventArgs = Nothing)
        ctl.GetType.GetMethod("On" & sEvent, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic,
                              Nothing, {If(e, EventArgs.Empty).GetType}, Nothing).Invoke(ctl, {If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Runs an action while a timer on this thread calls onTick, as the program's waits let it.</summary>
    Public Shared Sub Watching(ByVal action As Action, ByVal onTick As Action)
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub() onTick()
        tmr.Start()
        Try
            action()
        Finally
            tmr.Dispose()
        End Try
    End Sub

    ''' <summary>
    ''' Runs an action while each modal window that it opens (MsgBox, file dialog) is handed to
    ''' onModal, or closed; gives the titles of those windows.
    ''' </summary>
    Public Function WhileModal(ByVal action As Action, Optional ByVal onModal As Action(Of Form) = Nothing) As List(Of String)
        Dim lstSeen As New List(Of String)
        Watching(action, Sub()
                             For Each f As Form In Application.OpenForms.Cast(Of Form).ToList
                                 If f IsNot Form AndAlso f.Modal AndAlso f.Visible Then
                                     lstSeen.Add(f.Text)
                                     If onModal Is Nothing Then f.Close() Else onModal(f)
                                 End If
                             Next
                         End Sub)
        Return lstSeen
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Form.Close()
        Form.Dispose()
        Process.Start("kill", objSocat.Id.ToString).WaitForExit()
        objSocat.WaitForExit()
    End Sub
End Class
