''' <summary>The RS232 programmer and the USB unit, through the device stand-in.</summary>
Public Class DeviceTests
    Implements IDisposable

    Private ReadOnly Programmer As New StandIn("programmer", "/dev/ttyUSB70")
    Private ReadOnly Unit As New StandIn("unit", "/dev/ttyUSB71")
    Private ReadOnly Main As frmDynaDimmer = NewMain(1)
    ''' <summary>The example schedule's record at the location without offset (code 22, 16 hex).</summary>
    Private Const Record As String = ",BC,710,6C,800,6C,8F0,BC,968,BC,0116FFFF"

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Close()
        Programmer.Dispose()
        Unit.Dispose()
    End Sub

    ''' <summary>
    ''' The connection state is read from the suffix of the form's title.
    ''' </summary>
    Private Function Connected() As Boolean
        Return Main.Text.EndsWith("(programmer connected)")
    End Function

    ''' <summary>
    ''' Choosing COM and then typing the programmer's port makes the form try that port. The test
    ''' fails unless the title reaches the connected suffix.
    ''' </summary>
    Private Sub ConnectProgrammer()
        Main.rbCOM.Checked = True
        Main.cmbCompoort.Text = Programmer.Port
        Assert.True(PumpUntil(AddressOf Connected))
    End Sub

    ''' <summary>
    ''' The offset is forced to the location without offset, so stored records match Record. With
    ''' Amsterdam, as in the Save test, every time field is 14 hex (20) higher; for example, 710
    ''' becomes 724.
    ''' </summary>
    Private Sub SetSchedule(ByVal Name As String)
        Ui.SetSchedule(Main, Name)
        Main.cmbMidnightOffset.SelectedItem = "Central Europe (no offset)"
    End Sub

    ''' <summary>
    ''' Choosing USB shows a WarningDialog that keeps the form disabled until OK is clicked, so OK
    ''' is pressed before the port is typed.
    ''' </summary>
    Private Sub ChooseUsb()
        Main.rbUSB.Checked = True
        Pump(200)
        Opened(Of WarningDialog)().OK_Button.PerformClick()
        Main.cmbCompoort.Text = Unit.Port
    End Sub

    <Fact>
    Public Sub TheProgrammerAnswersAndTheTitleSaysConnected()
        ConnectProgrammer()
        Assert.Equal("Dynadimmer programmer V2.4.0   (programmer connected)", Main.Text)
        ' The connected port is also written to the settings.
        Assert.Equal(Programmer.Port, Global.DynaDimmer.My.MySettings.Default.SelectedApplicationComport)
    End Sub

    <Fact>
    Public Sub NoAnswerSaysNotConnectedAndAPortThatCannotOpenGivesItsMessage()
        ' The unit's port does not answer as a programmer, so connecting to it ends in the
        ' not-connected title.
        Main.rbCOM.Checked = True
        Main.cmbCompoort.Text = Unit.Port
        Assert.True(PumpUntil(Function() Main.Text.EndsWith("(programmer not connected)")))
        ' With the unit's process ended, moving to the programmer port and back makes the form
        ' reopen a port that nothing serves. Exactly one message box, naming that port, is
        ' expected.
        Unit.Dispose()
        Main.cmbCompoort.Text = Programmer.Port
        Main.cmbCompoort.Text = Unit.Port
        Pump(200)
        Assert.Equal({"Could not open port " & Unit.Port}, Boxes)
    End Sub

    <Fact>
    Public Sub ProgramSlotAStoresTheRecordAndReportsTheReadBack()
        ConnectProgrammer()
        SetSchedule("Park")
        Main.cmdProgrammeerA.PerformClick()
        Assert.True(PumpUntil(Function() Boxes.Count > 0))
        Assert.Equal({"Programming succeeded: the programmer holds the new dimming regime."}, Boxes)
        ' Names are padded with dashes to 16 characters: "Park" plus twelve dashes.
        Assert.Contains("STORED A:Park------------" & Record, Programmer.Output)
    End Sub

    <Fact>
    Public Sub AReadBackThatDiffersFromWhatWasSentGivesTheFailureMessage()
        ConnectProgrammer()
        Dim Form As Type = GetType(frmDynaDimmer)
        ' Two private fields are set by reflection so that retrieving slot A compares the
        ' read-back with a record named Other, and the form is expected to report the mismatch.
        Form.GetField("LastProgrammedProgrammerStr", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Main, "A,Other-----------" & Record & vbCr)
        Form.GetField("ProgrammerUpToDate", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).SetValue(Main, True)
        Main.cmdOphalenA.PerformClick()
        Assert.True(PumpUntil(Function() Boxes.Count > 0))
        Assert.Equal({"Programming failed: the programmer does not hold the dimming regime that was sent."}, Boxes)
    End Sub

    <Fact>
    Public Sub ProgramNeedsAProgrammerANameAndALampType()
        ' The checks come in order. Without a programmer, Program and Retrieve each refuse. Once
        ' connected, an empty name is refused before a missing lamp type. So four boxes arrive in
        ' this order and nothing is stored.
        Main.rbCOM.Checked = True
        Main.cmdProgrammeerA.PerformClick()
        Main.cmdOphalenA.PerformClick()
        ConnectProgrammer()
        Main.cmdProgrammeerA.PerformClick()
        Main.txtDimregime.Text = "Park"
        Main.cmdProgrammeerA.PerformClick()
        Pump(200)
        Assert.Equal({"No programmer is connected.", "No programmer is connected.", "Please enter a name for the dimming regime.", "Please choose a lamp type."}, Boxes)
        Assert.DoesNotContain("STORED", Programmer.Output)
    End Sub

    <Fact>
    Public Sub RetrieveShowsTheSlotsSchedule()
        ConnectProgrammer()
        SetSchedule("Bee")
        ' Slot B is programmed first, and then level, time, lamp, location and name are all
        ' changed, so the retrieved values can only come from the programmer.
        Main.cmdProgrammeerB.PerformClick()
        Assert.True(PumpUntil(Function() Boxes.Count > 0))
        Slide(Main.trbNiveau2, 20)
        Slide(Main.trbTijd4, 70)
        Main.cmbLampType.SelectedItem = "LED module 60W"
        Main.cmbMidnightOffset.SelectedItem = "Lisbon (PT)"
        Main.txtDimregime.Text = "Other"
        Main.cmdOphalenB.PerformClick()
        ' The retrieved name carries the 16-character dash padding, and the location returns to
        ' the stored one rather than Lisbon.
        Assert.True(PumpUntil(Function() Main.txtDimregime.Text = "Bee-------------"))
        AssertExampleSchedule(Main, "Central Europe (no offset)")
        Assert.Equal("04:00", Main.txtStartTijd4.Text)
    End Sub

    <Fact>
    Public Sub AProgrammerLanguageSendsItsTextsOneByOne()
        ConnectProgrammer()
        ' The choice is committed through OnSelectionChangeCommitted, because setting SelectedItem
        ' from code does not raise SelectionChangeCommitted.
        Main.cmbProgrammerLanguage.SelectedItem = "Nederlands"
        Call_(Main.cmbProgrammerLanguage, "OnSelectionChangeCommitted", EventArgs.Empty)
        ' TXT_BATM appearing shows that sending has begun. The further pump gives the remaining
        ' lines time to arrive before they are counted.
        Assert.True(PumpUntil(Function() Programmer.Output.Contains("TXT_BATM:")))
        Pump(1500)
        ' Only output lines starting with "TEXT " are counted: 23 texts, one per line, in order
        ' from TXT_BATG and then TXT_CPY2.
        Dim Texts As String() = Programmer.Output.Split({vbLf}, StringSplitOptions.None).Where(Function(Line) Line.StartsWith("TEXT ")).ToArray()
        Assert.Equal(23, Texts.Length)
        Assert.Equal("TEXT TXT_BATG:Batterij goed", Texts(0))
        Assert.Equal("TEXT TXT_CPY2:Kopie klaar", Texts(1))
        Assert.Empty(Boxes)
    End Sub

    <Fact>
    Public Sub AProgrammerLanguageNeedsAProgrammerThatAnswers()
        ' Committing before any connection gives the first box. After connecting, the programmer's
        ' process is ended, so the second commit gets no answer.
        Main.rbCOM.Checked = True
        Main.cmbProgrammerLanguage.SelectedItem = "Nederlands"
        Call_(Main.cmbProgrammerLanguage, "OnSelectionChangeCommitted", EventArgs.Empty)
        ConnectProgrammer()
        Programmer.Dispose()
        Call_(Main.cmbProgrammerLanguage, "OnSelectionChangeCommitted", EventArgs.Empty)
        Assert.True(PumpUntil(Function() Boxes.Count > 1))
        Assert.Equal({"No programmer is connected.", "The programmer did not answer: the language was not sent."}, Boxes)
    End Sub

    <Fact>
    Public Sub TheUsbUnitIsPolledProgrammedAndRead()
        Main.rbUSB.Checked = True
        Pump(200)
        ' The form is disabled while the warning is open and enabled again once OK closes it.
        Assert.False(Main.Enabled)
        Opened(Of WarningDialog)().OK_Button.PerformClick()
        Assert.True(Main.Enabled)
        Assert.Null(Opened(Of WarningDialog)())
        Main.cmbCompoort.Text = Unit.Port
        ' On USB the title ends with the unit's name, padded to 16 characters, instead of the
        ' programmer state.
        Assert.True(PumpUntil(Function() Main.Text.EndsWith("(Unit 1----------)")))
        SetSchedule("Street")
        Main.btnUsbProgram.PerformClick()
        Assert.True(PumpUntil(Function() Main.Text.EndsWith("(Street----------)")))
        ' The state image is compared with the green bullet resource at a single pixel, (8,8).
        Assert.Equal(Global.DynaDimmer.My.Resources.bullet_green.GetPixel(8, 8), DirectCast(Main.pbxGangProgrammingState.Image, Bitmap).GetPixel(8, 8))
        Assert.Contains("STORED U:Street----------" & Record, Unit.Output)
        Main.txtDimregime.Text = "Other"
        Slide(Main.trbNiveau2, 20)
        ' Read is asserted right after the click without pumping. It restores the name, level 2
        ' (50) and the first stop time (20:00) that were sent.
        Main.btnUsbRead.PerformClick()
        Assert.Equal("Street----------", Main.txtDimregime.Text)
        Assert.Equal("50", Main.txtPercentage2.Text)
        Assert.Equal("20:00", Main.txtStopTijd1.Text)
    End Sub

    <Fact>
    Public Sub GangProgrammingProgramsEachNewUnitByItself()
        ChooseUsb()
        ' With multi-programming on, the unit going away turns the title to not connected. A new
        ' unit named Second is then programmed with the current schedule without any click, while
        ' the manual button stays disabled.
        Main.cbMultiProg.Checked = True
        SetSchedule("Gang")
        Assert.True(PumpUntil(Function() Main.Text.EndsWith("(Unit 1----------)")))
        Unit.Say("away")
        Assert.True(PumpUntil(Function() Main.Text.EndsWith("(programmer not connected)")))
        Unit.Say("new Second")
        Assert.True(PumpUntil(Function() Unit.Output.Contains("STORED U:Gang")))
        Assert.Contains("STORED U:Gang------------" & Record, Unit.Output)
        Assert.False(Main.btnUsbProgram.Enabled)
    End Sub

    <Fact>
    Public Sub ThePortListFollowsAUnitThatIsUnpluggedAndPluggedInAgain()
        ChooseUsb()
        Assert.True(PumpUntil(Function() Main.Text.EndsWith("(Unit 1----------)")))
        Unit.Dispose()
        Assert.True(PumpUntil(Function() Not Main.cmbCompoort.Items.Contains(Unit.Port)))
        Using Again As New StandIn("unit", Unit.Port)
            Assert.True(PumpUntil(Function() Main.cmbCompoort.Items.Contains(Again.Port)))
            Assert.Equal(Again.Port, Main.cmbCompoort.Text)
            Assert.True(Main.SerialPort.IsOpen)
            Assert.True(PumpUntil(Function() Main.Text.EndsWith("(Unit 1----------)")))
        End Using
        Assert.Empty(Boxes)
    End Sub

    <Fact>
    Public Sub HexConversionsGoBothWays()
        ' 2108 is 8×256 + 3×16 + 12, which gives 83C. HexToInt accepts lower case (7c1 = 1792 +
        ' 192 + 1 = 1985) and gives 0 for a five-digit string.
        Assert.Equal("83C", Call_(Main, "ConvertToHex3", 2108))
        Assert.Equal("FF", Call_(Main, "ConvertToHex2", 255))
        Assert.Equal("0C", Call_(Main, "ConvertToHex2", 300))
        Assert.Equal(2108L, Call_(Main, "HexToInt", "83C"))
        Assert.Equal(1985L, Call_(Main, "HexToInt", "7c1"))
        Assert.Equal(0L, Call_(Main, "HexToInt", "12345"))
    End Sub

    <Fact>
    Public Sub CalculateValueFindsTheStepOfARawLevelOrFlagsLampDataThatDoesNotFit()
        ' Steps are 5 % each: step 6 shows 30 and step 20 shows 100. Raw 38 and 94 map to steps 6
        ' and 20, while 36 fits no step, so 20 is returned and LampTypeError is set.
        Assert.Equal(6, Call_(Main, "CalculateValue", 1, 38))
        Assert.Equal(20, Call_(Main, "CalculateValue", 1, 94))
        Assert.False(Field(Main, "LampTypeError"))
        Assert.Equal(20, Call_(Main, "CalculateValue", 1, 36))
        Assert.True(Field(Main, "LampTypeError"))
    End Sub
End Class
