' Lets the user set a five-period dimming schedule with time and level track bars, draws it as a
' bar chart, and sends it to or reads it back from a programmer over the serial link. Time ticks
' are quarter hours counted from 15:00. AdjustTrackBars keeps the four time bars in ascending
' order before AdjustGrafiek resizes the chart panels and recalculates savings. Programm encodes
' the regime name, levels and times as fixed-width hex fields in a comma-separated ';PUT' line.
' UpdateGraphWithNewValues reads a string of the same layout back into the controls, reversing
' each encoding step. Retrieve only sends the ';GET' request for a slot.
Partial Public Class frmDynaDimmer
    Inherits System.Windows.Forms.Form

    Private GangProgrammingState As GangProgrammingStateEnum

    ''' <summary>
    ''' Tick n maps to 15:00 plus n quarter hours, wrapping past midnight. For example, tick 38
    ''' gives 38\4+15 = 24, wrapped to 0, and (38 Mod 4)*15 = 30, so it shows as 00:30, or as 12:30
    ''' AM in region 3. The end of period 4 is also the start of period 5, so both boxes get the
    ''' same text before the bars are re-ordered and the chart redrawn.
    ''' </summary>
    Private Sub trbTijd4_Scroll(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles trbTijd4.Scroll
        Dim Hh As Integer
        Dim Mm As Integer
        Hh = trbTijd4.Value \ 4 + 15
        If Hh >= 24 Then
            Hh -= 24
        End If
        Mm = (trbTijd4.Value Mod 4) * 15
        ' Region 3 uses a 12-hour clock: hour 0 is written as 12 AM, and hours above 12 have 12
        ' subtracted and get PM.
        If My.Settings.SelectedRegion = 3 Then
            If Hh = 0 Then
                Me.txtStopTijd4.Text = "12:" & Microsoft.VisualBasic.Right("0" & Mm, 2) & " AM"
            ElseIf Hh > 12 Then
                Me.txtStopTijd4.Text = CStr(Hh - 12) & ":" & Microsoft.VisualBasic.Right("0" & Mm, 2) & " PM"
            Else
                Me.txtStopTijd4.Text = CStr(Hh) & ":" & Microsoft.VisualBasic.Right("0" & Mm, 2) & " AM"
            End If
        Else
            Me.txtStopTijd4.Text = Microsoft.VisualBasic.Right("0" & Hh, 2) & ":" & Microsoft.VisualBasic.Right("0" & Mm, 2)
        End If
        Me.txtStartTijd5.Text = Me.txtStopTijd4.Text

        ' Ordering comes before redrawing because AdjustGrafiek computes segment widths from the
        ' differences between consecutive bars and relies on those differences not being negative.
        Call AdjustTrackBars()
        Call AdjustGrafiek()
    End Sub
    ''' <summary>
    ''' Raises each later time bar to the previous one when it lies below it, and copies the
    ''' end-time text and the next period's start text along. The checks run 1-2, then 2-3, then
    ''' 3-4, so one pass carries a push down the whole chain. For example, bars 30, 10, 20, 25
    ''' become 30, 30, 30, 30. Earlier bars are never moved back.
    ''' </summary>
    Private Sub AdjustTrackBars()
        If Me.trbTijd1.Value > Me.trbTijd2.Value Then
            Me.trbTijd2.Value = Me.trbTijd1.Value
            Me.txtStopTijd2.Text = Me.txtStopTijd1.Text
            Me.txtStartTijd3.Text = Me.txtStopTijd2.Text
        End If
        If Me.trbTijd2.Value > Me.trbTijd3.Value Then
            Me.trbTijd3.Value = Me.trbTijd2.Value
            Me.txtStopTijd3.Text = Me.txtStopTijd2.Text
            Me.txtStartTijd4.Text = Me.txtStopTijd3.Text
        End If

        If Me.trbTijd3.Value > Me.trbTijd4.Value Then
            Me.trbTijd4.Value = Me.trbTijd3.Value
            Me.txtStopTijd4.Text = Me.txtStopTijd3.Text
            Me.txtStartTijd5.Text = Me.txtStopTijd4.Text
        End If
    End Sub
    ''' <summary>
    ''' Draws the schedule as five columns across pnlOmtrek's width. Each column's width is its
    ''' share of the 76-tick span, and the last column runs from bar 4 to 76. Each column is a
    ''' pnlDim panel on top with a pnlLicht panel below it, and their heights split pnlOmtrek's
    ''' height by that period's level. Lefts add up the preceding widths so the columns sit side by
    ''' side.
    ''' </summary>
    Private Sub AdjustGrafiek()
        ' The / is floating-point division, and the result is converted to the Integer Width. For
        ' example, width 380 with bar 20 gives 380*20/76 = 100 pixels.
        Me.pnlDim1.Width = Me.pnlOmtrek.Width * Me.trbTijd1.Value / 76
        Me.pnlLicht1.Width = Me.pnlOmtrek.Width * Me.trbTijd1.Value / 76
        Me.pnlDim2.Width = Me.pnlOmtrek.Width * (Me.trbTijd2.Value - Me.trbTijd1.Value) / 76
        Me.pnlLicht2.Width = Me.pnlOmtrek.Width * (Me.trbTijd2.Value - Me.trbTijd1.Value) / 76
        Me.pnlDim3.Width = Me.pnlOmtrek.Width * (Me.trbTijd3.Value - Me.trbTijd2.Value) / 76
        Me.pnlLicht3.Width = Me.pnlOmtrek.Width * (Me.trbTijd3.Value - Me.trbTijd2.Value) / 76
        Me.pnlDim4.Width = Me.pnlOmtrek.Width * (Me.trbTijd4.Value - Me.trbTijd3.Value) / 76
        Me.pnlLicht4.Width = Me.pnlOmtrek.Width * (Me.trbTijd4.Value - Me.trbTijd3.Value) / 76
        Me.pnlDim5.Width = Me.pnlOmtrek.Width * (76 - Me.trbTijd4.Value) / 76
        Me.pnlLicht5.Width = Me.pnlOmtrek.Width * (76 - Me.trbTijd4.Value) / 76

        ' Every dim and lit panel is placed 30 pixels up and left of pnlOmtrek's own Top and Left,
        ' so all the columns stay aligned with one another.
        Me.pnlDim1.Top = Me.pnlOmtrek.Top - 30
        Me.pnlDim1.Left = Me.pnlOmtrek.Left - 30
        ' Each level tick is 5 percent. The multiplications happen before the integer division, so
        ' height 200 at level 10 gives a dim height of 200 - 200*10*5\100 = 100, leaving 100 for
        ' the lit panel below.
        Me.pnlDim1.Height = Me.pnlOmtrek.Height - Me.pnlOmtrek.Height * Me.trbNiveau1.Value * 5 \ 100

        ' The lit panel starts where the dim panel ends and takes the remaining height, so the two
        ' together fill pnlOmtrek's height exactly.
        Me.pnlLicht1.Top = Me.pnlOmtrek.Top - 30 + Me.pnlDim1.Height
        Me.pnlLicht1.Left = Me.pnlOmtrek.Left - 30
        Me.pnlLicht1.Height = Me.pnlOmtrek.Height - Me.pnlDim1.Height

        Me.pnlDim2.Top = Me.pnlOmtrek.Top - 30
        Me.pnlDim2.Left = Me.pnlOmtrek.Left - 30 + Me.pnlDim1.Width
        Me.pnlDim2.Height = Me.pnlOmtrek.Height - Me.pnlOmtrek.Height * Me.trbNiveau2.Value * 5 \ 100

        Me.pnlLicht2.Top = Me.pnlOmtrek.Top - 30 + Me.pnlDim2.Height
        Me.pnlLicht2.Left = Me.pnlOmtrek.Left - 30 + Me.pnlDim1.Width
        Me.pnlLicht2.Height = Me.pnlOmtrek.Height - Me.pnlDim2.Height

        Me.pnlDim3.Top = Me.pnlOmtrek.Top - 30
        Me.pnlDim3.Left = Me.pnlOmtrek.Left - 30 + Me.pnlDim1.Width + Me.pnlDim2.Width
        Me.pnlDim3.Height = Me.pnlOmtrek.Height - Me.pnlOmtrek.Height * Me.trbNiveau3.Value * 5 \ 100

        Me.pnlLicht3.Top = Me.pnlOmtrek.Top - 30 + Me.pnlDim3.Height
        Me.pnlLicht3.Left = Me.pnlOmtrek.Left - 30 + Me.pnlDim1.Width + Me.pnlDim2.Width
        Me.pnlLicht3.Height = Me.pnlOmtrek.Height - Me.pnlDim3.Height

        Me.pnlDim4.Top = Me.pnlOmtrek.Top - 30
        Me.pnlDim4.Left = Me.pnlOmtrek.Left - 30 + Me.pnlDim1.Width + Me.pnlDim2.Width + Me.pnlDim3.Width
        Me.pnlDim4.Height = Me.pnlOmtrek.Height - Me.pnlOmtrek.Height * Me.trbNiveau4.Value * 5 \ 100

        Me.pnlLicht4.Top = Me.pnlOmtrek.Top - 30 + Me.pnlDim4.Height
        Me.pnlLicht4.Left = Me.pnlOmtrek.Left - 30 + Me.pnlDim1.Width + Me.pnlDim2.Width + Me.pnlDim3.Width
        Me.pnlLicht4.Height = Me.pnlOmtrek.Height - Me.pnlDim4.Height

        Me.pnlDim5.Top = Me.pnlOmtrek.Top - 30
        Me.pnlDim5.Left = Me.pnlOmtrek.Left - 30 + Me.pnlDim1.Width + Me.pnlDim2.Width + Me.pnlDim3.Width + Me.pnlDim4.Width
        Me.pnlDim5.Height = Me.pnlOmtrek.Height - Me.pnlOmtrek.Height * Me.trbNiveau5.Value * 5 \ 100

        Me.pnlLicht5.Top = Me.pnlOmtrek.Top - 30 + Me.pnlDim5.Height
        Me.pnlLicht5.Left = Me.pnlOmtrek.Left - 30 + Me.pnlDim1.Width + Me.pnlDim2.Width + Me.pnlDim3.Width + Me.pnlDim4.Width
        Me.pnlLicht5.Height = Me.pnlOmtrek.Height - Me.pnlDim5.Height

        ' Keeps the picture box in pnlOmtrek's bottom-right corner, 5 pixels in from each edge.
        Me.pbxDranovex.Left = Me.pnlOmtrek.Left + Me.pnlOmtrek.Width - Me.pbxDranovex.Width - 5
        Me.pbxDranovex.Top = Me.pnlOmtrek.Top + Me.pnlOmtrek.Height - Me.pbxDranovex.Height - 5

        ' Savings are recomputed on every redraw, so any change that reaches AdjustGrafiek also
        ' updates them.
        Call Calculate_Besparing()
        AdjustForm()
    End Sub
    ''' <summary>
    ''' Returns True only when both a regime name and a lamp type are filled in. The name is checked
    ''' first, and only one message is shown, for the first missing item. The function has no
    ''' declared type, so the Boolean comes back as Object, and Programm compares it with False.
    ''' </summary>
    Private Function ValidDataSelected()
        Dim bDataValid As Boolean
        bDataValid = True
        If Me.txtDimregime.Text = "" Then
            bDataValid = False
            MsgBox(Language(SelectedApplicationLanguage, 37))
        ElseIf Me.cmbLampType.Text = "" Then
            bDataValid = False
            MsgBox(Language(SelectedApplicationLanguage, 36))
        End If
        Return bDataValid
    End Function
    ''' <summary>
    ''' Writes a value as exactly two uppercase hex digits, high nibble first. For example, 200
    ''' gives 200\16 = 12, which is 'C', and 200 Mod 16 = 8, so the result is 'C8'. Values above 255
    ''' give a high digit outside 0 to 15, which GetHex turns into '0'.
    ''' </summary>
    Private Function ConvertToHex2(ByVal vWaarde As Integer) As String
        Dim vWerking As Integer
        Dim vResult As String
        vResult = ""
        vWerking = vWaarde \ 16
        vResult = vResult & GetHex(vWerking)
        vWerking = vWaarde Mod 16
        vResult = vResult & GetHex(vWerking)
        Return vResult

    End Function
    ''' <summary>
    ''' Three-digit version used for the time fields, covering 0 to 4095. For example, 2048 splits
    ''' into 2048\256 = 8 with remainder 0, giving '800'. The 256s digit goes through GetHex
    ''' unchecked, so values of 4096 or more lose that digit to '0'.
    ''' </summary>
    Private Function ConvertToHex3(ByVal vWaarde As Integer) As String
        Dim vWerking1 As Integer
        Dim vWerking2 As Integer
        Dim vResult As String
        vResult = ""
        vWerking1 = vWaarde \ 256
        vResult = vResult & GetHex(vWerking1)
        vWerking1 = vWaarde Mod 256
        vWerking2 = vWerking1 \ 16
        vResult = vResult & GetHex(vWerking2)
        vWerking2 = vWerking1 Mod 16
        vResult = vResult & GetHex(vWerking2)
        Return vResult
    End Function
    ''' <summary>
    ''' Maps 0 to 15 to one uppercase hex character. Any other value, including a negative one,
    ''' yields '0' rather than an error.
    ''' </summary>
    Public Function GetHex(ByVal vI As Integer) As String
        Dim vResult As String
        vResult = ""
        Select Case vI
            Case 0
                vResult = "0"
            Case 1
                vResult = "1"
            Case 2
                vResult = "2"
            Case 3
                vResult = "3"
            Case 4
                vResult = "4"
            Case 5
                vResult = "5"
            Case 6
                vResult = "6"
            Case 7
                vResult = "7"
            Case 8
                vResult = "8"
            Case 9
                vResult = "9"
            Case 10
                vResult = "A"
            Case 11
                vResult = "B"
            Case 12
                vResult = "C"
            Case 13
                vResult = "D"
            Case 14
                vResult = "E"
            Case 15
                vResult = "F"
            Case Else
                vResult = "0"
        End Select
        Return vResult

    End Function
    ''' <summary>
    ''' Parses up to four hex digits into a number and accepts either letter case. Strings longer
    ''' than four characters and any runtime error both yield 0, so a 0 result cannot be told apart
    ''' from a real zero.
    ''' </summary>
    Public Function HexToInt(ByVal vHex As String) As Long

        On Error GoTo foutje
        If Len(vHex) > 4 Then
            HexToInt = 0
            Exit Function
        Else
            ' Zorg ervoor!
            vHex = "0000" & vHex
            ' Left-padding to four characters lets each position be read as a fixed place value.
            ' For example, '7C1' becomes '07C1', giving 0*4096 + 7*256 + 12*16 + 1 = 1985. A
            ' character in none of the digit ranges leaves its place at 0.
            vHex = Microsoft.VisualBasic.Right(vHex, 4)
            Dim vEenheden As String
            Dim vTientallen As String
            Dim vHonderdtallen As String
            Dim vDuizendtallen As String
            vEenheden = Microsoft.VisualBasic.Mid(vHex, 4, 1)
            vTientallen = Microsoft.VisualBasic.Mid(vHex, 3, 1)
            vHonderdtallen = Microsoft.VisualBasic.Mid(vHex, 2, 1)
            vDuizendtallen = Microsoft.VisualBasic.Mid(vHex, 1, 1)

            Dim t As Long
            Dim u As Long
            Dim v As Long
            Dim s As Long
            If "0" <= vDuizendtallen And vDuizendtallen <= "9" Then
                s = CInt(vDuizendtallen)
            End If
            If "A" <= vDuizendtallen And vDuizendtallen <= "F" Then
                s = 10 + Asc(vDuizendtallen) - Asc("A")
            End If
            If "a" <= vDuizendtallen And vDuizendtallen <= "f" Then
                s = 10 + Asc(vDuizendtallen) - Asc("a")
            End If
            If "0" <= vHonderdtallen And vHonderdtallen <= "9" Then
                t = CInt(vHonderdtallen)
            End If
            If "A" <= vHonderdtallen And vHonderdtallen <= "F" Then
                t = 10 + Asc(vHonderdtallen) - Asc("A")
            End If
            If "a" <= vHonderdtallen And vHonderdtallen <= "f" Then
                t = 10 + Asc(vHonderdtallen) - Asc("a")
            End If

            If "0" <= vTientallen And vTientallen <= "9" Then
                u = CInt(vTientallen)
            End If
            If "A" <= vTientallen And vTientallen <= "F" Then
                u = 10 + Asc(vTientallen) - Asc("A")
            End If
            If "a" <= vTientallen And vTientallen <= "f" Then
                u = 10 + Asc(vTientallen) - Asc("a")
            End If

            If "0" <= vEenheden And vEenheden <= "9" Then
                v = CInt(vEenheden)
            End If
            If "A" <= vEenheden And vEenheden <= "F" Then
                v = 10 + Asc(vEenheden) - Asc("A")
            End If
            If "a" <= vEenheden And vEenheden <= "f" Then
                v = 10 + Asc(vEenheden) - Asc("a")
            End If


            HexToInt = ((4096 * s) + (256 * t) + (16 * u) + v)
        End If

        Exit Function
foutje:
        HexToInt = 0
        Exit Function
    End Function
    ''' <summary>
    ''' Builds and sends one ';PUT' command that stores the current schedule in the programmer slot
    ''' named by vLocatie. The buttons are disabled at the start, and this method re-enables them
    ''' only on its two early exits.
    ''' </summary>
    Public Sub Programm(ByVal vLocatie As String)
        Dim vL As Integer
        Dim vTotalString As String
        Dim vPercentage1Value As Integer
        Dim vPercentage2Value As Integer
        Dim vPercentage3Value As Integer
        Dim vPercentage4Value As Integer
        Dim vPercentage5Value As Integer
        Dim vTime1 As Integer
        Dim vTime2 As Integer
        Dim vTime3 As Integer
        Dim vTime4 As Integer

        Call DisableProgrammButtons()

        ' Switching Enabled off and on restarts timConnect's interval, as Retrieve also does after
        ' sending its command.
        timConnect.Enabled = False
        timConnect.Enabled = True

        If Not ProgrammerConnected Then
            MsgBox(Language(SelectedApplicationLanguage, 40))
            Call EnableProgrammButtons()
            Exit Sub
        End If

        If ValidDataSelected() = False Then
            Call EnableProgrammButtons()
            Exit Sub
        End If

        vL = GetLampTypeIndex()
        ' Each percentage selects column 2 + percentage/5 of the lamp's row in Data; for example,
        ' 25% reads column 7. The table value is doubled before sending, and
        ' UpdateGraphWithNewValues halves it again.
        vPercentage1Value = Me.Data(vL, 2 + CInt(Me.txtPercentage1.Text) / 5) * 2
        vPercentage2Value = Me.Data(vL, 2 + CInt(Me.txtPercentage2.Text) / 5) * 2
        vPercentage3Value = Me.Data(vL, 2 + CInt(Me.txtPercentage3.Text) / 5) * 2
        vPercentage4Value = Me.Data(vL, 2 + CInt(Me.txtPercentage4.Text) / 5) * 2
        vPercentage5Value = Me.Data(vL, 2 + CInt(Me.txtPercentage5.Text) / 5) * 2

        ' Tick * 15 is minutes after 15:00, and 540 minutes after 15:00 is midnight. With no
        ' midnight offset, tick 36 (00:00) gives 2048 and tick 40 (01:00) gives 2108, sent as "83C".
        ' The offset is subtracted in minutes.
        vTime1 = 2048 + (Me.trbTijd1.Value * 15 - 540) - MidnightOffsetMinutes
        vTime2 = 2048 + (Me.trbTijd2.Value * 15 - 540) - MidnightOffsetMinutes
        vTime3 = 2048 + (Me.trbTijd3.Value * 15 - 540) - MidnightOffsetMinutes
        vTime4 = 2048 + (Me.trbTijd4.Value * 15 - 540) - MidnightOffsetMinutes


        ' After the location come the regime name, padded with dashes and cut to 16 characters,
        ' then level/time pairs for periods 1 to 4, then level 5. The lamp code from Data column
        ' 1, the midnight-offset code from MidNightOffset column 1 and 'FFFF' follow as one run
        ' with no commas, ending in a carriage return. SelectedIndex + 1 maps the first combo
        ' entry to table row 1. UpdateGraphWithNewValues reads the fields back at fixed character
        ' positions, so changing any width here means changing those offsets too.
        vTotalString = ";PUT," & _
                       vLocatie & "," & _
                       Microsoft.VisualBasic.Mid(Me.txtDimregime.Text & "------------------", 1, 16) & "," & _
                       ConvertToHex2(vPercentage1Value) & "," & _
                       ConvertToHex3(vTime1) & "," & _
                       ConvertToHex2(vPercentage2Value) & "," & _
                       ConvertToHex3(vTime2) & "," & _
                       ConvertToHex2(vPercentage3Value) & "," & _
                       ConvertToHex3(vTime3) & "," & _
                       ConvertToHex2(vPercentage4Value) & "," & _
                       ConvertToHex3(vTime4) & "," & _
                       ConvertToHex2(vPercentage5Value) & "," & _
                       ConvertToHex2(CInt(Me.Data(vL, 1))) & _
                       ConvertToHex2(CInt(Me.MidNightOffset(Me.cmbMidnightOffset.SelectedIndex + 1, 1))) & _
                       "FFFF" & ControlChars.Cr


        SerialWrite(vTotalString)

        ' Drops the five-character ';PUT,' prefix and keeps the command from the location letter
        ' onward; 99 characters is more than the rest of the command needs.
        LastProgrammedProgrammerStr = Microsoft.VisualBasic.Mid(vTotalString, 6, 99)
        ProgrammerUpToDate = True


        LastWrittenMemorySlot = vLocatie

        timCheckProgram.Enabled = True

        Call SaveAllDataToFile()

    End Sub
    ''' <summary>
    ''' The three program buttons share Programm and differ only in the slot letter they pass.
    ''' </summary>
    Private Sub cmdProgrammeerA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProgrammeerA.Click
        Call Programm("A")
    End Sub

    Private Sub cmdProgrammeerB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProgrammeerB.Click
        Call Programm("B")
    End Sub

    Private Sub cmdProgrammeerC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdProgrammeerC.Click
        Call Programm("C")
    End Sub
    ''' <summary>
    ''' Requests a slot's contents with ';GET,&lt;slot&gt;' and a carriage return; nothing is read
    ''' back here. Without a connection it shows the same message as Programm and sends nothing.
    ''' </summary>
    Private Sub Retrieve(ByVal Location As String)

        Dim RetrieveString As String
        If ProgrammerConnected Then
            RetrieveString = ";GET," & Location & ControlChars.Cr
            SerialWrite(RetrieveString)
            timConnect.Enabled = False
            timConnect.Enabled = True
        Else
            MsgBox(Language(SelectedApplicationLanguage, 40))
        End If

    End Sub
    ''' <summary>
    ''' Each fetch button passes its slot letter, A, B or C, to Retrieve.
    ''' </summary>
    Private Sub cmdOphalenA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOphalenA.Click
        Call Retrieve("A")
    End Sub

    Private Sub cmdOphalenB_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOphalenB.Click
        Call Retrieve("B")
    End Sub

    Private Sub cmdOphalenC_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOphalenC.Click
        Call Retrieve("C")
    End Sub
    ''' <summary>
    ''' Loads a received schedule into the controls, reversing Programm's encoding field by field.
    ''' The offsets assume ReceivedString starts with the 16-character regime name, so the leading
    ''' ';GET,A,' of the sample line is already removed. For example, level 1 sits at characters
    ''' 18-19 and time 1 at 21-23.
    ''' </summary>
    Private Sub UpdateGraphWithNewValues(ByVal ReceivedString As String)

        Dim vUur As Integer
        Dim vMinuut As Integer
        Dim vL_code As Integer
        Dim VTijd As Integer
        ' ;GET,A,1111111111111111,25,7C1,25,842,25,898,25,8EF,25,955,01,FFFF
        vL_code = HexToInt(Microsoft.VisualBasic.Mid(ReceivedString, 49, 2))
        ' Lamp codes above 100 are replaced by 1 before they are used for the level conversion and
        ' the lamp lookup below.
        If vL_code > 100 Then
            vL_code = 1
        End If
        ' The offset code at characters 51-52 selects the displayed combo item from column 2 of
        ' MidNightOffset. The combo is set before the times below are decoded with
        ' MidnightOffsetMinutes.
        If HexToInt(Microsoft.VisualBasic.Mid(ReceivedString, 51, 2)) <= 255 Then
            Me.cmbMidnightOffset.SelectedItem = MidNightOffset(CInt(HexToInt(Microsoft.VisualBasic.Mid(ReceivedString, 51, 2))), 2)
        Else
            Me.cmbMidnightOffset.SelectedItem = MidNightOffset(1, 2)
        End If

        ' Halving undoes the doubling in Programm, and CalculateValue then turns the table value
        ' back into a level tick for this lamp code.
        Me.trbNiveau1.Value = CalculateValue(vL_code, CInt(HexToInt(Microsoft.VisualBasic.Mid(ReceivedString, 18, 2)) \ 2))
        Me.trbNiveau2.Value = CalculateValue(vL_code, CInt(HexToInt(Microsoft.VisualBasic.Mid(ReceivedString, 25, 2)) \ 2))
        Me.trbNiveau3.Value = CalculateValue(vL_code, CInt(HexToInt(Microsoft.VisualBasic.Mid(ReceivedString, 32, 2)) \ 2))
        Me.trbNiveau4.Value = CalculateValue(vL_code, CInt(HexToInt(Microsoft.VisualBasic.Mid(ReceivedString, 39, 2)) \ 2))
        Me.trbNiveau5.Value = CalculateValue(vL_code, CInt(HexToInt(Microsoft.VisualBasic.Mid(ReceivedString, 46, 2)) \ 2))

        ' This inverts the programming formula. With no midnight offset, 2108 - 2048 + 540 = 600,
        ' and 600 \ 15 = tick 40. Minutes that are not on a 15-minute step are rounded down.
        VTijd = CInt((HexToInt(Microsoft.VisualBasic.Mid(ReceivedString, 21, 3)) - 2048 + MidnightOffsetMinutes + 540) \ 15)
        ' A decoded tick outside the track bar's range resets the bar to 0 instead of failing when
        ' Value is set.
        If (VTijd < trbTijd1.Minimum) Or (VTijd > trbTijd1.Maximum) Then
            Me.trbTijd1.Value = 0
        Else
            Me.trbTijd1.Value = VTijd
        End If

        VTijd = CInt((HexToInt(Microsoft.VisualBasic.Mid(ReceivedString, 28, 3)) - 2048 + MidnightOffsetMinutes + 540) \ 15)
        If (VTijd < trbTijd2.Minimum) Or (VTijd > trbTijd2.Maximum) Then
            Me.trbTijd2.Value = 0
        Else
            Me.trbTijd2.Value = VTijd
        End If

        VTijd = CInt((HexToInt(Microsoft.VisualBasic.Mid(ReceivedString, 35, 3)) - 2048 + MidnightOffsetMinutes + 540) \ 15)
        If (VTijd < trbTijd3.Minimum) Or (VTijd > trbTijd3.Maximum) Then
            Me.trbTijd3.Value = 0
        Else
            Me.trbTijd3.Value = VTijd
        End If

        VTijd = CInt((HexToInt(Microsoft.VisualBasic.Mid(ReceivedString, 42, 3)) - 2048 + MidnightOffsetMinutes + 540) \ 15)
        If (VTijd < trbTijd4.Minimum) Or (VTijd > trbTijd4.Maximum) Then
            Me.trbTijd4.Value = 0
        Else
            Me.trbTijd4.Value = VTijd
        End If

        ' The regime name is taken as it is, so any dash padding added when programming stays in
        ' the text box.
        Me.txtDimregime.Text = Microsoft.VisualBasic.Mid(ReceivedString, 1, 16)


        ' Finds the first Data row whose column 1 equals the lamp code. Only rows 1 to 100 count:
        ' a match in row 101, or running through the whole loop (which leaves vRegister at 102),
        ' blanks the lamp type.
        Dim vRegister As Integer
        For vRegister = 1 To 101
            If Me.Data(vRegister, 1) = vL_code Then
                Exit For
            End If
        Next
        If vRegister > 100 Then
            Me.cmbLampType.Text = ""
        Else
            Me.cmbLampType.Text = Me.Data(vRegister, 2)
        End If

        ' Received times may be out of order, so the bars are put in ascending order and the chart
        ' redrawn before the time texts below are built from the corrected bar values.
        Call AdjustTrackBars()
        Call AdjustGrafiek()

        ' Percentage text is the level times 5, matching the 5-percent steps used for the chart
        ' heights.
        Me.txtPercentage1.Text = CStr(Me.trbNiveau1.Value * 5)
        Me.txtPercentage2.Text = CStr(Me.trbNiveau2.Value * 5)
        Me.txtPercentage3.Text = CStr(Me.trbNiveau3.Value * 5)
        Me.txtPercentage4.Text = CStr(Me.trbNiveau4.Value * 5)
        Me.txtPercentage5.Text = CStr(Me.trbNiveau5.Value * 5)

        ' Same tick-to-clock conversion as the scroll handler, repeated for each of the four bars,
        ' with each period's end text copied into the next period's start text.
        vUur = Me.trbTijd1.Value \ 4 + 15
        If vUur >= 24 Then
            vUur = vUur - 24
        End If
        vMinuut = (Me.trbTijd1.Value Mod 4) * 15
        If My.Settings.SelectedRegion = 3 Then
            If vUur = 0 Then
                Me.txtStopTijd1.Text = "12:" & Microsoft.VisualBasic.Right("0" & vMinuut, 2) & " AM"
            ElseIf vUur > 12 Then
                Me.txtStopTijd1.Text = CStr(vUur - 12) & ":" & Microsoft.VisualBasic.Right("0" & vMinuut, 2) & " PM"
            Else
                Me.txtStopTijd1.Text = CStr(vUur) & ":" & Microsoft.VisualBasic.Right("0" & vMinuut, 2) & " AM"
            End If
        Else
            Me.txtStopTijd1.Text = Microsoft.VisualBasic.Right("0" & vUur, 2) & ":" & Microsoft.VisualBasic.Right("0" & vMinuut, 2)
        End If
        Me.txtStartTijd2.Text = Me.txtStopTijd1.Text


        vUur = Me.trbTijd2.Value \ 4 + 15
        If vUur >= 24 Then
            vUur = vUur - 24
        End If
        vMinuut = (Me.trbTijd2.Value Mod 4) * 15
        If My.Settings.SelectedRegion = 3 Then
            If vUur = 0 Then
                Me.txtStopTijd2.Text = "12:" & Microsoft.VisualBasic.Right("0" & vMinuut, 2) & " AM"
            ElseIf vUur > 12 Then
                Me.txtStopTijd2.Text = CStr(vUur - 12) & ":" & Microsoft.VisualBasic.Right("0" & vMinuut, 2) & " PM"
            Else
                Me.txtStopTijd2.Text = CStr(vUur) & ":" & Microsoft.VisualBasic.Right("0" & vMinuut, 2) & " AM"
            End If
        Else
            Me.txtStopTijd2.Text = Microsoft.VisualBasic.Right("0" & vUur, 2) & ":" & Microsoft.VisualBasic.Right("0" & vMinuut, 2)
        End If
        Me.txtStartTijd3.Text = Me.txtStopTijd2.Text

        vUur = Me.trbTijd3.Value \ 4 + 15
        If vUur >= 24 Then
            vUur = vUur - 24
        End If
        vMinuut = (Me.trbTijd3.Value Mod 4) * 15
        If My.Settings.SelectedRegion = 3 Then
            If vUur = 0 Then
                Me.txtStopTijd3.Text = "12:" & Microsoft.VisualBasic.Right("0" & vMinuut, 2) & " AM"
            ElseIf vUur > 12 Then
                Me.txtStopTijd3.Text = CStr(vUur - 12) & ":" & Microsoft.VisualBasic.Right("0" & vMinuut, 2) & " PM"
            Else
                Me.txtStopTijd3.Text = CStr(vUur) & ":" & Microsoft.VisualBasic.Right("0" & vMinuut, 2) & " AM"
            End If
        Else
            Me.txtStopTijd3.Text = Microsoft.VisualBasic.Right("0" & vUur, 2) & ":" & Microsoft.VisualBasic.Right("0" & vMinuut, 2)
        End If
        Me.txtStartTijd4.Text = Me.txtStopTijd3.Text

        vUur = Me.trbTijd4.Value \ 4 + 15
        If vUur >= 24 Then
            vUur = vUur - 24
        End If
        vMinuut = (Me.trbTijd4.Value Mod 4) * 15
        If My.Settings.SelectedRegion = 3 Then
            If vUur = 0 Then
                Me.txtStopTijd4.Text = "12:" & Microsoft.VisualBasic.Right("0" & vMinuut, 2) & " AM"
            ElseIf vUur > 12 Then
                Me.txtStopTijd4.Text = CStr(vUur - 12) & ":" & Microsoft.VisualBasic.Right("0" & vMinuut, 2) & " PM"
            Else
                Me.txtStopTijd4.Text = CStr(vUur) & ":" & Microsoft.VisualBasic.Right("0" & vMinuut, 2) & " AM"
            End If
        Else
            Me.txtStopTijd4.Text = Microsoft.VisualBasic.Right("0" & vUur, 2) & ":" & Microsoft.VisualBasic.Right("0" & vMinuut, 2)
        End If

        Me.txtStartTijd5.Text = Me.txtStopTijd4.Text

        ' Savings were already computed inside AdjustGrafiek; they are computed again here once
        ' the percentage and time texts are filled in.
        Call Calculate_Besparing()

        ' LampTypeError is reported once and then cleared, so the message does not repeat on the
        ' next reply unless the flag is set again.
        If LampTypeError Then
            MessageBox.Show(Language(SelectedApplicationLanguage, 82))
            LampTypeError = False
        End If
    End Sub
End Class
