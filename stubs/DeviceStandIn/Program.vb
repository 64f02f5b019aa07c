''' <summary>
''' Device stand-in, not the real device: a plain stand-in for the dimmer programmer (RS232, memory
''' slots A, B and C) or for a dimmer unit on USB, so that the program's device jobs can run on a
''' machine without either. It opens a pseudo-terminal, links it as a serial port (for example
''' /dev/ttyUSB0, which Mono lists as a COM port) and answers what the program sends, from what it
''' was sent before.
'''   mono DeviceStandIn.exe programmer /dev/ttyUSB0
'''   mono DeviceStandIn.exe unit /dev/ttyUSB1
''' It writes every record it stores to standard output as "STORED slot:record" and every display
''' text as "TEXT key:text". A unit reads its standard input: "away" takes the unit away (it stops
''' answering), "new NAME" connects a fresh unit called NAME. The end of standard input, or
''' Ctrl+C, ends the stand-in and removes the link.
''' </summary>
Module Program

    Private Const O_RDWR As Integer = 2
    Private Const O_NOCTTY As Integer = &H100

    <DllImport("libc", SetLastError:=True)> Private Function posix_openpt(ByVal Flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function grantpt(ByVal Fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function unlockpt(ByVal Fd As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function ptsname(ByVal Fd As Integer) As IntPtr
    End Function
    <DllImport("libc")> Private Function open(ByVal Path As String, ByVal Flags As Integer) As Integer
    End Function
    <DllImport("libc")> Private Function read(ByVal Fd As Integer, ByVal Buffer As Byte(), ByVal Count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Function write(ByVal Fd As Integer, ByVal Buffer As Byte(), ByVal Count As IntPtr) As IntPtr
    End Function
    <DllImport("libc")> Private Function tcgetattr(ByVal Fd As Integer, ByVal Termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Sub cfmakeraw(ByVal Termios As Byte())
    End Sub
    <DllImport("libc")> Private Function tcsetattr(ByVal Fd As Integer, ByVal Actions As Integer, ByVal Termios As Byte()) As Integer
    End Function
    <DllImport("libc")> Private Function symlink(ByVal Target As String, ByVal Link As String) As Integer
    End Function
    <DllImport("libc")> Private Function unlink(ByVal Path As String) As Integer
    End Function

    Private Master As Integer
    Private Link As String
    Private Unit As Boolean
    ''' <summary>What the device holds: slots A, B and C of a programmer, "U" of a unit.</summary>
    Private ReadOnly Memory As New Dictionary(Of String, String)
    Private Attached As Boolean = True

    Function Main(ByVal Args As String()) As Integer
        If Args.Length <> 2 OrElse (Args(0) <> "programmer" AndAlso Args(0) <> "unit") Then
            Console.Error.WriteLine("usage: DeviceStandIn.exe programmer|unit /dev/ttyUSB<n>")
            Return 2
        End If
        Unit = Args(0) = "unit"
        Link = Args(1)
        Master = posix_openpt(O_RDWR Or O_NOCTTY)
        If Master < 0 OrElse grantpt(Master) <> 0 OrElse unlockpt(Master) <> 0 Then
            Console.Error.WriteLine("no pseudo-terminal: error " & Marshal.GetLastWin32Error())
            Return 1
        End If
        Dim SlaveName As String = Marshal.PtrToStringAnsi(ptsname(Master))
        ' The stand-in keeps the other side open too, raw, so the link stays usable while the
        ' program has the port closed.
        Dim Slave As Integer = open(SlaveName, O_RDWR Or O_NOCTTY)
        Dim Termios(255) As Byte
        tcgetattr(Slave, Termios)
        cfmakeraw(Termios)
        tcsetattr(Slave, 0, Termios)
        unlink(Link)
        If symlink(SlaveName, Link) <> 0 Then
            Console.Error.WriteLine("cannot link " & Link)
            Return 1
        End If
        AddHandler Console.CancelKeyPress, Sub() unlink(Link)
        If Unit Then
            Memory("U") = FreshRecord("Unit 1")
        Else
            For Each Slot As String In {"A", "B", "C"}
                Memory(Slot) = FreshRecord("Slot " & Slot)
            Next
        End If
        Dim Reader As New Threading.Thread(AddressOf Listen) With {.IsBackground = True}
        Reader.Start()
        Console.WriteLine("READY " & Link & " -> " & SlaveName)
        Dim Command As String = Console.ReadLine()
        While Command IsNot Nothing
            If Command = "away" Then
                Attached = False
            ElseIf Command.StartsWith("new ") Then
                SyncLock Memory
                    Memory("U") = FreshRecord(Command.Substring(4))
                End SyncLock
                Attached = True
            End If
            Console.WriteLine("UNIT " & If(Attached, "attached", "away"))
            Command = Console.ReadLine()
        End While
        unlink(Link)
        Return 0
    End Function

    ''' <summary>The record of a fresh device: the name, 100 % from 20:00 to 06:00, lamp 1, location 1.</summary>
    Private Function FreshRecord(ByVal Name As String) As String
        Return Left(Name & New String("-"c, 16), 16) & ",BC,710,BC,800,BC,8F0,BC,96C,BC,0101FFFF"
    End Function

    ''' <summary>Reads what the program sends and answers each line that ends with CR.</summary>
    Private Sub Listen()
        Dim Buffer(255) As Byte
        Dim Line As New Text.StringBuilder
        Do
            Dim Count As Integer = read(Master, Buffer, New IntPtr(Buffer.Length)).ToInt32()
            If Count <= 0 Then
                Threading.Thread.Sleep(50)
                Continue Do
            End If
            For I As Integer = 0 To Count - 1
                If Buffer(I) = 13 Then
                    Answer(Line.ToString())
                    Line.Clear()
                ElseIf Buffer(I) <> 10 Then
                    Line.Append(ChrW(Buffer(I)))
                End If
            Next
        Loop
    End Sub

    Private Sub Answer(ByVal Line As String)
        If Unit Then
            If Not Attached Then Return
            SyncLock Memory
                If Line.StartsWith(";PUT,") Then
                    Memory("U") = Line.Substring(5)
                    Console.WriteLine("STORED U:" & Memory("U"))
                ElseIf Line = ";GET" Then
                    ' The unit echoes the command (";GET", CR, LF) before the record it holds.
                    Send(";GET" & vbCr & vbLf & Memory("U") & vbCr)
                End If
            End SyncLock
        ElseIf Line.StartsWith("$PROG") Then
            Send("Dynadimmer flex programmer V0" & vbCr)
        ElseIf Line.StartsWith(";PUT,") AndAlso Line.Length > 7 Then
            Memory(Line.Substring(5, 1)) = Line.Substring(7)
            Console.WriteLine("STORED " & Line.Substring(5, 1) & ":" & Line.Substring(7))
        ElseIf Line.StartsWith(";GET,") AndAlso Memory.ContainsKey(Line.Substring(5)) Then
            Send(Line.Substring(5) & "," & Memory(Line.Substring(5)) & vbCr)
        ElseIf Line.StartsWith("TXT_") AndAlso Line.Contains(":") Then
            Console.WriteLine("TEXT " & Line)
            Send("OK" & vbCr)
        End If
    End Sub

    Private Sub Send(ByVal Text As String)
        Dim Bytes As Byte() = Text.Select(Function(C) CByte(AscW(C) And &HFF)).ToArray()
        write(Master, Bytes, New IntPtr(Bytes.Length))
    End Sub
End Module
