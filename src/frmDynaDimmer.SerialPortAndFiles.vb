' Handles the serial link to the dimmer programmer and the loading and saving of dimming-shape
' files for the form. A connect timer sends a "$PROG,0.0" probe. The receive timer gathers
' incoming text into msReceive, splits it at each CR, and acts on three kinds of line: the
' programmer's identification banner, a three-character OK acknowledgement that advances a
' countdown of language texts sent to the programmer, and a 59-character line holding a dimming
' record. Loading a .dta file and saving one use the same record layout, converting between stored
' hex levels and times and the sliders through the Data lamp table and the midnight offset.
' OpenComport starts the receive timer and CloseComport stops it, so lines are only processed
' while the port is open.
Option Explicit On

Imports System.ComponentModel
Imports System.IO.Ports
Imports System.Windows.Forms
Imports Microsoft.VisualBasic.Devices
Imports System


Partial Public Class frmDynaDimmer
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' On each tick this appends whatever the port has buffered to msReceive, ages any pending
    ''' connection attempt, then handles every complete CR-terminated line in the buffer. Text after
    ''' the last CR stays in msReceive for a later tick.
    ''' </summary>
    Private Sub timReceive_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timReceive.Tick
        Dim vString As String, p As Integer
        vString = ""
        Try
            ' A failed read is ignored. vString then stays empty, so nothing is appended this
            ' tick, but lines already buffered are still processed.
            vString = SerialPort.ReadExisting
        Catch
        End Try
        If vString <> "" Then
            msReceive = msReceive & vString
        End If
        ' timConnect_Tick sets AllowedToConnect after it sends the probe, and each tick counts up
        ' from 0. The tick that finds ConnectCount at 11, the twelfth after the probe, gives up if
        ' no banner has arrived. It shows text 38 and marks the programmer as not connected.
        If AllowedToConnect = True Then
            If ConnectCount > 10 Then
                AdjustTitleText(Language(SelectedApplicationLanguage, 38))
                AllowedToConnect = False
                ProgrammerConnected = False
                ConnectCount = 0
            Else
                ConnectCount = ConnectCount + 1
            End If
        End If
        p = InStr(1, msReceive, vbCr)
        While p <> 0
            ' The line is taken up to and including its CR, and the buffer keeps only what
            ' follows. The 9999 length caps how much of that remainder is kept.
            vString = Mid(msReceive, 1, p)
            DeleteChar(vString, vbCr)
            DeleteChar(vString, vbLf)
            msReceive = Mid(msReceive, p + 1, 9999)
            ' The banner only counts while a connect attempt is pending. It ends the attempt as
            ' connected and clears the counter, so the timeout above stops counting.
            If InStr(1, vString, "Dynadimmer flex programmer V0") <> 0 Then
                If AllowedToConnect = True Then
                    AdjustTitleText(Language(SelectedApplicationLanguage, 39))
                    AllowedToConnect = False
                    ProgrammerConnected = True
                    ConnectCount = 0
                End If
            End If
            ' An acknowledgement is a line exactly three characters long, CR included, that
            ' contains "OK". It is only acted on while ProgrammerText is nonzero. Restarting
            ' timConnect postpones its next probe while texts are being sent.
            If InStr(vString, "OK") And ProgrammerText <> 0 And Len(vString) = 3 Then
                timConnect.Enabled = False
                timConnect.Enabled = True
                ' The countdown is lowered before the choice, so the new value picks which label
                ' and translated text go out. Case n sends programmer-language entry n + 51; for
                ' example, 22 sends TXT_CPY2 with entry 73. When the count reaches 0, nothing is
                ' sent.
                ProgrammerText = ProgrammerText - 1
                Select Case ProgrammerText
                    Case 1
                        SerialPort.Write("TXT_BATM:" & Language(SelectedProgrammerlanguage, 52) & vbCr)
                    Case 2
                        SerialPort.Write("TXT_BATS:" & Language(SelectedProgrammerlanguage, 53) & vbCr)
                    Case 3
                        SerialPort.Write("TXT_BATL:" & Language(SelectedProgrammerlanguage, 54) & vbCr)
                    Case 4
                        SerialPort.Write("TXT_ST3:" & Language(SelectedProgrammerlanguage, 55) & vbCr)
                    Case 5
                        SerialPort.Write("TXT_ST4:" & Language(SelectedProgrammerlanguage, 56) & vbCr)
                    Case 6
                        SerialPort.Write("TXT_GANG:" & Language(SelectedProgrammerlanguage, 57) & vbCr)
                    Case 7
                        SerialPort.Write("TXT_GERR:" & Language(SelectedProgrammerlanguage, 58) & vbCr)
                    Case 8
                        SerialPort.Write("TXT_RFL1:" & Language(SelectedProgrammerlanguage, 59) & vbCr)
                    Case 9
                        SerialPort.Write("TXT_RFL2:" & Language(SelectedProgrammerlanguage, 60) & vbCr)
                    Case 10
                        SerialPort.Write("TXT_CON1:" & Language(SelectedProgrammerlanguage, 61) & vbCr)
                    Case 11
                        SerialPort.Write("TXT_PC1:" & Language(SelectedProgrammerlanguage, 62) & vbCr)
                    Case 12
                        SerialPort.Write("TXT_PC2:" & Language(SelectedProgrammerlanguage, 63) & vbCr)
                    Case 13
                        SerialPort.Write("TXT_PC3:" & Language(SelectedProgrammerlanguage, 64) & vbCr)
                    Case 14
                        SerialPort.Write("TXT_PC4:" & Language(SelectedProgrammerlanguage, 65) & vbCr)
                    Case 15
                        SerialPort.Write("TXT_CIT:" & Language(SelectedProgrammerlanguage, 66) & vbCr)
                    Case 16
                        SerialPort.Write("TXT_WRT:" & Language(SelectedProgrammerlanguage, 67) & vbCr)
                    Case 17
                        SerialPort.Write("TXT_ERR:" & Language(SelectedProgrammerlanguage, 68) & vbCr)
                    Case 18
                        SerialPort.Write("TXT_OK1:" & Language(SelectedProgrammerlanguage, 69) & vbCr)
                    Case 19
                        SerialPort.Write("TXT_SHD1:" & Language(SelectedProgrammerlanguage, 70) & vbCr)
                    Case 20
                        SerialPort.Write("TXT_SHD2:" & Language(SelectedProgrammerlanguage, 71) & vbCr)
                    Case 21
                        SerialPort.Write("TXT_CPY1:" & Language(SelectedProgrammerlanguage, 72) & vbCr)
                    Case 22
                        SerialPort.Write("TXT_CPY2:" & Language(SelectedProgrammerlanguage, 73) & vbCr)
                End Select
                ' Toggling Enabled restarts the interval of timLanguageprogram after each
                ' acknowledgement. Once the countdown reaches 0, that timer is stopped.
                If ProgrammerText <> 0 Then
                    timLanguageprogram.Enabled = False
                    timLanguageprogram.Enabled = True
                Else
                    timLanguageprogram.Enabled = False
                End If
            End If
            ' After the first two characters are dropped, the first 16 characters are the shape
            ' name and the whole rest goes to the graph.
            If Len(vString) = 59 Then
                ' When ProgrammerUpToDate is set, the line is compared with
                ' LastProgrammedProgrammerStr: an exact match shows message 27, anything else
                ' shows 28. Both values are then cleared, so the comparison runs for one received
                ' record only.
                If ProgrammerUpToDate = True Then
                    If LastProgrammedProgrammerStr = vString Then
                        MsgBox(Language(SelectedApplicationLanguage, 27))
                    Else
                        MsgBox(Language(SelectedApplicationLanguage, 28))
                    End If
                    LastProgrammedProgrammerStr = ""
                    ProgrammerUpToDate = False
                End If
                vString = Mid(vString, 3)
                txtDimregime.Text = Mid(vString, 1, 16)
                UpdateGraphWithNewValues(vString)
            End If
            p = InStr(1, msReceive, vbCr)
        End While
        ' The savings calculation runs on every tick, whether or not a line arrived.
        Calculate_Besparing()
    End Sub

    ''' <summary>
    ''' Starts a connection attempt. It enables the timeout count used by timReceive_Tick, sets a
    ''' 500 ms write timeout on the port and hands the probe to SerialWrite.
    ''' </summary>
    Private Sub timConnect_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timConnect.Tick
        Dim vString As String
        AllowedToConnect = True
        ConnectCount = 0
        vString = "$PROG,0.0" & vbCr
        SerialPort.WriteTimeout = 500
        SerialWrite(vString)
    End Sub

    ''' <summary>
    ''' Maps a stored level for a lamp type to a slider step. Row t is the Data row whose column 1
    ''' equals the lamp code, and column j of that row gives step j - 2. This is the inverse of the
    ''' column 2 + percentage / 5 lookup in SaveAllDataToFile.
    ''' </summary>
    Private Function CalculateValue(ByVal vLamptype As Integer, ByVal vValue As Integer) As Integer
        Dim t As Integer
        t = 1
        Do Until t > 101
            If Data(t, 1) = vLamptype Then
                Exit Do
            End If
            t = t + 1
        Loop
        ' Only rows 1 to 100 count as a match. Otherwise the result is 20, which the caller shows
        ' as 100 percent, and LampTypeError is set for cmdBrowse_Click to report.
        If t > 100 Then
            CalculateValue = 20
            LampTypeError = True
            Exit Function
        End If
        Dim j As Integer
        j = 3
        ' The search takes the first column that equals vValue and whose next column differs, so
        ' within a run of equal values the last one wins. With columns 5 and 6 both holding 40 and
        ' column 7 holding 45, a stored 40 gives j = 6 and step 4. An empty next column ends the
        ' search and sets LampTypeError.
        Do Until j > 23
            If Data(t, j + 1) = "" Then
                LampTypeError = True
                Exit Do
            End If
            If Data(t, j) = vValue And Data(t, j + 1) <> vValue Then Exit Do
            j = j + 1
        Loop
        ' Reaching column 23 or beyond without a match falls back to 20 and sets the error flag.
        If j > 22 Then
            CalculateValue = 20
            LampTypeError = True
            Exit Function
        End If
        CalculateValue = j - 2
    End Function

    ''' <summary>
    ''' Removes occurrences of vChar, compared without regard to case. When vChar is Chr(27), the
    ''' start and middle branches cut two characters instead of one. Length and position are
    ''' recomputed after each pass, and the loop stops when no match is found or the string is
    ''' empty.
    ''' </summary>
    Private Sub DeleteChar(ByVal vString As String, ByVal vChar As String)
        Dim Lengte As Long, loc As Long, MoreToGo As Boolean
        Lengte = Len(vString)
        loc = InStr(1, vString, vChar, vbTextCompare)
        MoreToGo = (Lengte > 0) And (loc <> 0)
        While MoreToGo = True
            If loc = 1 Then
                If vChar <> Chr(27) Then
                    vString = Strings.Right(vString, Lengte - 1)
                ElseIf Lengte > 1 Then
                    vString = Strings.Right(vString, Lengte - 2)
                End If
            End If
            If (loc > 1) And (loc < Lengte) Then
                If vChar <> Chr(27) Then
                    vString = Strings.Left(vString, loc - 1) & Strings.Right(vString, Lengte - loc)
                ElseIf (Lengte - loc) > 1 Then
                    vString = Strings.Left(vString, loc - 1) & Strings.Right(vString, Lengte - loc - 1)
                End If
            End If
            If loc = Lengte Then
                If loc <> 1 Then
                    vString = Strings.Left(vString, Lengte - 1)
                Else
                    vString = ""
                End If
            End If
            Lengte = Len(vString)
            loc = InStr(1, vString, vChar, vbTextCompare)
            MoreToGo = (Lengte > 0) And (loc <> 0)
        End While
    End Sub

    ''' <summary>
    ''' Opens the port named in the settings at 9600 baud, 8 data bits and no parity. If Open
    ''' throws, the receive timer is never enabled and message 34 is shown with the port name. The 1
    ''' ms ReadTimeout is set after the port is open.
    ''' </summary>
    Public Sub OpenComport()
        Try
            SerialPort.BaudRate = 9600
            SerialPort.DataBits = 8
            SerialPort.Parity = Parity.None
            SerialPort.PortName = My.Settings.SelectedApplicationComport
            SerialPort.Open()
            SerialPort.ReadTimeout = 1
            timReceive.Enabled = True
        Catch
            MsgBox(Language(SelectedApplicationLanguage, 34) & My.Settings.SelectedApplicationComport)
        End Try
    End Sub

    ''' <summary>
    ''' The receive timer is stopped only after Close returns. If Close throws, message 35 names the
    ''' port.
    ''' </summary>
    Public Sub CloseComport()
        Try
            SerialPort.Close()
            timReceive.Enabled = False
        Catch
            MsgBox(Language(SelectedApplicationLanguage, 35) & My.Settings.SelectedApplicationComport)
        End Try
    End Sub

    ''' <summary>
    ''' ShowDialog is modal and raises FileOk before it returns. By the time the flag is checked
    ''' here, the file has been loaded and CalculateValue may have set LampTypeError. Clearing the
    ''' flag after message 82 makes it report only once.
    ''' </summary>
    Private Sub cmdBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdBrowse.Click

        ofdSelectFile.Multiselect = False
        ofdSelectFile.InitialDirectory = "C:\DynadimmerDimmingshapes"
        ofdSelectFile.ShowDialog()

        If LampTypeError = True Then
            MessageBox.Show(Language(SelectedApplicationLanguage, 82))
            LampTypeError = False
        End If
    End Sub

    ''' <summary>
    ''' Loads the first line of the chosen file into the sliders, text boxes and lamp type. The path
    ''' is searched for ".dta" anywhere, case-sensitively, after the reader is already open, so any
    ''' other file is closed and ignored.
    ''' </summary>
    Private Sub ofdSelectFile_FileOk(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles ofdSelectFile.FileOk

        Dim fs As New IO.StreamReader(ofdSelectFile.FileName), Record As String, LampCode, TimeStep As Integer, MidNightCalc As Integer, i As Integer, position As Integer

        If InStr(ofdSelectFile.FileName, ".dta", vbBinaryCompare) = 0 Then
            fs.Close()
            Exit Sub

        End If

        ' SaveAllDataToFile ends each record with CR and then CRLF, and ReadLine stops at the
        ' first CR, so Record is the 56-character record. Two leading spaces make it 58 characters
        ' long and place the name at position 3, as in the programmer's line.
        Record = fs.ReadLine()
        ReadedDimRegime = Record
        fs.Close()
        Record = "  " & Record
        If Len(Record) = 58 Then

            ' The midnight-offset code at positions 53 and 54 is looked up in column 1 of
            ' MidNightOffset, and the matching row's column 2 is selected in the combo box. An
            ' empty entry sets position to 256, and an unmatched code leaves it past the upper
            ' bound. Both fall back to row 22.
            MidNightCalc = HexToInt(Mid(Record, 53, 2))

            For position = 1 To UBound(MidNightOffset, 1)

                If MidNightOffset(position, 1) Is Nothing Then
                    position = 256
                    Exit For
                End If

                If MidNightOffset(position, 1) = MidNightCalc Then

                    Exit For


                End If


            Next

            If position >= UBound(MidNightOffset, 1) Then

                cmbMidnightOffset.SelectedItem = MidNightOffset(22, 2)
            Else
                cmbMidnightOffset.SelectedItem = MidNightOffset(position, 2)
            End If


            ' Lamp codes above 100 are treated as code 1. Each level is stored as twice its Data
            ' value, so halving it recovers the value that CalculateValue searches for.
            LampCode = HexToInt(Mid(Record, 51, 2))
            If LampCode > 100 Then LampCode = 1
            trbNiveau1.Value = CalculateValue(LampCode, HexToInt(Mid(Record, 20, 2)) \ 2)
            trbNiveau2.Value = CalculateValue(LampCode, HexToInt(Mid(Record, 27, 2)) \ 2)
            trbNiveau3.Value = CalculateValue(LampCode, HexToInt(Mid(Record, 34, 2)) \ 2)
            trbNiveau4.Value = CalculateValue(LampCode, HexToInt(Mid(Record, 41, 2)) \ 2)
            trbNiveau5.Value = CalculateValue(LampCode, HexToInt(Mid(Record, 48, 2)) \ 2)
            ' This inverts the encoding used when saving. Each slider step is 15 minutes, and step
            ' 0 is shown as 15:00. For example, with no midnight offset a stored hex value of 2048
            ' gives (2048 - 2048 + 540) \ 15 = 36, which is shown as 00:00.
            TimeStep = ((HexToInt(Mid(Record, 23, 3)) - 2048 + MidnightOffsetMinutes + 540) \ 15)
            ' A time outside the slider's range resets the slider to step 0 rather than letting
            ' the Value assignment throw.
            If TimeStep < trbTijd1.Minimum Or TimeStep > trbTijd1.Maximum Then
                trbTijd1.Value = 0
            Else
                trbTijd1.Value = TimeStep
            End If
            TimeStep = ((HexToInt(Mid(Record, 30, 3)) - 2048 + MidnightOffsetMinutes + 540) \ 15)
            If TimeStep < trbTijd2.Minimum Or TimeStep > trbTijd2.Maximum Then
                trbTijd2.Value = 0
            Else
                trbTijd2.Value = TimeStep
            End If
            TimeStep = ((HexToInt(Mid(Record, 37, 3)) - 2048 + MidnightOffsetMinutes + 540) \ 15)
            If TimeStep < trbTijd3.Minimum Or TimeStep > trbTijd3.Maximum Then
                trbTijd3.Value = 0
            Else
                trbTijd3.Value = TimeStep
            End If
            TimeStep = ((HexToInt(Mid(Record, 44, 3)) - 2048 + MidnightOffsetMinutes + 540) \ 15)
            If TimeStep < trbTijd4.Minimum Or TimeStep > trbTijd4.Maximum Then
                trbTijd4.Value = 0
            Else
                trbTijd4.Value = TimeStep
            End If
            txtDimregime.Text = Mid(Record, 3, 16)

            ' This is the same row search as in CalculateValue, over rows 1 to 100. An unknown
            ' code leaves the lamp type blank; otherwise column 2 supplies the name shown.
            i = 1
            Do Until i > 101
                If Data(i, 1) = LampCode Then
                    Exit Do
                End If
                i = i + 1
            Loop

            If i > 100 Then
                cmbLampType.Text = ""
            Else
                cmbLampType.Text = Data(i, 2)
            End If

            ' Each slider step is 5 percent, so step 20 shows as 100.
            txtPercentage1.Text = CStr(trbNiveau1.Value * 5)
            txtPercentage2.Text = CStr(trbNiveau2.Value * 5)
            txtPercentage3.Text = CStr(trbNiveau3.Value * 5)
            txtPercentage4.Text = CStr(trbNiveau4.Value * 5)
            txtPercentage5.Text = CStr(trbNiveau5.Value * 5)

            AdjustTrackBars()
            AdjustGrafiek()

            ' Each stop time is rebuilt from its slider: hour = step \ 4 + 15, wrapped below 24,
            ' and minutes = (step Mod 4) * 15. Step 37 gives hour 24, which wraps to 0, with 15
            ' minutes, so "00:15". Region 3 uses 12-hour text with AM or PM; other regions use
            ' HH:MM. Each period's stop time is copied as the next period's start time.
            Dim Hh, Mm As Integer

            Hh = ((trbTijd1.Value \ 4) + 15)
            If Hh >= 24 Then Hh = Hh - 24
            Mm = (trbTijd1.Value Mod 4) * 15
            If My.Settings.SelectedRegion = 3 Then
                If Hh = 0 Then
                    txtStopTijd1.Text = "12:" & Strings.Right("0" & CStr(Mm), 2) & " AM"
                Else
                    If Hh > 12 Then
                        txtStopTijd1.Text = CStr(Hh - 12) & ":" & Strings.Right("0" & CStr(Mm), 2) & " PM"
                    Else
                        txtStopTijd1.Text = CStr(Hh) & ":" & Strings.Right("0" & CStr(Mm), 2) & " AM"
                    End If
                End If
            Else
                txtStopTijd1.Text = Strings.Right("0" & CStr(Hh), 2) & ":" & Strings.Right("0" & CStr(Mm), 2)
            End If
            txtStartTijd2.Text = txtStopTijd1.Text

            Hh = ((trbTijd2.Value \ 4) + 15)
            If Hh >= 24 Then Hh = Hh - 24
            Mm = (trbTijd2.Value Mod 4) * 15
            If My.Settings.SelectedRegion = 3 Then
                If Hh = 0 Then
                    txtStopTijd2.Text = "12:" & Strings.Right("0" & CStr(Mm), 2) & " AM"
                Else
                    If Hh > 12 Then
                        txtStopTijd2.Text = CStr(Hh - 12) & ":" & Strings.Right("0" & CStr(Mm), 2) & " PM"
                    Else
                        txtStopTijd2.Text = CStr(Hh) & ":" & Strings.Right("0" & CStr(Mm), 2) & " AM"
                    End If
                End If
            Else
                txtStopTijd2.Text = Strings.Right("0" & CStr(Hh), 2) & ":" & Strings.Right("0" & CStr(Mm), 2)
            End If
            txtStartTijd3.Text = txtStopTijd2.Text

            Hh = ((trbTijd3.Value \ 4) + 15)
            If Hh >= 24 Then Hh = Hh - 24
            Mm = (trbTijd3.Value Mod 4) * 15
            If My.Settings.SelectedRegion = 3 Then
                If Hh = 0 Then
                    txtStopTijd3.Text = "12:" & Strings.Right("0" & CStr(Mm), 2) & " AM"
                Else
                    If Hh > 12 Then
                        txtStopTijd3.Text = CStr(Hh - 12) & ":" & Strings.Right("0" & CStr(Mm), 2) & " PM"
                    Else
                        txtStopTijd3.Text = CStr(Hh) & ":" & Strings.Right("0" & CStr(Mm), 2) & " AM"
                    End If
                End If
            Else
                txtStopTijd3.Text = Strings.Right("0" & CStr(Hh), 2) & ":" & Strings.Right("0" & CStr(Mm), 2)
            End If
            txtStartTijd4.Text = txtStopTijd3.Text

            Hh = ((trbTijd4.Value \ 4) + 15)
            If Hh >= 24 Then Hh = Hh - 24
            Mm = (trbTijd4.Value Mod 4) * 15
            If My.Settings.SelectedRegion = 3 Then
                If Hh = 0 Then
                    txtStopTijd4.Text = "12:" & Strings.Right("0" & CStr(Mm), 2) & " AM"
                Else
                    If Hh > 12 Then
                        txtStopTijd4.Text = CStr(Hh - 12) & ":" & Strings.Right("0" & CStr(Mm), 2) & " PM"
                    Else
                        txtStopTijd4.Text = CStr(Hh) & ":" & Strings.Right("0" & CStr(Mm), 2) & " AM"
                    End If
                End If
            Else
                txtStopTijd4.Text = Strings.Right("0" & CStr(Hh), 2) & ":" & Strings.Right("0" & CStr(Mm), 2)
            End If
            txtStartTijd5.Text = txtStopTijd4.Text

        End If
    End Sub


    ''' <summary>
    ''' Searches rows 1 to 100 for the Data row whose column 2 equals the lamp-type name in the
    ''' combo box. It returns 0, since Nothing as an Integer is 0, when the box is empty, and also
    ''' after showing message 36 when no row matches.
    ''' </summary>
    Private Function GetLampTypeIndex() As Integer

        GetLampTypeIndex = Nothing

        If cmbLampType.Text <> "" Then

            Dim h As Integer

            h = 1
            Do Until h > 100
                If Data(h, 2) = cmbLampType.Text Then
                    Exit Do
                End If
                h = h + 1
            Loop

            If h > 100 Then
                MsgBox(Language(SelectedApplicationLanguage, 36))
                Exit Function
            End If

            GetLampTypeIndex = h

        End If

    End Function

    ''' <summary>
    ''' Writes the current shape as a one-line .dta record that ofdSelectFile_FileOk can read back.
    ''' Nothing is written unless ValidDataSelected returns True.
    ''' </summary>
    Private Sub SaveAllDataToFile()


        If ValidDataSelected() = False Then

            Exit Sub

        End If

        Dim LampTypeIndex As Integer, Niveau1hex As Integer, Niveau2hex As Integer, Niveau3hex As Integer, Niveau4hex As Integer, Niveau5hex As Integer
        Dim Tijd1uHex As Integer, Tijd2uHex As Integer, Tijd3uHex As Integer, Tijd4uHex As Integer
        Dim programhex As String, i As Integer, c As Char, FileName As String


        LampTypeIndex = GetLampTypeIndex()

        ' The percentage text selects Data column 2 + percentage / 5, so 35 percent gives column
        ' 9. The table value is doubled for storage, and the load path halves it again.
        Niveau1hex = Data(LampTypeIndex, 2 + CInt(txtPercentage1.Text) / 5) * 2
        Niveau2hex = Data(LampTypeIndex, 2 + CInt(txtPercentage2.Text) / 5) * 2
        Niveau3hex = Data(LampTypeIndex, 2 + CInt(txtPercentage3.Text) / 5) * 2
        Niveau4hex = Data(LampTypeIndex, 2 + CInt(txtPercentage4.Text) / 5) * 2
        Niveau5hex = Data(LampTypeIndex, 2 + CInt(txtPercentage5.Text) / 5) * 2

        ' Times are stored as minutes biased by 2048 and shifted by the midnight offset. Slider
        ' value 36 (00:00) gives 2048 + 540 - 540 - offset = 2048 - offset. ConvertToHex3 writes it
        ' as three hex digits.
        Tijd1uHex = 2048 + trbTijd1.Value * 15 - 540 - MidnightOffsetMinutes
        Tijd2uHex = 2048 + trbTijd2.Value * 15 - 540 - MidnightOffsetMinutes
        Tijd3uHex = 2048 + trbTijd3.Value * 15 - 540 - MidnightOffsetMinutes
        Tijd4uHex = 2048 + trbTijd4.Value * 15 - 540 - MidnightOffsetMinutes

        ' Record layout: the name is padded or cut to 16 characters, then five 2-digit levels
        ' alternate with four 3-digit times, followed by the lamp code, the midnight offset index
        ' and FFFF. That is 56 characters plus CR.
        programhex = Mid(txtDimregime.Text & "------------------", 1, 16) & "," & _
            ConvertToHex2(Niveau1hex) & "," & _
            ConvertToHex3(Tijd1uHex) & "," & _
            ConvertToHex2(Niveau2hex) & "," & _
            ConvertToHex3(Tijd2uHex) & "," & _
            ConvertToHex2(Niveau3hex) & "," & _
            ConvertToHex3(Tijd3uHex) & "," & _
            ConvertToHex2(Niveau4hex) & "," & _
            ConvertToHex3(Tijd4uHex) & "," & _
            ConvertToHex2(Niveau5hex) & "," & _
            ConvertToHex2(Data(LampTypeIndex, 1)) & _
            ConvertToHex2(MidnightOffsetIndex) & _
            "FFFF" & vbCr



        ' The file name is built from the first 16 characters of the record, which are the shape
        ' name padded with dashes. Any character other than a letter, digit or space becomes "-",
        ' so "Park/Road" gives "Park-Road-------".
        FileName = ""
        For i = 1 To 16
            c = Mid(programhex, i, 1)
            Select Case Asc(c)
                Case 32
                Case 48 To 57
                Case 65 To 90
                Case 97 To 122
                Case Else
                    c = "-"
            End Select
            FileName = FileName & c
        Next

        ' An existing file with the same name is overwritten, because append is False. Taking up
        ' to 66 characters keeps the whole 57-character record, including its CR, and CRLF is
        ' added after it.
        FileIO.FileSystem.WriteAllText("C:\DynadimmerDimmingShapes\" & FileName & ".dta", Mid(programhex, 1, 66) & vbCrLf, False)

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        SaveAllDataToFile()
    End Sub


End Class
