''' <summary>Test helper: runs the device stand-in (stubs/DeviceStandIn) on a port of its own.</summary>
Public Class StandIn
    Implements IDisposable

    Public ReadOnly Port As String
    Private ReadOnly Proc As Process
    Private ReadOnly Said As New Text.StringBuilder

    Public Sub New(ByVal Kind As String, ByVal Port As String)
        Me.Port = Port
        Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(BuildFolder, "DeviceStandIn.exe") & """ " & Kind & " " & Port) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardInput = True}
        Proc = Process.Start(Info)
        AddHandler Proc.OutputDataReceived, Sub(Sender, Line)
                                                ' Output lines arrive on a different thread from the
                                                ' test's, so Said is touched only under its lock.
                                                SyncLock Said
                                                    Said.AppendLine(Line.Data)
                                                End SyncLock
                                            End Sub
        Proc.BeginOutputReadLine()
        PumpUntil(Function() Output.Contains("READY"))
    End Sub

    ''' <summary>All the stand-in has written so far.</summary>
    Public ReadOnly Property Output As String
        Get
            SyncLock Said
                Return Said.ToString()
            End SyncLock
        End Get
    End Property

    ''' <summary>A line on the stand-in's standard input ("away", "new NAME").</summary>
    Public Sub Say(ByVal Line As String)
        Proc.StandardInput.WriteLine(Line)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        If Proc.HasExited Then Return
        Proc.StandardInput.Close()
        If Not Proc.WaitForExit(5000) Then Proc.Kill()
    End Sub
End Class
