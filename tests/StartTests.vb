<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>The start screen and the main screen in the chosen region and language.</summary>
Public Class StartTests

    ''' <summary>
    ''' All tests share this one settings instance, so each writes the values it needs before
    ''' creating a form.
    ''' </summary>
    Private Shared ReadOnly Settings As Global.DynaDimmer.My.MySettings = Global.DynaDimmer.My.MySettings.Default

    ''' <summary>Europe, the second language, OK: run in a process of its own.</summary>
    Public Shared Sub ChooseLanguageAndOk()
        ' The saved language and port are cleared so the start screen offers its own choices. Each
        ' line written here is read back by the matching test from the child's output.
        Settings.SelectedRegion = 1
        Settings.SelectedApplicationLanguage = ""
        Settings.SelectedApplicationComport = ""
        Dim Start As New Welcome
        Start.Show()
        Pump(200)
        For Each Name As Object In Start.cmbApplicationLanguage.Items
            Console.WriteLine("LANG:" & Name)
        Next
        ' Index 1 is Nederlands, as the listed languages show. After OK, the choice is expected in
        ' the settings.
        Start.cmbApplicationLanguage.SelectedIndex = 1
        Start.OK.PerformClick()
        Console.WriteLine("KEPT:" & Settings.SelectedApplicationLanguage)
        Pump(300)
        For Each Open As Form In Application.OpenForms
            Console.WriteLine("FORM:" & Open.Name & ":" & Open.Visible)
        Next
        Dim Main As frmDynaDimmer = Opened(Of frmDynaDimmer)()
        Console.WriteLine("SAVE:" & Main.cmdSave.Text)
    End Sub

    <Fact>
    Public Sub StartScreenListsTheRegionsLanguagesAndOpensTheMainScreenInTheChosenOne()
        ' Message boxes appear in the child's output as BOX: lines, so the absence of such a line
        ' means no box was shown. The Welcome form must be gone and the main screen visible in
        ' Dutch.
        Dim Output As String = Child("StartTests.ChooseLanguageAndOk")
        Assert.Contains("LANG:English" & vbLf & "LANG:Nederlands" & vbLf, Output)
        Assert.Contains("KEPT:Nederlands", Output)
        Assert.Contains("FORM:frmDynaDimmer:True", Output)
        Assert.DoesNotContain("FORM:Welcome", Output)
        Assert.Contains("SAVE:Opslaan", Output)
        Assert.DoesNotContain("BOX:", Output)
    End Sub

    ''' <summary>Start screen, OK, then Setup on the main screen, Yes and OK: in a process of its own.</summary>
    Public Shared Sub SetupAndBack()
        Settings.SelectedRegion = 1
        Settings.SelectedApplicationLanguage = "English"
        Settings.SelectedApplicationComport = ""
        Dim Start As New Welcome
        Start.Show()
        Pump(200)
        Start.OK.PerformClick()
        Pump(200)
        Dim Main As frmDynaDimmer = Opened(Of frmDynaDimmer)()
        ' Answer is set to Yes before Setup so its confirmation box is answered Yes. The box still
        ' appears as the first output line.
        Answer = DialogResult.Yes
        Main.SetUpButton.PerformClick()
        Pump(300)
        Console.WriteLine("CLOSED:" & Main.IsDisposed)
        Dim Again As Welcome = Opened(Of Welcome)()
        Console.WriteLine("START:" & Again.Visible)
        Again.OK.PerformClick()
        Pump(300)
        Dim Fresh As frmDynaDimmer = Opened(Of frmDynaDimmer)()
        ' The new main screen must be a different form from the closed one and the only open form.
        Console.WriteLine("FRESH:" & (Fresh IsNot Main) & ":" & Fresh.Visible & ":" & Application.OpenForms.Count)
    End Sub

    <Fact>
    Public Sub SetupAsksThenOpensTheStartScreenAgainAndClosesTheMainScreen()
        Dim Output As String = Child("StartTests.SetupAndBack")
        ' The whole output is compared, so any extra box fails the test. DONE follows the last
        ' line when the method runs to its end.
        Assert.Equal("BOX:Go back to the start screen?" & vbLf & "CLOSED:True" & vbLf & "START:True" & vbLf & "FRESH:True:True:1" & vbLf & "DONE" & vbLf, Output)
    End Sub

    ''' <summary>The start screen of a region, OK and then Cancel: run in a process of its own.</summary>
    Public Shared Sub OkAndCancel(ByVal Region As String)
        ' The region arrives as a string because it is passed on the child's command line.
        Settings.SelectedRegion = CInt(Region)
        Dim Start As New Welcome
        Start.Show()
        Pump(200)
        Start.OK.PerformClick()
        Pump(200)
        Start.Cancel.PerformClick()
        Pump(200)
        Console.WriteLine("FORMS:" & Application.OpenForms.Count)
    End Sub

    ''' <summary>The main screen of a region: run in a process of its own.</summary>
    Public Shared Sub OpenMainScreen(ByVal Region As String)
        Settings.SelectedRegion = CInt(Region)
        Dim Main As New frmDynaDimmer
        Console.WriteLine("LAMPS:" & Main.cmbLampType.Items.Count)
    End Sub

    ''' <summary>A copy of the program's folder with one data file changed by Change.</summary>
    Private Shared Function FolderWith(ByVal FileName As String, ByVal Change As Func(Of String, String)) As String
        Dim Folder As String = CopyOfBuild()
        Dim Target As String = Path.Combine(Folder, FileName)
        ' A Nothing Change deletes the file, and any other Change rewrites it. Only the copy is
        ' changed, never the build folder.
        If Change Is Nothing Then File.Delete(Target) Else File.WriteAllText(Target, Change(File.ReadAllText(Target)))
        Return Folder
    End Function

    <Fact>
    Public Sub ALanguageFileWhoseChecksumDoesNotMatchStopsTheProgram()
        ' Changing one word without updating the checksum is enough. The output stops after the
        ' box, with neither FORMS nor DONE, so the program ended there.
        Dim Output As String = Child("StartTests.OkAndCancel", FolderWith("DynadimmerLanguageFile_NA.txt", Function(Text) Text.Replace("Browse", "Brows3")), "3")
        Assert.Equal("BOX:NA Language file error, application stopped." & vbLf, Output)
    End Sub

    <Fact>
    Public Sub AMissingLanguageFileLeavesTheLanguageEmptyAndCancelEndsTheProgram()
        ' In region 0 the missing language file gives two boxes but does not stop the program.
        ' Cancel then leaves no open form, and the method reaches DONE.
        Dim Output As String = Child("StartTests.OkAndCancel", FolderWith("DynadimmerLanguageFile_AP.txt", Nothing), "0")
        Assert.Equal("BOX:Aisa Pacific language file not exist!" & vbLf & "BOX:Please select a valid application language!" & vbLf & "FORMS:0" & vbLf & "DONE" & vbLf, Output)
    End Sub

    <Fact>
    Public Sub OkStopsWhenTheRegionsDataFileIsMissing()
        Dim Output As String = Child("StartTests.OkAndCancel", FolderWith("DynadimmerDataFile_NA.txt", Nothing), "3")
        Assert.Equal("BOX:NA data file not exists!" & vbLf, Output)
    End Sub

    <Fact>
    Public Sub TheMainScreenStopsOnADataFileWhoseChecksumDoesNotMatch()
        ' Renaming one lamp type breaks the region 2 data file's checksum, and the main screen
        ' stops while being constructed.
        Dim Output As String = Child("StartTests.OpenMainScreen", FolderWith("DynadimmerDataFile_EU_v1.3.txt", Function(Text) Text.Replace("SON-T 100W", "SON-T 101W")), "2")
        Assert.Equal("BOX:Data file error, application stopped." & vbLf, Output)
    End Sub

    <Fact>
    Public Sub NorthAmericaShowsTwelveHourTimesItsLampTypeAndLocationRowFive()
        Dim Main As frmDynaDimmer = NewMain(3)
        ' Region 3 shows 12-hour times. Value is set directly and the Scroll handler is called by
        ' name, because setting Value does not raise Scroll. Step 37 is 3:00 PM + 37×15 min, which
        ' gives 12:15 AM.
        Assert.Equal("3:00 PM", Main.txtStartTijd1.Text)
        Assert.Equal("11 pm", Main.lblGL23.Text)
        Assert.Equal("LEDINTA0700C210DNM", Main.cmbLampType.Text)
        Assert.Equal("Chicago (IL)", Main.cmbMidnightOffset.Text)
        Main.trbTijd1.Value = 37
        Call_(Main, "trbTijd1_Scroll", Main.trbTijd1, EventArgs.Empty)
        Assert.Equal("12:15 AM", Main.txtStopTijd1.Text)
        Main.Close()
    End Sub

    <Fact>
    Public Sub TheMainScreenSelectsTheSavedLanguagesAndLocation()
        ' The saved languages and location are written before the form is built, and the asserts
        ' run straight after construction. Using disposes the form afterwards.
        Directory.SetCurrentDirectory(BuildFolder)
        Settings.SelectedRegion = 1
        Settings.SelectedApplicationLanguage = "Nederlands"
        Settings.SelectedProgrammerLanguage = "Nederlands"
        Settings.SelectedApplicationOffset = "Madrid (ES)"
        Using Main As New frmDynaDimmer
            Assert.Equal({"Nederlands", "Nederlands", "Madrid (ES)"}, {Main.cmbApplicatieLanguage.Text, Main.cmbProgrammerLanguage.Text, Main.cmbMidnightOffset.Text})
        End Using
    End Sub

    <Fact>
    Public Sub MainScreenListsLampTypesAndLocationsInTheChosenLanguage()
        Dim Main As frmDynaDimmer = NewMain(1)
        ' Region 1 lists four lamp types in this order and 24 locations, shows Lisbon, and uses
        ' English texts with no message box.
        Assert.Equal(New Object() {"SON-T 70W", "SON-T 100W", "CDO-TT 150W", "LED module 60W"}, Main.cmbLampType.Items.Cast(Of Object).ToArray())
        Assert.Equal("Lisbon (PT)", Main.cmbMidnightOffset.Text)
        Assert.Equal(24, Main.cmbMidnightOffset.Items.Count)
        Assert.Equal("Save", Main.cmdSave.Text)
        Assert.Equal("Level 3", Main.grpLichtNiveau3.Text)
        Assert.Equal("15:00", Main.txtStartTijd1.Text)
        Assert.Empty(Boxes)
        Main.Close()
    End Sub
End Class
