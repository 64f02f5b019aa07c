''' <summary>The main screen's jobs that need no device.</summary>
Public Class ScheduleTests
    Implements IDisposable

    ''' <summary>
    ''' Not ReadOnly, because LoadRestoresASavedSchedule replaces the form with a new one. Dispose
    ''' closes whichever form is current.
    ''' </summary>
    Private Main As frmDynaDimmer = NewMain(1)

    Public Sub Dispose() Implements IDisposable.Dispose
        Main.Close()
    End Sub

    ''' <summary>Types one key into a text box; gives back whether the box refused it.</summary>
    Private Shared Function Refused(ByVal Box As TextBox, ByVal Key As Char) As Boolean
        ' OnKeyPress is protected, so it is called by name. The box refuses a key by setting
        ' Handled.
        Dim Press As New KeyPressEventArgs(Key)
        Call_(Box, "OnKeyPress", Press)
        Return Press.Handled
    End Function

    ''' <summary>Browse: the user types the file's name into the dialog and presses Open.</summary>
    Private Shared Sub Load(ByVal Screen As frmDynaDimmer, ByVal FileName As String)
        ' The dialog is modal, so the click does not return while it is open. A timer ticking
        ' every 100 ms waits until the dialog is visible, stops itself so it acts only once, then
        ' fills in the file name and presses Open.
        Dim Picker As New Timer With {.Interval = 100}
        AddHandler Picker.Tick, Sub()
                                    Dim Dialog As Form = DialogPart(Screen.ofdSelectFile, "form")
                                    If Dialog Is Nothing OrElse Not Dialog.Visible Then Exit Sub
                                    Picker.Stop()
                                    DirectCast(DialogPart(Screen.ofdSelectFile, "fileNameComboBox"), ComboBox).Text = Path.GetFullPath(FileName)
                                    DirectCast(DialogPart(Screen.ofdSelectFile, "openSaveButton"), Button).PerformClick()
                                End Sub
        Picker.Start()
        Screen.cmdBrowse.PerformClick()
        Pump(200)
    End Sub

    ''' <summary>
    ''' The dialog's parts are read from FileDialog's private fields by name. This works only where
    ''' the implementation has fields named form, fileNameComboBox and openSaveButton.
    ''' </summary>
    Private Shared Function DialogPart(ByVal Dialog As FileDialog, ByVal Name As String) As Object
        Return GetType(FileDialog).GetField(Name, Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).GetValue(Dialog)
    End Function


    Private Function SavedFile(ByVal Name As String) As String
        ' Saved files go to this fixed folder under the padded name, with a slash turned into a
        ' dash, as the Save test shows.
        Return "C:\DynadimmerDimmingShapes\" & Name & ".dta"
    End Function

    <Fact>
    Public Sub EditingTheScheduleMovesLevelsTimesLabelsAndGraph()
        ' A level step is 5 %, so 11 gives 55. A time step is 15 minutes from 15:00, so 22 gives
        ' 15:00 + 330 min = 20:30, which is also the start of step 2.
        Main.cmbLampType.SelectedItem = "SON-T 70W"
        Slide(Main.trbNiveau1, 11)
        Assert.Equal("55", Main.txtPercentage1.Text)
        Slide(Main.trbTijd1, 22)
        Assert.Equal("20:30", Main.txtStopTijd1.Text)
        Assert.Equal("20:30", Main.txtStartTijd2.Text)
        ' The panel's width is its share of the 76 time steps. Its height is the unlit part above
        ' 55 %.
        Assert.Equal(CInt(Main.pnlOmtrek.Width * 22 / 76), Main.pnlDim1.Width)
        Assert.Equal(Main.pnlOmtrek.Height - Main.pnlOmtrek.Height * 55 \ 100, Main.pnlDim1.Height)
    End Sub

    <Fact>
    Public Sub ALevelAtOrBelowTheLampsMinimumIsRaisedToIt()
        Main.cmbLampType.SelectedItem = "SON-T 70W"
        ' SON-T 70W's minimum is step 6 (30 %), so a slide to 1 is raised back to 6. The LED
        ' module's minimum is lower: a slide to 1 gives 10 %, which is step 2.
        Slide(Main.trbNiveau1, 6)
        Assert.Equal(6, Main.trbNiveau1.Value)
        Slide(Main.trbNiveau1, 1)
        Assert.Equal(6, Main.trbNiveau1.Value)
        Assert.Equal("30", Main.txtPercentage1.Text)
        Main.cmbLampType.SelectedItem = "LED module 60W"
        Slide(Main.trbNiveau2, 1)
        Assert.Equal("10", Main.txtPercentage2.Text)
        Slide(Main.trbNiveau2, 3)
        Assert.Equal("15", Main.txtPercentage2.Text)
    End Sub

    <Fact>
    Public Sub ATimeMovedPastLaterOnesPushesThemForward()
        Slide(Main.trbTijd4, 50)
        ' Moving time 1 to 45 pushes times 2 and 3 up to 45 but leaves time 4 at 50. Stop 3 is
        ' 15:00 + 45×15 min = 02:15, and start 5 is 15:00 + 50×15 min = 03:30. Moving time 3 back
        ' to 20 leaves time 2 where it was.
        Slide(Main.trbTijd3, 40)
        Slide(Main.trbTijd2, 30)
        Slide(Main.trbTijd1, 45)
        Assert.Equal({45, 45, 45, 50}, {Main.trbTijd1.Value, Main.trbTijd2.Value, Main.trbTijd3.Value, Main.trbTijd4.Value})
        Assert.Equal("02:15", Main.txtStopTijd3.Text)
        Assert.Equal("02:15", Main.txtStartTijd4.Text)
        Assert.Equal("03:30", Main.txtStartTijd5.Text)
        Slide(Main.trbTijd3, 20)
        Assert.Equal(45, Main.trbTijd2.Value)
    End Sub

    <Fact>
    Public Sub TheSavingAndItsCostFollowTheLampAndTheSchedule()
        SetSchedule(Main, "")
        ' 295 − 211 = 84 saved, and 84 / 295 = 28.47 %, shown as 28.5. At a cost of 0.5 the saving
        ' is 84 × 0.5 = 42.
        Assert.Equal({"295", "211", "84", "28.5"}, {Main.lblMax.Text, Main.lblDim.Text, Main.lblBesparing.Text, Main.lblProcentueel.Text})
        Assert.True(Main.pnlMinimum.Visible)
        ' The minimum marker sits 6 of 20 level steps above the graph's bottom.
        Assert.Equal(CInt(Main.pnlOmtrek.Top + Main.pnlOmtrek.Height - Main.pnlOmtrek.Height / 20 * 6), Main.pnlMinimum.Top)
        Main.txtCost.Text = "0.5"
        Assert.Equal(42.0, CDbl(Main.lblTotalSavingCost.Text))
        Main.cmbCurrency.SelectedIndex = 2
        Assert.Equal("£", Main.lblCurrency.Text)
    End Sub

    <Fact>
    Public Sub TheCostFieldTakesDigitsBackspaceAndOneDot()
        Main.txtCost.Text = "12"
        ' ChrW(8) is backspace. A dot is accepted only while the text has none.
        Assert.False(Refused(Main.txtCost, "7"c))
        Assert.False(Refused(Main.txtCost, ChrW(8)))
        Assert.False(Refused(Main.txtCost, "."c))
        Assert.True(Refused(Main.txtCost, "a"c))
        Main.txtCost.Text = "1.2"
        Assert.True(Refused(Main.txtCost, "."c))
    End Sub

    <Fact>
    Public Sub SaveWritesTheRecordWithTheLocationsOffset()
        SetSchedule(Main, "")
        Main.cmbMidnightOffset.SelectedItem = "Amsterdam (NL)"
        Assert.Equal("Amsterdam (NL)", Global.DynaDimmer.My.MySettings.Default.SelectedApplicationOffset)
        Main.txtDimregime.Text = "Park/Lane 1"
        ' The old file is deleted first, so the read below sees only what this Save wrote. The
        ' record keeps the slash, but the file name has a dash.
        File.Delete(SavedFile("Park-Lane 1-----"))
        Main.cmdSave.PerformClick()
        ' 100 % of this lamp is raw level 94, sent doubled (BC); 20:00 is 2048 - 240 = 1808, and
        ' the location's -20 minutes give 1828 (724). Lamp code 01, location code 09.
        Assert.Equal("Park/Lane 1-----,BC,724,6C,814,6C,904,BC,97C,BC,0109FFFF" & vbCr & vbCrLf, File.ReadAllText(SavedFile("Park-Lane 1-----")))
    End Sub

    <Fact>
    Public Sub SaveWithoutANameOrALampTypeGivesItsMessageAndWritesNothing()
        Dim Before As Integer = Directory.GetFiles(".").Length
        ' The first click has an empty name and the second a name but no lamp type. Each gives its
        ' own message, and no file is written.
        Main.cmdSave.PerformClick()
        Pump(200)
        Main.txtDimregime.Text = "NoLamp"
        Main.cmdSave.PerformClick()
        Pump(200)
        Assert.Equal({"Please enter a name for the dimming regime.", "Please choose a lamp type."}, Boxes)
        Assert.False(File.Exists(SavedFile("NoLamp----------")))
    End Sub

    <Fact>
    Public Sub LoadRestoresASavedSchedule()
        SetSchedule(Main, "")
        Main.cmbMidnightOffset.SelectedItem = "Amsterdam (NL)"
        Main.txtDimregime.Text = "Round trip"
        Main.cmdSave.PerformClick()
        ' The file is loaded into a new form, so nothing of the saved state remains in memory. The
        ' loaded times are shifted back by Amsterdam's offset, giving 20:00 again.
        Main.Close()
        Main = NewMain(1)
        Load(Main, SavedFile("Round trip------"))
        Assert.Equal("Round trip------", Main.txtDimregime.Text)
        AssertExampleSchedule(Main, "Amsterdam (NL)")
        Assert.Equal("20:00", Main.txtStopTijd1.Text)
    End Sub

    <Fact>
    Public Sub LoadFallsBackToRowTwentyTwoForAnUnknownLocationAndReportsLampDataThatDoesNotFit()
        ' Location code F0 matches no row, so the location falls back to the one without offset.
        ' Level 2's raw 02 fits no step and shows as 100, just as CalculateValue returns step 20
        ' for such a value, with one message.
        File.WriteAllText("odd.dta", "Odd-------------,BC,724,02,814,6C,904,BC,97C,BC,01F0FFFF" & vbCrLf)
        Load(Main, "odd.dta")
        Assert.Equal("Central Europe (no offset)", Main.cmbMidnightOffset.Text)
        Assert.Equal("100", Main.txtPercentage2.Text)
        Assert.Equal({"The lamp data of this dimming regime does not fit the lamp table."}, Boxes)
    End Sub
End Class
