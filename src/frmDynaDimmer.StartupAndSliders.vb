' Builds the dimmer form. The constructor fits the window to the primary screen and switches time
' texts to a 12-hour format for region 3. It then loads three comma-separated files, chosen by
' My.Settings.SelectedRegion, into the Data, Language and MidNightOffset tables, and stops the
' program unless each file's checksum matches its trailing line. Next it applies the saved
' language and offset choices, writes the chosen language's texts into the controls, builds the
' TimeBlock curve and lists the COM ports. The slider handlers that follow turn trackbar positions
' into percentages or clock times, keep segment times chained and redraw through AdjustGrafiek.
Imports System.IO

Partial Public Class frmDynaDimmer
    Inherits System.Windows.Forms.Form

    Dim ReadedDimRegime As String = ""
    Dim RetrievedUsbDimRegime As String = ""
    ''' <summary>
    ''' One row per line of the data file, filled from row 1 and column 1, so row 0 and column 0
    ''' stay empty. Column 2 holds the lamp name listed in cmbLampType.
    ''' </summary>
    Dim Data(201, 45) As String
    ''' <summary>
    ''' One row per language line. Column 1 is the key matched against the saved language settings,
    ''' column 2 is the name shown in both language combo boxes, and higher columns hold the
    ''' interface texts read by column number.
    ''' </summary>
    Dim Language(100, 100) As String
    ''' <summary>
    ''' One row per offset line. Column 2 is the text shown in cmbMidnightOffset, and it is also the
    ''' value matched against the saved offset setting.
    ''' </summary>
    Dim MidNightOffset(256, 4) As String
    ''' <summary>
    ''' Weights from 0 to 1, filled once in the constructor: flat zeros, a sine rise, a plateau, a
    ''' cosine fall and zeros again.
    ''' </summary>
    Dim TimeBlock(76) As Double
    Dim LampTypeError As Boolean = False

    '-->> END OF VARIABLE DECLARATION, START BELOW 

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' The steps must run in this order. Controls exist only after InitializeComponent, the
    ''' language and offset lookups index tables that the file loops fill first, and the COM port
    ''' error text uses the language row chosen just before it.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        AdjustTitleText("")

        ' Holds each raw line, then is cut down from the front as each comma-separated field is
        ' copied out.
        Dim DataFileLines As String
        Dim Column, Comma As Integer

        ' A Double that stays below 1000000000 because it is folded after every addition. It is
        ' compared for exact equality with the number at the start of the file's trailing line.
        Dim Checksum As Double

        'Manually test if the form is too great to fit the screen, and reduce size if needed

        Dim DesktopHeight As Integer = Screen.PrimaryScreen.Bounds.Height
        Dim DesktopWidth As Integer = Screen.PrimaryScreen.Bounds.Width


        ' If the form is taller than the screen minus 30 pixels but narrower than the screen, only
        ' the height shrinks. For example, a form 1070 pixels high on a 1080-pixel screen becomes
        ' 1050 pixels high.
        If (Me.Size.Height > (DesktopHeight - 30) And Me.Size.Width < DesktopWidth) Then Me.Height = DesktopHeight - 30
        ' Only when the form exceeds the screen in both height and width is it placed manually and
        ' shrunk in both directions. It then gets slightly different margins than in the
        ' height-only case.
        If (Me.Size.Height > DesktopHeight And Me.Size.Width > DesktopWidth) Then
            Me.StartPosition = FormStartPosition.Manual
            Me.Height = DesktopHeight - 48
            Me.Width = DesktopWidth - 15
        End If


        'corrections per language -->>

        If (My.Settings.SelectedRegion = 3) Then

            ' Region 3 gets 12-hour texts in the same "h:mm AM/PM" form that the trbTijd handlers
            ' write for that region, so the starting text matches what scrolling produces.
            txtStartTijd1.Text = "3:00 PM"
            txtStartTijd2.Text = "3:00 PM"
            txtStartTijd3.Text = "3:00 PM"
            txtStartTijd4.Text = "3:00 PM"
            txtStartTijd5.Text = "3:00 PM"

            txtStopTijd1.Text = "3:00 PM"
            txtStopTijd2.Text = "3:00 PM"
            txtStopTijd3.Text = "3:00 PM"
            txtStopTijd4.Text = "3:00 PM"

            lblGL15.Text = "3 pm"
            lblGL17.Text = "5 pm"
            lblGL19.Text = "7 pm"
            lblGL21.Text = "9 pm"
            lblGL23.Text = "11 pm"
            lblGL01.Text = "1 am"
            lblGL03.Text = "3 am"
            lblGL05.Text = "5 am"
            lblGL07.Text = "7 am"
            lblGL09.Text = "9 am"

            lblLN1Text6.Text = "3:00 PM"
            lblLN1Text8.Text = "10:00 AM"
            lblLN1Text7.Text = "12:00 AM"

            Label11.Text = "3:00 PM"
            Label10.Text = "10:00 AM"
            Label9.Text = "12:00 AM"

            Label19.Text = "3:00 PM"
            Label18.Text = "10:00 AM"
            Label17.Text = "12:00 AM"

            Label27.Text = "3:00 PM"
            Label26.Text = "10:00 AM"
            Label25.Text = "12:00 AM"


        End If


        cmbCurrency.SelectedIndex = 0


        'End of corrections per language <<--- 

        MidnightOffsetMinutes = 38

        ' The graph is drawn once here, before any file is read, so this first drawing can only
        ' rely on the designer's initial control values.
        AdjustGrafiek()

        '----------------------------------------------------------------------
        '-  the program needs 3 input data files						      	   -
        '----------------------------------------------------------------------
        '1) the dynadimmer data file which holds all info for each dynadimmer.
        '2) a language file in which each display text is stored in a certain 
        'language (this prevents the need for complex language settings).
        '3) a file that holds midnight offset settings 
        '   NOTE: on 10 June 2008, comma and digit 9 are restricted within the
        '         language strings.
        '         The reason for this ban, is that some language marks, like the
        '         "ascending exclamation mark" (Spanish), or the comma (French),
        '         do probably corrupt the CSV file structure
        '----------------------------------------------------------------------

        '-->> Open Dynadimmer data file

        Dim InputFile
        ' Regions 0, 1 and 2 each have their own data file, and any other value falls through to
        ' the NA file. Region 2 still shares the EU language and offset files further down.
        If (My.Settings.SelectedRegion = 0) Then
            InputFile = New StreamReader("DynadimmerDataFile_AP.txt", System.Text.Encoding.Default)
        ElseIf (My.Settings.SelectedRegion = 1) Then
            InputFile = New StreamReader("DynadimmerDataFile_EU.txt", System.Text.Encoding.Default)
        ElseIf (My.Settings.SelectedRegion = 2) Then
            InputFile = New StreamReader("DynadimmerDataFile_EU_v1.3.txt", System.Text.Encoding.Default)
        Else
            InputFile = New StreamReader("DynadimmerDataFile_NA.txt", System.Text.Encoding.Default)
        End If

        '-- read the data lines till a chain end line shows up (chain length less than 15 char)

        DataFileLines = InputFile.ReadLine
        ' Row index into Data, starting at 1.
        Dim x As Integer = 1

        Checksum = 0
        Dim ChainEndLine = ""

        Do Until DataFileLines Is Nothing

            ' Checksum rule: for each line, add its length, then add each character code times its
            ' 1-based position, folding after each step. For example, "AB" adds 2 + 65*1 + 66*2 =
            ' 199. The line is summed before Trim, so surrounding spaces count.
            Checksum = Checksum + Len(DataFileLines)

            For i As Integer = 1 To Len(DataFileLines)
                Checksum = Checksum + Asc(Mid(DataFileLines, i, 1)) * i
                If Checksum > 1000000000 Then
                    Checksum = Checksum - 1000000000
                End If
            Next

            ' Trimming only after the checksum keeps the sum tied to the exact bytes of the file
            ' while the stored fields lose edge spaces.
            DataFileLines = DataFileLines.Trim()
            Column = 1

            ' Each comma cuts off the field before it into the next column, and the rest of the
            ' line is kept, up to 999 characters. For example, "1,Lamp A,,5" gives columns 1 to 4
            ' as "1", "Lamp A", "" and "5". The final field after the last comma is capped at 99
            ' characters.
            Comma = InStr(1, DataFileLines, ",")

            While Comma <> 0
                Data(x, Column) = Mid(DataFileLines, 1, Comma - 1)
                Column = Column + 1
                DataFileLines = Mid(DataFileLines, Comma + 1, 999)

                Comma = InStr(1, DataFileLines, ",")
            End While
            Data(x, Column) = Mid(DataFileLines, 1, 99)
            ' VB string comparison treats Nothing and "" as equal, so a row is listed only when
            ' column 42 holds non-empty text. Rows with fewer than 42 fields stay loaded but are
            ' not offered.
            If (Data(x, 42) <> Nothing) Then cmbLampType.Items.Add(Data(x, 2))

            DataFileLines = InputFile.ReadLine

            ' The next line is read before this test. A line shorter than 15 characters ends the
            ' loop and is kept as the trailer, without being parsed or added to the checksum. At
            ' end of file, ReadLine returns Nothing, whose length is 0. That also ends the loop,
            ' but it leaves the trailer empty.
            If (Len(DataFileLines) < 15) Then
                ChainEndLine = DataFileLines
                DataFileLines = Nothing
            End If

            x = x + 1
        Loop



        InputFile.Close()

        ' An empty trailer means the file ended without a short closing line, which is treated as
        ' corrupt. Otherwise its first 14 characters, read as a number, must equal the computed
        ' checksum exactly. End terminates the whole application at once.
        If (Len(ChainEndLine) > 0) Then
            If (CDbl(Mid(ChainEndLine, 1, 14)) <> Checksum) Then
                MsgBox("Data file error, application stopped.")
                End
            End If
        Else
            MsgBox("Data file error, application stopped.")
            End
        End If

        '-- End of opening Data file <<--- 

        '-->> Open language file

        Checksum = 0
        ' The language file uses the same read, checksum, split and trailer rules as the data
        ' file.
        ChainEndLine = ""

        If (My.Settings.SelectedRegion = 0) Then
            InputFile = New StreamReader("DynadimmerLanguageFile_AP.txt", System.Text.Encoding.Default)
        ElseIf (My.Settings.SelectedRegion = 1 Or My.Settings.SelectedRegion = 2) Then
            InputFile = New StreamReader("DynadimmerLanguageFile_EU.txt", System.Text.Encoding.Default)
        Else
            InputFile = New StreamReader("DynadimmerLanguageFile_NA.txt", System.Text.Encoding.Default)
        End If

        '-- read the data lines till a chain end line shows up (chain length less than 15 char)

        DataFileLines = InputFile.ReadLine
        ' Row index into Language, restarting at 1.
        x = 1

        Do Until DataFileLines Is Nothing

            Checksum = Checksum + Len(DataFileLines)

            For i As Integer = 1 To Len(DataFileLines)
                Checksum = Checksum + Asc(Mid(DataFileLines, i, 1)) * i
                If Checksum > 1000000000 Then
                    Checksum = Checksum - 1000000000
                End If
            Next

            DataFileLines = DataFileLines.Trim()
            Column = 1

            Comma = InStr(1, DataFileLines, ",")

            While Comma <> 0
                Language(x, Column) = Mid(DataFileLines, 1, Comma - 1)
                Column = Column + 1
                DataFileLines = Mid(DataFileLines, Comma + 1, 9999)

                Comma = InStr(1, DataFileLines, ",")
            End While
            Language(x, Column) = Mid(DataFileLines, 1, 99)

            ' Each language row adds its column 2 to both combo boxes in the same order, so both
            ' lists always show the same entries.
            cmbApplicatieLanguage.Items.Add(Language(x, 2))
            cmbProgrammerLanguage.Items.Add(Language(x, 2))

            DataFileLines = InputFile.ReadLine

            If (Len(DataFileLines) < 15) Then
                ChainEndLine = DataFileLines
                DataFileLines = Nothing
            End If

            x = x + 1
        Loop

        InputFile.Close()

        If (Len(ChainEndLine) > 0) Then
            If (CDbl(Mid(ChainEndLine, 1, 14)) <> Checksum) Then
                MsgBox("Language file error, application stopped.")
                End
            End If
        Else
            MsgBox("Language file error, application stopped.")
            End
        End If

        '-- End of opening Language file <<--- 

        '-->> Open Offset file

        Checksum = 0
        ' The offset file uses the same scheme, except that the trailer is any line shorter than
        ' 11 characters. The comparison still reads up to 14 characters of it.
        ChainEndLine = ""

        If (My.Settings.SelectedRegion = 0) Then
            InputFile = New StreamReader("DynadimmerOffsetFile_AP.txt", System.Text.Encoding.Default)
        ElseIf (My.Settings.SelectedRegion = 1 Or My.Settings.SelectedRegion = 2) Then
            InputFile = New StreamReader("DynadimmerOffsetFile_EU.txt", System.Text.Encoding.Default)
        Else
            InputFile = New StreamReader("DynadimmerOffsetFile_NA.txt", System.Text.Encoding.Default)
        End If

        '-- read the data lines till a chain end line shows up (chain length less than 11 char)

        DataFileLines = InputFile.ReadLine
        ' Row index into MidNightOffset, restarting at 1.
        x = 1

        Do Until DataFileLines Is Nothing

            Checksum = Checksum + Len(DataFileLines)

            For i As Integer = 1 To Len(DataFileLines)
                Checksum = Checksum + Asc(Mid(DataFileLines, i, 1)) * i
                If Checksum > 1000000000 Then
                    Checksum = Checksum - 1000000000
                End If
            Next

            DataFileLines = DataFileLines.Trim()
            Column = 1

            Comma = InStr(1, DataFileLines, ",")

            While Comma <> 0
                MidNightOffset(x, Column) = Mid(DataFileLines, 1, Comma - 1)
                Column = Column + 1
                DataFileLines = Mid(DataFileLines, Comma + 1, 9999)

                Comma = InStr(1, DataFileLines, ",")
            End While

            MidNightOffset(x, Column) = Mid(DataFileLines, 1, 99)

            ' Every offset row is listed, with no column filter as in the data file.
            cmbMidnightOffset.Items.Add(MidNightOffset(x, 2))

            DataFileLines = InputFile.ReadLine

            If (Len(DataFileLines) < 11) Then
                ChainEndLine = DataFileLines
                DataFileLines = Nothing
            End If

            x = x + 1
        Loop

        InputFile.Close()

        If (Len(ChainEndLine) > 0) Then
            If (CDbl(Mid(ChainEndLine, 1, 14)) <> Checksum) Then
                MsgBox("Offset file error, application stopped.")
                End
            End If
        Else
            MsgBox("Offset file error, application stopped.")
            End
        End If


        '-- End of opening Midnight Offset file <<--- 

        Dim SelectedLanguage, SelectedProgrammerLanguage, SelectedMidnightOffset As Integer

        ' Scans the rows from 1, comparing column 1 with the saved application language. With no
        ' match, the index ends at 101 and the next check resets it to row 1. The same check also
        ' resets a match found on row 100.
        SelectedLanguage = 1
        Do Until SelectedLanguage > UBound(Language)
            If Language(SelectedLanguage, 1) = My.Settings.SelectedApplicationLanguage Then Exit Do
            SelectedLanguage = SelectedLanguage + 1
        Loop
        If SelectedLanguage >= UBound(Language) Then SelectedLanguage = 1
        cmbApplicatieLanguage.SelectedItem = Language(SelectedLanguage, 2)
        ' With no saved language, the combo box shows the first row's name directly.
        If (My.Settings.SelectedApplicationLanguage = "") Then cmbApplicatieLanguage.Text = Language(1, 2)

        ' Same search for the programmer language, matched on column 1 and falling back to row 1.
        SelectedProgrammerLanguage = 1
        Do Until SelectedProgrammerLanguage > UBound(Language)
            If Language(SelectedProgrammerLanguage, 1) = My.Settings.SelectedProgrammerLanguage Then Exit Do
            SelectedProgrammerLanguage = SelectedProgrammerLanguage + 1
        Loop
        If SelectedProgrammerLanguage >= UBound(Language) Then SelectedProgrammerLanguage = 1
        cmbProgrammerLanguage.SelectedItem = Language(SelectedProgrammerLanguage, 2)
        If (My.Settings.SelectedProgrammerLanguage = "") Then cmbProgrammerLanguage.Text = Language(1, 2)


        ' The offset is matched on column 2, the display text, not on a key column. The fallback
        ' triggers above 254, so matches on rows 255 and 256 also reset to row 1.
        SelectedMidnightOffset = 1
        Do Until SelectedMidnightOffset > UBound(MidNightOffset)
            If MidNightOffset(SelectedMidnightOffset, 2) = My.Settings.SelectedApplicationOffset Then Exit Do
            SelectedMidnightOffset = SelectedMidnightOffset + 1
        Loop
        If SelectedMidnightOffset > 254 Then SelectedMidnightOffset = 1

        cmbMidnightOffset.SelectedItem = MidNightOffset(SelectedMidnightOffset, 2)
        If (My.Settings.SelectedApplicationOffset = "") Then
            ' With no saved offset, region 3 starts on row 5 of the offset table and every other
            ' region on row 1.
            If (My.Settings.SelectedRegion = 3) Then
                cmbMidnightOffset.Text = MidNightOffset(5, 2)
            Else
                cmbMidnightOffset.Text = MidNightOffset(1, 2)
            End If
        End If


        If (My.Settings.SelectedRegion = 3) Then
            ' Region 3 preselects a fixed lamp type name in the lamp list.
            cmbLampType.Text = "LEDINTA0700C210DNM"
        End If


        ' This search compares the saved setting with column 2, the display name, while the search
        ' above used column 1. This result is the row that drives every text below and is stored
        ' in SelectedApplicationLanguage.
        Dim IndexLanguageSel As Integer = 1

        Do Until IndexLanguageSel > UBound(Language)
            If (My.Settings.SelectedApplicationLanguage = Language(IndexLanguageSel, 2)) Then
                Exit Do
            End If
            IndexLanguageSel = IndexLanguageSel + 1
        Loop

        If IndexLanguageSel >= UBound(Language) Then IndexLanguageSel = 1
        SelectedApplicationLanguage = IndexLanguageSel

        '-->> Output of language chosen

        grpInstellingen.Text = Language(IndexLanguageSel, 3)

        ' Text columns are not used in order; each control reads the column number fixed for it
        ' here.
        grpLampSelectie.Text = Language(IndexLanguageSel, 74)

        lblDimregime.Text = Language(IndexLanguageSel, 5)
        lblLamp.Text = Language(IndexLanguageSel, 4)

        cmdBrowse.Text = Language(IndexLanguageSel, 6)
        cmdSave.Text = Language(IndexLanguageSel, 7)

        grpGrafiek.Text = Language(IndexLanguageSel, 8)
        grpLichtNiveau1.Text = Language(IndexLanguageSel, 9)
        grpLichtNiveau2.Text = Language(IndexLanguageSel, 10)
        grpLichtNiveau3.Text = Language(IndexLanguageSel, 11)
        grpLichtNiveau4.Text = Language(IndexLanguageSel, 12)
        grpLichtNiveau5.Text = Language(IndexLanguageSel, 13)

        ' Stop labels exist for segments 1 to 4 only, and segment 5 has only a start label.
        lblStart_1.Text = Language(IndexLanguageSel, 14)
        lblStop_1.Text = Language(IndexLanguageSel, 15)
        lblStart_2.Text = Language(IndexLanguageSel, 14)
        lblStop_2.Text = Language(IndexLanguageSel, 15)
        lblStart_3.Text = Language(IndexLanguageSel, 14)
        lblStop_3.Text = Language(IndexLanguageSel, 15)
        lblStart_4.Text = Language(IndexLanguageSel, 14)
        lblStop_4.Text = Language(IndexLanguageSel, 15)
        lblStart_5.Text = Language(IndexLanguageSel, 14)

        cmdOphalenA.Text = Language(IndexLanguageSel, 16)
        cmdProgrammeerA.Text = Language(IndexLanguageSel, 17)

        cmdOphalenB.Text = Language(IndexLanguageSel, 18)
        cmdProgrammeerB.Text = Language(IndexLanguageSel, 19)

        cmdOphalenC.Text = Language(IndexLanguageSel, 20)
        cmdProgrammeerC.Text = Language(IndexLanguageSel, 21)


        btnUsbProgram.Text = Language(IndexLanguageSel, 45)
        btnUsbRead.Text = Language(IndexLanguageSel, 47)

        grpBesparing.Text = Language(IndexLanguageSel, 22)
        lblText.Text = Language(IndexLanguageSel, 23)
        Label1.Text = Language(IndexLanguageSel, 24)
        Label7.Text = Language(IndexLanguageSel, 25)
        Label4.Text = Language(IndexLanguageSel, 26)

        lblApplicatieTaal.Text = Language(IndexLanguageSel, 30)
        lblProgrammeerTaal.Text = Language(IndexLanguageSel, 31)

        lblCompoort.Text = Language(IndexLanguageSel, 33)
        grpTaal.Text = Language(IndexLanguageSel, 43)
        lblLocatie.Text = Language(IndexLanguageSel, 44)


        cbMultiProg.Text = Language(IndexLanguageSel, 46)


        '-->> additional output (after language file adjustment)

        PrintButton.Text = Language(IndexLanguageSel, 75)
        SetUpButton.Text = Language(IndexLanguageSel, 76)


        Label6.Text = Language(IndexLanguageSel, 77)
        Label12.Text = Language(IndexLanguageSel, 78)

        rbUSB.Text = Language(IndexLanguageSel, 79)
        rbCOM.Text = Language(IndexLanguageSel, 83)

        '<<-- End of language output

        MinimumDimLevelPercentage = 10   'per 7 May 2008

        ' TimeBlock holds 77 weights: zero at both ends, ramps in between, and full level in the middle.
        For Count As Integer = 0 To 76
            ' Every entry starts at 1, so any index not overwritten below keeps full weight.
            TimeBlock(Count) = 1.0
        Next

        ' Entries 0 to 6 are zero, and the rising loop starts at 7 with sin(0) = 0, so entries 0
        ' to 7 are all flat at zero.
        TimeBlock(0) = 0.0
        TimeBlock(1) = 0.0
        TimeBlock(2) = 0.0
        TimeBlock(3) = 0.0
        TimeBlock(4) = 0.0
        TimeBlock(5) = 0.0
        TimeBlock(6) = 0.0


        'calculatie verloop licht (oplopend)


        For Count As Integer = 7 To 30
            ' The rising ramp goes from TimeBlock(7) = 0 to TimeBlock(30) = 1 along a quarter sine. Example: Count
            ' 18 gives sin(11/23 * pi/2), about 0.68.
            TimeBlock(Count) = Math.Sin(((Count - 7) / 23) * (Math.PI / 2))
        Next

        'calculatie verloop licht (aflopend)

        For Count As Integer = 47 To 70
            ' The falling ramp goes from TimeBlock(47) = 1 to TimeBlock(70) = cos(pi/2), about 0. Entries 31 to 46
            ' keep the 1 set by the first loop.
            TimeBlock(Count) = Math.Cos(((Count - 47) / 23) * (Math.PI / 2))
        Next

        ' Zeros after the falling ramp mirror the zeros at the start, making the curve symmetric
        ' around its middle.
        TimeBlock(71) = 0.0
        TimeBlock(72) = 0.0
        TimeBlock(73) = 0.0
        TimeBlock(74) = 0.0
        TimeBlock(75) = 0.0
        TimeBlock(76) = 0.0

        '-->> check for available Comports

        Try
            ' UBound of an empty port array is -1, so the loop does not run and the list stays
            ' empty without error. Any exception shows text 42 of the chosen language and ends the
            ' application.
            For COM_COUNTER As Integer = 0 To UBound(System.IO.Ports.SerialPort.GetPortNames)
                cmbCompoort.Items.Add(System.IO.Ports.SerialPort.GetPortNames()(COM_COUNTER))
            Next
            cmbCompoort.Text = My.Settings.SelectedApplicationComport
        Catch
            MsgBox(Language(SelectedApplicationLanguage, 42))
            End
        End Try

        '<<-- End of COM port check

        '-->> check for Extra directory

        Try
            ' Any exception here is swallowed, not only the case where the folder already exists,
            ' so a failure to create it goes unreported.
            Directory.CreateDirectory("C:\DynadimmerDimmingShapes")
        Catch ex As Exception
            'In case this already exists, NO ERROR
        End Try


    End Sub

#End Region

    '-->> ADJUST TITLE OF THIS FORM WITH PROGRAMMER'S VERSION

    Private Sub AdjustTitleText(ByVal SomeExtraText As String)

        ' An empty argument leaves just TitleString. Otherwise the text is appended in
        ' parentheses, so "X" gives TitleString followed by "   (X)".
        If SomeExtraText <> "" Then
            Me.Text = TitleString & "   (" & SomeExtraText & ")"
        Else
            Me.Text = TitleString
        End If

    End Sub

    '-->> ENABLE PROGRAMMER BUTTONS

    Private Sub EnableProgrammButtons()

        ' The three programming buttons are always switched together, so they share one enabled
        ' state.
        cmdProgrammeerA.Enabled = True
        cmdProgrammeerB.Enabled = True
        cmdProgrammeerC.Enabled = True
    End Sub

    '-->> DISABLE PROGRAMMER BUTTONS

    Private Sub DisableProgrammButtons()

        cmdProgrammeerA.Enabled = False
        cmdProgrammeerB.Enabled = False
        cmdProgrammeerC.Enabled = False

    End Sub

    ''' <summary>
    ''' Closing the form releases the COM port through CloseComport.
    ''' </summary>
    Private Sub frmDynaDimmer_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles MyBase.FormClosed

        CloseComport()

    End Sub

    '-->> TEST IF ACTUAL ENGRANAGE FITS THE EXISTING SCREEN AT ALL TIMES 

    Private Sub pnlOmtrek_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles pnlOmtrek.Resize
        ' Every resize of the outer panel reruns AdjustForm, so the layout is refitted whenever
        ' the panel size changes.
        AdjustForm()
    End Sub
    ''' <summary>
    ''' Each level slider step stands for 5 percent. If a step's percentage is at or below
    ''' MinimumDimLevelPercentage, the step for that minimum is returned instead. With a minimum of
    ''' 10, steps 0, 1 and 2 all give 2 (10 percent), and step 3 stays 3.
    ''' </summary>
    Private Function LimitToMinimumDimLevel(ByVal NewValue As Integer)

        If (NewValue * 5) <= MinimumDimLevelPercentage Then
            Return (MinimumDimLevelPercentage \ 5)
        Else
            Return NewValue
        End If
    End Function
    ''' <summary>
    ''' Clamps the slider, shows its percentage, then redraws. For example, dragging to step 1 snaps
    ''' back to 2, and the text shows 10. The other four level handlers follow the same three steps
    ''' for their own slider.
    ''' </summary>
    Private Sub trbNiveau1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbNiveau1.Scroll

        trbNiveau1.Value = LimitToMinimumDimLevel(trbNiveau1.Value)
        txtPercentage1.Text = trbNiveau1.Value * 5
        AdjustGrafiek()

    End Sub

    Private Sub trbNiveau2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbNiveau2.Scroll

        trbNiveau2.Value = LimitToMinimumDimLevel(trbNiveau2.Value)
        txtPercentage2.Text = trbNiveau2.Value * 5
        AdjustGrafiek()

    End Sub

    Private Sub trbNiveau3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbNiveau3.Scroll

        trbNiveau3.Value = LimitToMinimumDimLevel(trbNiveau3.Value)
        txtPercentage3.Text = trbNiveau3.Value * 5
        AdjustGrafiek()

    End Sub

    Private Sub trbNiveau4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbNiveau4.Scroll

        trbNiveau4.Value = LimitToMinimumDimLevel(trbNiveau4.Value)
        txtPercentage4.Text = trbNiveau4.Value * 5
        AdjustGrafiek()

    End Sub

    Private Sub trbNiveau5_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbNiveau5.Scroll

        trbNiveau5.Value = LimitToMinimumDimLevel(trbNiveau5.Value)
        txtPercentage5.Text = trbNiveau5.Value * 5
        AdjustGrafiek()

    End Sub


    '-->> BEHAVIOR OF THE SCROLLBARS (1 till 3)
    'NOTE: trbTime5.Value is constantly 24:00 and thus statically complies with first value of next day


    Private Sub trbTijd1_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbTijd1.Scroll

        ' Each slider step is 15 minutes counted from 15:00. Hours wrap past 24. For example,
        ' value 38 gives 38 \ 4 = 9, so 15 + 9 = 24 wraps to 0, and 38 Mod 4 = 2 gives 30 minutes:
        ' "00:30", or "12:30 AM" in region 3.
        Dim Hh As Integer = (trbTijd1.Value \ 4) + 15    'hour    >> Note: 24 moet eruit.
        If Hh >= 24 Then Hh = Hh - 24
        Dim Mm As Integer = (trbTijd1.Value Mod 4) * 15  'minute  

        If (My.Settings.SelectedRegion = 3) Then

            ' In the 12-hour branch, hour 0 becomes 12 AM and hours above 12 lose 12 and get PM.
            ' Hours are not zero-padded here, unlike the 24-hour branch, where both parts have two
            ' digits.
            If Hh = 0 Then

                txtStopTijd1.Text = "12:" & Microsoft.VisualBasic.Right("0" & Mm, 2) & " AM"

            ElseIf Hh > 12 Then

                txtStopTijd1.Text = (Hh - 12) & ":" & Microsoft.VisualBasic.Right("0" & Mm, 2) & " PM"
            Else

                txtStopTijd1.Text = (Hh) & ":" & Microsoft.VisualBasic.Right("0" & Mm, 2) & " AM"
            End If

        Else

            'ELSE, JUST CALCULATE THE TIME

            txtStopTijd1.Text = Microsoft.VisualBasic.Right("0" & Hh, 2) & ":" & Microsoft.VisualBasic.Right("0" & Mm, 2)

        End If

        ' The stop time of segment 1 is copied as the start time of segment 2, keeping the
        ' segments contiguous. AdjustTrackBars runs before AdjustGrafiek, so the graph is drawn
        ' after the trackbars have been adjusted.
        txtStartTijd2.Text = txtStopTijd1.Text
        AdjustTrackBars()
        AdjustGrafiek()
    End Sub

    Private Sub trbTijd2_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbTijd2.Scroll

        ' Same 15-minute mapping from 15:00 as trbTijd1, applied to segment 2.
        Dim Hh As Integer = (trbTijd2.Value \ 4) + 15    'hour    >> Note: 24 moet eruit.
        If Hh >= 24 Then Hh = Hh - 24
        Dim Mm As Integer = (trbTijd2.Value Mod 4) * 15  'minute  

        If (My.Settings.SelectedRegion = 3) Then

            If Hh = 0 Then

                txtStopTijd2.Text = "12:" & Microsoft.VisualBasic.Right("0" & Mm, 2) & " AM"
            ElseIf Hh > 12 Then

                txtStopTijd2.Text = (Hh - 12) & ":" & Microsoft.VisualBasic.Right("0" & Mm, 2) & " PM"
            Else

                txtStopTijd2.Text = (Hh) & ":" & Microsoft.VisualBasic.Right("0" & Mm, 2) & " AM"
            End If

        Else
            'ELSE, JUST CALCULATE THE TIME
            txtStopTijd2.Text = Microsoft.VisualBasic.Right("0" & Hh, 2) & ":" & Microsoft.VisualBasic.Right("0" & Mm, 2)

        End If


        ' Segment 2's stop time becomes segment 3's start time, continuing the chain.
        txtStartTijd3.Text = txtStopTijd2.Text
        AdjustTrackBars()
        AdjustGrafiek()
    End Sub

    Private Sub trbTijd3_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbTijd3.Scroll

        ' Same 15-minute mapping from 15:00, applied to segment 3.
        Dim Hh As Integer = (trbTijd3.Value \ 4) + 15    'hour    >> Note: 24 moet eruit.
        If Hh >= 24 Then Hh = Hh - 24
        Dim Mm As Integer = (trbTijd3.Value Mod 4) * 15  'minute  

        If (My.Settings.SelectedRegion = 3) Then

            If Hh = 0 Then

                txtStopTijd3.Text = "12:" & Microsoft.VisualBasic.Right("0" & Mm, 2) & " AM"
            ElseIf Hh > 12 Then

                txtStopTijd3.Text = (Hh - 12) & ":" & Microsoft.VisualBasic.Right("0" & Mm, 2) & " PM"
            Else

                txtStopTijd3.Text = (Hh) & ":" & Microsoft.VisualBasic.Right("0" & Mm, 2) & " AM"
            End If

        Else
            'ELSE, JUST CALCULATE THE TIME
            txtStopTijd3.Text = Microsoft.VisualBasic.Right("0" & Hh, 2) & ":" & Microsoft.VisualBasic.Right("0" & Mm, 2)

        End If


        ' Segment 3's stop time becomes segment 4's start time. None of the handlers here sets
        ' segment 4's stop text.
        txtStartTijd4.Text = txtStopTijd3.Text
        AdjustTrackBars()
        AdjustGrafiek()

    End Sub

End Class
