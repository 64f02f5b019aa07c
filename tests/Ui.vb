''' <summary>
''' Test helpers: drives the program's forms, answers its message boxes and reads their texts,
''' and runs a scenario in a process of its own where the program ends itself (End).
''' </summary>
Public Module Ui

    ''' <summary>The texts of the message boxes answered so far.</summary>
    Public ReadOnly Boxes As New List(Of String)
    ''' <summary>What the next message boxes are answered with.</summary>
    Public Answer As DialogResult = DialogResult.OK
    Private Watcher As Timer

    ''' <summary>The folder of the build, where the program's data files lie.</summary>
    Public ReadOnly Property BuildFolder As String
        Get
            Return Path.GetDirectoryName(GetType(Ui).Assembly.Location)
        End Get
    End Property

    ''' <summary>
    ''' A child process runs one scenario: "DynaDimmer.Tests.exe Class.Method". Every message box
    ''' text is written to standard output as "BOX:text".
    ''' </summary>
    Public Function Main(ByVal Args As String()) As Integer
        WatchBoxes()
        AddHandler BoxShown, Sub(Text) Console.WriteLine("BOX:" & Text)
        Dim Dot As Integer = Args(0).LastIndexOf(".")
        Dim Scenario As Reflection.MethodInfo = GetType(Ui).Assembly.GetType("DynaDimmer.Tests." & Args(0).Substring(0, Dot)).GetMethod(Args(0).Substring(Dot + 1))
        Scenario.Invoke(Nothing, If(Scenario.GetParameters().Length = 0, Nothing, New Object() {Args(1)}))
        Console.WriteLine("DONE")
        Return 0
    End Function

    Public Event BoxShown(ByVal Text As String)

    ''' <summary>Starts answering message boxes on this thread.</summary>
    Public Sub WatchBoxes()
        Boxes.Clear()
        Answer = DialogResult.OK
        If Watcher Is Nothing Then
            Watcher = New Timer With {.Interval = 50}
            AddHandler Watcher.Tick, AddressOf CloseBoxes
        End If
        Watcher.Start()
    End Sub

    Private Sub CloseBoxes(ByVal sender As Object, ByVal e As EventArgs)
        For Each Box As Form In New List(Of Form)(Application.OpenForms.Cast(Of Form))
            If Box.GetType().Name = "MessageBoxForm" AndAlso Box.Visible Then
                Dim Text As String = Box.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Box)
                Boxes.Add(Text)
                RaiseEvent BoxShown(Text)
                Box.DialogResult = Answer
            End If
        Next
    End Sub

    ''' <summary>Runs the message loop for a while, so timers tick.</summary>
    Public Sub Pump(ByVal Milliseconds As Integer)
        Dim Until As Date = Now.AddMilliseconds(Milliseconds)
        While Now < Until
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        End While
    End Sub

    ''' <summary>
    ''' The main screen as the program opens it (its default instance), in the build folder, with
    ''' no COM port chosen.
    ''' </summary>
    Public Function NewMain(ByVal Region As Integer, Optional ByVal Language As String = "English") As frmDynaDimmer
        Directory.SetCurrentDirectory(BuildFolder)
        Global.DynaDimmer.My.MySettings.Default.SelectedRegion = Region
        Global.DynaDimmer.My.MySettings.Default.SelectedApplicationLanguage = Language
        Global.DynaDimmer.My.MySettings.Default.SelectedProgrammerLanguage = Language
        Global.DynaDimmer.My.MySettings.Default.SelectedApplicationOffset = ""
        Global.DynaDimmer.My.MySettings.Default.SelectedApplicationComport = ""
        WatchBoxes()
        Dim Main As frmDynaDimmer = Global.DynaDimmer.My.MyProject.Forms.frmDynaDimmer
        Main.Show()
        Pump(100)
        Return Main
    End Function

    ''' <summary>Runs the message loop until Condition holds, for Seconds at the most.</summary>
    Public Function PumpUntil(ByVal Condition As Func(Of Boolean), Optional ByVal Seconds As Integer = 8) As Boolean
        Dim Until As Date = Now.AddSeconds(Seconds)
        While Not Condition() AndAlso Now < Until
            Pump(50)
        End While
        Return Condition()
    End Function

    ''' <summary>The open form of this kind, Nothing when there is none.</summary>
    Public Function Opened(Of T As Form)() As T
        Return Application.OpenForms.OfType(Of T)().FirstOrDefault()
    End Function

    ''' <summary>Moves a track bar as the user does: its value, then its Scroll event.</summary>
    Public Sub Slide(ByVal Bar As TrackBar, ByVal Value As Integer)
        Bar.Value = Value
        Call_(Bar, "OnScroll", EventArgs.Empty)
    End Sub

    ''' <summary>The example schedule: lamp SON-T 70W, 50 % from 20:00 to 04:00, and a name.</summary>
    Public Sub SetSchedule(ByVal Main As frmDynaDimmer, ByVal Name As String)
        Main.cmbLampType.SelectedItem = "SON-T 70W"
        Slide(Main.trbTijd4, 60)
        Slide(Main.trbTijd3, 52)
        Slide(Main.trbTijd2, 36)
        Slide(Main.trbTijd1, 20)
        Slide(Main.trbNiveau2, 10)
        Slide(Main.trbNiveau3, 10)
        Main.txtDimregime.Text = Name
    End Sub

    ''' <summary>Checks that the screen shows the example schedule of SetSchedule at Location.</summary>
    Public Sub AssertExampleSchedule(ByVal Main As frmDynaDimmer, ByVal Location As String)
        Assert.Equal("SON-T 70W", Main.cmbLampType.Text)
        Assert.Equal(Location, Main.cmbMidnightOffset.Text)
        Assert.Equal({20, 36, 52, 60}, {Main.trbTijd1.Value, Main.trbTijd2.Value, Main.trbTijd3.Value, Main.trbTijd4.Value})
        Assert.Equal({"100", "50", "50", "100", "100"}, {Main.txtPercentage1.Text, Main.txtPercentage2.Text, Main.txtPercentage3.Text, Main.txtPercentage4.Text, Main.txtPercentage5.Text})
    End Sub

    ''' <summary>Calls a member of the form that the program keeps private.</summary>
    Public Function Call_(ByVal Target As Object, ByVal Name As String, ParamArray Args As Object()) As Object
        Return Target.GetType().GetMethod(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.Instance).Invoke(Target, Args)
    End Function

    ''' <summary>Reads a field of the form that the program keeps private.</summary>
    Public Function Field(ByVal Target As Object, ByVal Name As String) As Object
        Return Target.GetType().GetField(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Target)
    End Function

    ''' <summary>
    ''' Runs Class.Method in a process of its own, in Folder (the build folder unless given), and
    ''' gives back what it wrote.
    ''' </summary>
    Public Function Child(ByVal Scenario As String, Optional ByVal Folder As String = Nothing, Optional ByVal Argument As String = "") As String
        Folder = If(Folder, BuildFolder)
        Dim Info As New ProcessStartInfo("mono", """" & Path.Combine(Folder, "DynaDimmer.Tests.exe") & """ " & Scenario & " " & Argument) With {
            .UseShellExecute = False, .RedirectStandardOutput = True, .WorkingDirectory = Folder}
        Using Proc As Process = Process.Start(Info)
            Dim Output As String = Proc.StandardOutput.ReadToEnd()
            Proc.WaitForExit()
            Return Output
        End Using
    End Function

    ''' <summary>A copy of the build folder, for a scenario that changes the data files.</summary>
    Public Function CopyOfBuild() As String
        Dim Folder As String = Path.Combine(Path.GetTempPath(), "dynadimmer-" & Guid.NewGuid().ToString("N"))
        Directory.CreateDirectory(Folder)
        For Each F As String In Directory.GetFiles(BuildFolder)
            File.Copy(F, Path.Combine(Folder, Path.GetFileName(F)))
        Next
        Return Folder
    End Function
End Module
