<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>J1 and J2: the start screen and the main screen in the chosen region and language.</summary>
Public Class StartTests

    Private Shared ReadOnly Settings As Global.DynaDimmer.My.MySettings = Global.DynaDimmer.My.MySettings.Default

    ''' <summary>Europe, the second language, OK: run in a process of its own.</summary>
    Public Shared Sub ChooseLanguageAndOk()
        Settings.SelectedRegion = 1
        Settings.SelectedApplicationLanguage = ""
        Dim Start As New Welcome
        Start.Show()
        Pump(200)
        For Each Name As Object In Start.cmbApplicationLanguage.Items
            Console.WriteLine("LANG:" & Name)
        Next
        Start.cmbApplicationLanguage.SelectedIndex = 1
        Start.OK.PerformClick()
        Console.WriteLine("KEPT:" & Settings.SelectedApplicationLanguage)
        Pump(300)
        For Each Open As Form In Application.OpenForms
            Console.WriteLine("FORM:" & Open.Name & ":" & Open.Visible)
        Next
        Dim Main As frmDynaDimmer = Application.OpenForms("frmDynaDimmer")
        Console.WriteLine("SAVE:" & Main.cmdSave.Text)
    End Sub

    <Fact>
    Public Sub StartScreenListsTheRegionsLanguagesAndOpensTheMainScreenInTheChosenOne()
        Dim Output As String = Child("StartTests.ChooseLanguageAndOk")
        Assert.Contains("LANG:English" & vbLf & "LANG:Nederlands" & vbLf, Output)
        Assert.Contains("KEPT:Nederlands", Output)
        Assert.Contains("FORM:frmDynaDimmer:True", Output)
        Assert.DoesNotContain("FORM:Welcome", Output)
        Assert.Contains("SAVE:Opslaan", Output)
        Assert.DoesNotContain("BOX:", Output)
    End Sub

    <Fact>
    Public Sub MainScreenListsLampTypesAndLocationsInTheChosenLanguage()
        Dim Main As frmDynaDimmer = NewMain(1)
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
