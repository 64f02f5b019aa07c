Option Explicit On
Imports Microsoft.Win32
Imports System.IO.Ports


Partial Public Class frmDynaDimmer
    Inherits System.Windows.Forms.Form
    'Programming USB global variables

#Region "Calculate Besparing en trackbars etc."
    ''' <summary>
    ''' This positions the minimum line from the selected lamp's Data row and fills the yearly
    ''' consumption, savings and percentage labels from the five steps.
    ''' </summary>
    Private Sub Calculate_Besparing()
        ' This subroutine calculates the PowerSavings that can be realized
        ' Result is a local value, taking into account the Minimum Dimlevel

        Dim J As Integer
        Dim StoredDimPercentage1 As Integer
        Dim StoredDimPercentage2 As Integer
        Dim StoredDimPercentage3 As Integer
        Dim StoredDimPercentage4 As Integer
        Dim StoredDimPercentage5 As Integer
        Dim StoredMaxPercentage1 As Integer
        Dim StoredMaxPercentage2 As Integer
        Dim StoredMaxPercentage3 As Integer
        Dim StoredMaxPercentage4 As Integer
        Dim StoredMaxPercentage5 As Integer
        Dim Dblsbest1 As Double ' Power consumption as on conventional streetlight (static consumption based on highest dimming value)
        Dim Dblsbest As Double ' Power consumption with dimming value
        Dim StrGemdimmed As String

        If cmbLampType.Text = "" Then
            pnlMinimum.Visible = False
            Exit Sub
        Else
            For J = 1 To 100
                If Data(J, 2) = cmbLampType.Text Then
                    Exit For
                End If
            Next J

            ' A miss leaves J at 101 after the loop.
            If J > 100 Then
                pnlMinimum.Visible = False
                Exit Sub
            End If

            pnlMinimum.Visible = True
            LampTypeIndex = J
        End If

        pnlMinimum.Height = 1

        ' Draw the minimum line

        ' 1. fetch the minimum level from Data array

        ' Setting the pannel with the minimum dimming value height
        ' NOtice that there is no 0% brightness.

        pnlMinimum.Left = pnlOmtrek.Left
        pnlMinimum.Width = pnlOmtrek.Width


        'Adjusts the vertical graph offset according to the lamp data

        For J = 3 To 22
            ' This finds the first column from 3 on whose next column is higher. The run of equal
            ' leading columns sets the minimum level.
            If Data(LampTypeIndex, J) < Data(LampTypeIndex, J + 1) Then
                Exit For
            End If
        Next

        ' When no rise is found, the line is drawn one tenth above the bottom.
        If J >= 22 Then
            pnlMinimum.Top = _
            pnlOmtrek.Top + pnlOmtrek.Height - pnlOmtrek.Height / 10
        Else
            pnlMinimum.Top = _
        pnlOmtrek.Top + pnlOmtrek.Height - (pnlOmtrek.Height / 20) * (J - 2)
        End If

        MinimumDimLevelPercentage = ((J - 2) / 2) * 10

        'End of Minimum Dimlevel code

        'Calculate savings

        'First save percentages of 5 different dimming levels in local variables
        StoredDimPercentage1 = Data(LampTypeIndex, 2 + CInt(txtPercentage1.Text) / 5 + 20)
        ' The column is 2 + value / 5 + 20, so 50 % reads column 32 and 100 % reads column 42. The
        ' text must be a whole number; a value that isn't a multiple of 5 is rounded to the
        ' nearest column.
        StoredDimPercentage2 = Data(LampTypeIndex, 2 + CInt(txtPercentage2.Text) / 5 + 20)
        StoredDimPercentage3 = Data(LampTypeIndex, 2 + CInt(txtPercentage3.Text) / 5 + 20)
        StoredDimPercentage4 = Data(LampTypeIndex, 2 + CInt(txtPercentage4.Text) / 5 + 20)
        StoredDimPercentage5 = Data(LampTypeIndex, 2 + CInt(txtPercentage5.Text) / 5 + 20)

        'first calculate total using a static value
        StoredMaxPercentage1 = Data(LampTypeIndex, 42)
        ' Every step uses column 42, the 100 % entry. Dblsbest1 is therefore the same blocks
        ' burned at full power.
        StoredMaxPercentage2 = Data(LampTypeIndex, 42)
        StoredMaxPercentage3 = Data(LampTypeIndex, 42)
        StoredMaxPercentage4 = Data(LampTypeIndex, 42)
        StoredMaxPercentage5 = Data(LampTypeIndex, 42)

        Dblsbest = 0
        Dblsbest1 = 0

        'Then calculate total using the actual PWM values
        For J = 0 To 76
            ' J walks blocks 0 to 76. A block counts for step n when it lies from trackbar n-1 up
            ' to trackbar n. The trackbars must be in ascending order, or blocks fall into no step
            ' or into more than one.
            If J < trbTijd1.Value Then
                Dblsbest = Dblsbest + StoredDimPercentage1 * TimeBlock(J)
                Dblsbest1 = Dblsbest1 + StoredMaxPercentage1 * TimeBlock(J)
            End If
            If J >= trbTijd1.Value And J < trbTijd2.Value Then
                Dblsbest = Dblsbest + StoredDimPercentage2 * TimeBlock(J)
                Dblsbest1 = Dblsbest1 + StoredMaxPercentage2 * TimeBlock(J)
            End If
            If J >= trbTijd2.Value And J < trbTijd3.Value Then
                Dblsbest = Dblsbest + StoredDimPercentage3 * TimeBlock(J)
                Dblsbest1 = Dblsbest1 + StoredMaxPercentage3 * TimeBlock(J)
            End If
            If J >= trbTijd3.Value And J < trbTijd4.Value Then
                Dblsbest = Dblsbest + StoredDimPercentage4 * TimeBlock(J)
                Dblsbest1 = Dblsbest1 + StoredMaxPercentage4 * TimeBlock(J)
            End If
            If J >= trbTijd4.Value And J < 76 Then
                Dblsbest = Dblsbest + StoredDimPercentage5 * TimeBlock(J)
                Dblsbest1 = Dblsbest1 + StoredMaxPercentage5 * TimeBlock(J)
            End If
        Next


        ' The \ operator rounds the sum to a whole number and drops the remainder of the division
        ' by 4. The result is then scaled by 365 / 100. For example, a sum of 1003 gives 250 * 365
        ' / 100 = 912.5.
        Dblsbest = (Dblsbest \ 4) * 365 / 100
        Dblsbest1 = (Dblsbest1 \ 4) * 365 / 100

        ' Check for error values when one of the text inputs has not been set. 
        ' This will dissable the displayed values until a vlaue is entered. 

        If CInt(Dblsbest1) = 0 Then
            ' A zero full-power total also keeps the percentage below from dividing by zero. In
            ' this case lblTotalSavingCost keeps its previous text.
            lblMax.Text = 0
            lblDim.Text = 0
            lblBesparing.Text = 0
            lblProcentueel.Text = 0

        Else
            'Calculate max power consumption per year
            lblMax.Text = CInt(Dblsbest1 \ 100)

            lblDim.Text = CInt(Dblsbest \ 100)
            lblBesparing.Text = CInt((Dblsbest1 - Dblsbest) \ 100)

            ' The result is in tenths of a percent. For example, D1 = 6935 and D = 4161 give
            ' 2774000 \ 6935 = 400, shown as "40.0"; a single digit such as 7 is shown as "0.7".
            StrGemdimmed = CInt(Dblsbest1 - Dblsbest) * 1000 \ CInt(Dblsbest1)
            ' Format the percentage values for saving and display in the label, being 10x thanvalue an dwhit the decimal seperating sign added.
            If Len(StrGemdimmed) > 1 Then
                lblProcentueel.Text = Strings.Left(StrGemdimmed, Len(StrGemdimmed) - 1) & "." & Strings.Right(StrGemdimmed, 1)
            Else
                lblProcentueel.Text = "0." & Strings.Right(StrGemdimmed, 1)
            End If

            'Display total cost savings if cost is filled in

            If txtCost.Text <> "" And txtCost.Text <> "." Then

                ' This runs only when txtCost holds more than a lone dot.
                lblTotalSavingCost.Text = CStr(CDbl(lblBesparing.Text) * CDbl(txtCost.Text))

            End If

        End If

    End Sub

#Region "cmb box for selecting the type of lamp "


#End Region


#End Region

    Private Sub cmbLampType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLampType.SelectedIndexChanged
        'calculate new savings
        Calculate_Besparing()

    End Sub

    Private Sub frmDynaDimmer_Resize(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Resize
        AdjustForm()

    End Sub


#Region "Adjust form according to size"
    ''' <summary>
    ''' Only the graph frame and axis labels are laid out here. pnlMinimum follows pnlOmtrek the
    ''' next time Calculate_Besparing runs.
    ''' </summary>
    Private Sub AdjustForm()
        Dim MarginLeft As Integer
        Dim LabelOffset As Integer = 8
        Dim MarginTop As Integer = 30
        MarginLeft = 30

        'Place the graph panel inside the graph group box
        pnlOmtrek.Top = MarginTop
        pnlOmtrek.Left = MarginLeft
        pnlOmtrek.Width = grpGrafiek.Width - 2 * MarginLeft
        pnlOmtrek.Height = grpGrafiek.Height - 2 * MarginTop

        'Vertical axis labels
        lblGL100.Top = pnlOmtrek.Top - LabelOffset
        ' The labels step down by a tenth of the height and are each raised by LabelOffset. For
        ' example, a Height of 300 puts lblGL50 at Top + 150 - 8.
        lblGL90.Top = pnlOmtrek.Top + pnlOmtrek.Height * 1 \ 10 - LabelOffset
        lblGL80.Top = pnlOmtrek.Top + pnlOmtrek.Height * 2 \ 10 - LabelOffset
        lblGL70.Top = pnlOmtrek.Top + pnlOmtrek.Height * 3 \ 10 - LabelOffset
        lblGL60.Top = pnlOmtrek.Top + pnlOmtrek.Height * 4 \ 10 - LabelOffset
        lblGL50.Top = pnlOmtrek.Top + pnlOmtrek.Height * 5 \ 10 - LabelOffset
        lblGL40.Top = pnlOmtrek.Top + pnlOmtrek.Height * 6 \ 10 - LabelOffset
        lblGL30.Top = pnlOmtrek.Top + pnlOmtrek.Height * 7 \ 10 - LabelOffset
        lblGL20.Top = pnlOmtrek.Top + pnlOmtrek.Height * 8 \ 10 - LabelOffset
        lblGL10.Top = pnlOmtrek.Top + pnlOmtrek.Height * 9 \ 10 - LabelOffset

        'Horizontal axis labels
        lblGL15.Top = pnlOmtrek.Top + pnlOmtrek.Height + LabelOffset
        lblGL15.Left = pnlOmtrek.Left - LabelOffset * 2
        lblGL17.Top = pnlOmtrek.Top + pnlOmtrek.Height + LabelOffset
        ' The width is split into 19 parts with labels two parts apart, so lblGL09 sits at 18/19.
        ' For example, a Width of 570 puts lblGL17 at Left - 16 + 60.
        lblGL17.Left = pnlOmtrek.Left - LabelOffset * 2 + pnlOmtrek.Width * 2 \ 19
        lblGL19.Top = pnlOmtrek.Top + pnlOmtrek.Height + LabelOffset
        lblGL19.Left = pnlOmtrek.Left - LabelOffset * 2 + pnlOmtrek.Width * 4 \ 19
        lblGL21.Top = pnlOmtrek.Top + pnlOmtrek.Height + LabelOffset
        lblGL21.Left = pnlOmtrek.Left - LabelOffset * 2 + pnlOmtrek.Width * 6 \ 19
        lblGL23.Top = pnlOmtrek.Top + pnlOmtrek.Height + LabelOffset
        lblGL23.Left = pnlOmtrek.Left - LabelOffset * 2 + pnlOmtrek.Width * 8 \ 19
        lblGL01.Top = pnlOmtrek.Top + pnlOmtrek.Height + LabelOffset
        lblGL01.Left = pnlOmtrek.Left - LabelOffset * 2 + pnlOmtrek.Width * 10 \ 19
        lblGL03.Top = pnlOmtrek.Top + pnlOmtrek.Height + LabelOffset
        lblGL03.Left = pnlOmtrek.Left - LabelOffset * 2 + pnlOmtrek.Width * 12 \ 19
        lblGL05.Top = pnlOmtrek.Top + pnlOmtrek.Height + LabelOffset
        lblGL05.Left = pnlOmtrek.Left - LabelOffset * 2 + pnlOmtrek.Width * 14 \ 19
        lblGL07.Top = pnlOmtrek.Top + pnlOmtrek.Height + LabelOffset
        lblGL07.Left = pnlOmtrek.Left - LabelOffset * 2 + pnlOmtrek.Width * 16 \ 19
        lblGL09.Top = pnlOmtrek.Top + pnlOmtrek.Height + LabelOffset
        lblGL09.Left = pnlOmtrek.Left - LabelOffset * 2 + pnlOmtrek.Width * 18 \ 19

    End Sub

#End Region


#Region "Detecting COM-port event code, Receive code and send code "
    ''' <summary>
    ''' Every exception is swallowed, so writing to a closed or removed port does nothing and the
    ''' caller gets no failure signal.
    ''' </summary>
    Private Sub SerialWrite(ByVal vText As String)


        'Write string, vText, to the serial port
        Try
            SerialPort.Write(vText)

        Catch
        End Try

    End Sub
#End Region

#Region "Program buttons"

    ''' <summary>
    ''' This is a one-shot timer: it sends one ";GET" for the last written slot, stops, and gives
    ''' the program buttons back.
    ''' </summary>
    Private Sub timCheckProgram_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timCheckProgram.Tick
        Dim tx As String

        ' The intent of this code is to check whether the program is still connected to programmer and received the value correctly
        ' It is here that it user is informed when this process fails.

        '----------------------------------------------------------
        tx = ";GET," & LastWrittenMemorySlot & vbCr

        SerialWrite(tx)

        ' ----------------------------------------------------------------------

        timCheckProgram.Enabled = False

        'Enable program controls
        cmdProgrammeerA.Enabled = True
        cmdProgrammeerB.Enabled = True
        cmdProgrammeerC.Enabled = True

    End Sub
#End Region

#Region "MESSAGE BOXES Language"

#End Region

#Region "Dangerous code for program selected language after disabling"
    ''' <summary>
    ''' The timer is disabled first because the message box pumps messages while open, and the timer
    ''' would otherwise tick again and stack dialogs.
    ''' </summary>
    Private Sub timLanguageprogram_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timLanguageprogram.Tick
        timLanguageprogram.Enabled = False
        grpInstellingen.Enabled = True

        MsgBox(Language(SelectedApplicationLanguage, 41))

    End Sub
#End Region

#Region "Midnight Offset"
    Private Sub cmbMidnightOffset_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbMidnightOffset.SelectedIndexChanged

        'Save time offset to memory
        My.Settings.SelectedApplicationOffset = cmbMidnightOffset.Text
        My.Settings.Save()


        'Set offset in array
        Dim I As Integer
        For I = 1 To UBound(MidNightOffset)
            If cmbMidnightOffset.Text = MidNightOffset(I, 2) Then
                Exit For
            End If
        Next I

        If I > 254 Then
            I = 1
        End If
        MidnightOffsetMinutes = MidNightOffset(I, 3) 'Actual offset multiplied by 60 so the variable can be compared with time entry variables, which are in minutes
        MidnightOffsetIndex = MidNightOffset(I, 1)


    End Sub

#End Region

#Region "Application Language "
    Private Sub cmbApplicatieLanguage_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbApplicatieLanguage.SelectedValueChanged
        Dim J As Integer
        'Set language selection in array

        'Save language selection to memory
        My.Settings.SelectedApplicationLanguage = cmbApplicatieLanguage.Text
        My.Settings.Save()


        'Set language in array
        For J = 1 To UBound(Language)
            If cmbApplicatieLanguage.Text = Language(J, 2) Then
                Exit For
            End If
        Next J
        ' With no match, J ends past UBound and falls back to row 1. Column 2 holds the language
        ' name and the later columns hold the control texts.
        If J >= UBound(Language) Then
            J = 1
        End If
        SelectedApplicationLanguage = J

        'Set form controls according to the chosen language
        grpInstellingen.Text = Language(J, 3)
        grpLampSelectie.Text = Language(J, 4)
        lblDimregime.Text = Language(J, 5)
        lblLamp.Text = Language(J, 4)
        cmdBrowse.Text = Language(J, 6)
        cmdSave.Text = Language(J, 7)
        grpGrafiek.Text = Language(J, 8)
        grpLichtNiveau1.Text = Language(J, 9)
        grpLichtNiveau2.Text = Language(J, 10)
        grpLichtNiveau3.Text = Language(J, 11)
        grpLichtNiveau4.Text = Language(J, 12)
        grpLichtNiveau5.Text = Language(J, 13)
        lblStart_1.Text = Language(J, 14)
        lblStop_1.Text = Language(J, 15)
        lblStart_2.Text = Language(J, 14)
        lblStop_2.Text = Language(J, 15)
        lblStart_3.Text = Language(J, 14)
        lblStop_3.Text = Language(J, 15)
        lblStart_4.Text = Language(J, 14)
        lblStop_4.Text = Language(J, 15)
        lblStart_5.Text = Language(J, 14)
        cmdOphalenA.Text = Language(J, 16)
        cmdProgrammeerA.Text = Language(J, 17)
        cmdOphalenB.Text = Language(J, 18)
        cmdProgrammeerB.Text = Language(J, 19)
        cmdOphalenC.Text = Language(J, 20)
        cmdProgrammeerC.Text = Language(J, 21)
        btnUsbProgram.Text = Language(J, 45)
        btnUsbRead.Text = Language(J, 47)
        grpBesparing.Text = Language(J, 22)
        lblText.Text = Language(J, 23)
        Label1.Text = Language(J, 24)
        Label7.Text = Language(J, 25)
        Label4.Text = Language(J, 26)
        lblApplicatieTaal.Text = Language(J, 30)
        lblProgrammeerTaal.Text = Language(J, 31)
        lblCompoort.Text = Language(J, 33)
        grpTaal.Text = Language(J, 43)
        lblLocatie.Text = Language(J, 44)
        cbMultiProg.Text = Language(J, 46)


    End Sub

#End Region

#Region "Programmer Language"
    Private Sub cmbProgrammerLanguage_SelectionChangeCommitted(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProgrammerLanguage.SelectionChangeCommitted
        Dim J As Integer
        Dim tx As String = ""


        'Save language selection to memory
        My.Settings.SelectedProgrammerLanguage = cmbProgrammerLanguage.Text
        ' The choice is saved even when no programmer is connected.
        My.Settings.Save()


        'Set language in array
        For J = 1 To UBound(Language)
            If cmbProgrammerLanguage.Text = Language(J, 2) Then
                Exit For
            End If
        Next J
        If J >= UBound(Language) Then
            J = 1
        End If
        SelectedProgrammerlanguage = J

        ' Setting Enabled to False and then True restarts timConnect's interval from zero.
        If ProgrammerConnected = True Then
            'Reconnect to programmer
            timConnect.Enabled = False
            timConnect.Enabled = True

            'New language string is sent to programmer in notification text
            tx = "TXT_BATG:" & Language(SelectedProgrammerlanguage, 51) & vbCr

            SerialWrite(tx)

            'Give time for the programmer to reconnect
            timLanguageprogram.Enabled = True

            ProgrammerText = 23
        Else
            MsgBox(Language(SelectedApplicationLanguage, 40))
        End If

    End Sub

#End Region

#Region "COMPOORT"

    Private Sub cmbCompoort_SelectedValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCompoort.SelectedValueChanged
        'if other port is selected, close current COM-port, save selection and open new port

        'COMpoort wordt constant gesaved en geopend;

        CloseComport()

        'Save Comport to memory
        My.Settings.SelectedApplicationComport = cmbCompoort.Text
        My.Settings.Save()

        OpenComport()

        ' The net effect is that timConnect and timReceive are stopped and timUsbProgramming is
        ' running.
        If rbUSB.Checked = True Then
            timConnect.Enabled = True
            timReceive.Enabled = True
            timUsbProgramming.Enabled = False
            timConnect.Enabled = False
            timReceive.Enabled = False
            timUsbProgramming.Enabled = True
        End If

    End Sub
#End Region

#Region "USB-SERIEEL"

    Private Sub CheckBoxUSB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBoxUSB.CheckedChanged

        'If USB has been selected, display warning dialog
        If CheckBoxUSB.Checked = True Then
            Me.Visible = False
            ' Show is not modal, so the rest of the handler runs at once while the form stays
            ' hidden.
            Call WarningDialog.Show()


            cbMultiProg.Enabled = True
            'When true, PC will load cfg-file when ID is read from LVD. Program will warn user on this feature

            'Switch to USB programming settings menu or COM programming settings menu
            GroupBoxRS232Programmer.Visible = False

            GroupBoxUSB.Visible = True

            timConnect.Enabled = False
            timReceive.Enabled = False
            timUsbProgramming.Enabled = True

        Else
            cbMultiProg.Enabled = False

            'Switch to USB programming settings menu or COM programming settings menu
            GroupBoxRS232Programmer.Visible = True

            GroupBoxUSB.Visible = False

            timConnect.Enabled = True
            timReceive.Enabled = True
            timUsbProgramming.Enabled = False
        End If

    End Sub

    'In case of USB communication, this function will replace ProgramdimRegime sub
    Private Sub ProgramDimRegimeUSB()

        Dim txthex As String
        Dim I1 As Integer
        Dim I2 As Integer
        Dim I3 As Integer
        Dim I4 As Integer
        Dim I5 As Integer
        Dim t1 As Integer
        Dim t2 As Integer
        Dim t3 As Integer
        Dim t4 As Integer
        Dim J As Integer

        ' The percentages below map to Data columns 2 + value / 5, so 50 % reads column 12 and 100
        ' % reads column 22. Each value is then doubled.
        If False = ValidDataSelected() Then
            EnableProgrammButtons()
            Exit Sub
        End If

        'Get lamp type index. Lamp type should be valid, selection was verified previously
        J = GetLampTypeIndex()

        'Percentage A
        'Read the percentage value from the array based on current dimming level and lamp type
        'Multiply * 2 because LVD can only use steps of 10% and internally LVD uses steps of 5%
        I1 = Data(J, 2 + CInt(txtPercentage1.Text) / 5) * 2

        'Percentage B
        'Read the percentage value from the array based on current dimming level and lamp type
        'Multiply * 2 because LVD can only use steps of 10% and internally LVD uses steps of 5%
        I2 = Data(J, 2 + CInt(txtPercentage2.Text) / 5) * 2

        'Percentage C
        I3 = Data(J, 2 + CInt(txtPercentage3.Text) / 5) * 2

        'Percentage D
        I4 = Data(J, 2 + CInt(txtPercentage4.Text) / 5) * 2

        'Percentage E
        I5 = Data(J, 2 + CInt(txtPercentage5.Text) / 5) * 2

        'Times
        t1 = 2048 + trbTijd1.Value * 15 - 540 - MidnightOffsetMinutes
        ' Each time is 2048 + trackbar * 15 - 540 - the midnight offset in minutes. For example,
        ' trackbar 36 with no offset gives 2048 + 540 - 540 = 2048.
        t2 = 2048 + trbTijd2.Value * 15 - 540 - MidnightOffsetMinutes
        t3 = 2048 + trbTijd3.Value * 15 - 540 - MidnightOffsetMinutes
        t4 = 2048 + trbTijd4.Value * 15 - 540 - MidnightOffsetMinutes

        'Evaluate the dimregime in LVD and send the string
        txthex = ";PUT," & Mid(txtDimregime.Text + "------------------", 1, 16) & "," & _
                ConvertToHex2(I1) & "," & ConvertToHex3(t1) & "," & _
                ConvertToHex2(I2) & "," & ConvertToHex3(t2) & "," & _
                ConvertToHex2(I3) & "," & ConvertToHex3(t3) & "," & _
                ConvertToHex2(I4) & "," & ConvertToHex3(t4) & "," & _
                ConvertToHex2(I5) & "," & ConvertToHex2(Data(J, 1)) & ConvertToHex2(MidNightOffset(cmbMidnightOffset.SelectedIndex + 1, 1)) & "FFFF" & vbCr

        ' This line sends instructions to the Dimmer
        SerialWrite(txthex)

        ' The data is saved even when the write did not reach the unit, since SerialWrite reports
        ' no failure.
        SaveAllDataToFile()

    End Sub

    'When true, program buttons are diabled on USB lvd. Feature is used to check user input before it is stored in program-memory.
    'When false, each program action is instantly stored in program-memory
    Private Sub cbMultiProg_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbMultiProg.CheckedChanged


        ' When checked, units are programmed only by timUsbProgramming_Tick.
        If cbMultiProg.Checked = True Then
            btnUsbProgram.Enabled = False
        Else
            btnUsbProgram.Enabled = True
        End If

    End Sub

    Private Sub btnUsbProgram_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsbProgram.Click


        'When false, clicking the program button will notprogram code on external memory
        'this helps user to adjust the settings before programming the dimming regime on a new LVD.
        'When true, a unit with PID bootloader enabled is expected
        Try

            If ValidDataSelected() = True Then


                'When false, currently a unit has replaced and new settings are being adjusted on screen.
                'When true, current program code has been programmed and new unit is expected
                timUsbProgramming.Enabled = False

                'System will wait until the user has read the manual, and a unit has been correctly replace.
                'System programs the dimming regime when new unit is detected, and new settings are displayed.
                'This is to prevent accidental programming. Program is now ready to correctly replace two devices.
                Threading.Thread.Sleep(100)
                ProgramDimRegimeUSB()

                timUsbProgramming.Enabled = True

            End If

        Catch
        End Try

    End Sub


    Public Enum GangProgrammingStateEnum
        UnitProgrammed = 0
        UnitReplaced = 1
        UnitReadyToProgrammed = 2
    End Enum

    ' Program data to lvd when cbMuliprog.check = true and a replace is requested. It doesnt matter on what screen you are. 
    Private Sub timUsbProgramming_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles timUsbProgramming.Tick


        ' Beginning of USB Dim regime selecter handelaar.


        Dim Reply As String = ""
        Dim Request As String = ""
        ' Static keeps the state across ticks. UnitReplaced is entered only when no unit answers.
        ' UnitReadyToProgrammed is reached only from UnitReplaced, when a unit reports a name
        ' other than txtDimregime. So a unit must be unplugged and a different one connected
        ' before the next automatic programming.
        Static GangProgrammingState As GangProgrammingStateEnum = GangProgrammingStateEnum.UnitProgrammed

        'When previously state.unitReplaced, then wait until new unit has been ready to be programmed

        timUsbProgramming.Enabled = False

        If SerialPort.IsOpen Then

            'ID OPVRAGEN!  

            Try
                Request = ";GET" & vbCr
                SerialWrite(Request)

                ' ReadExisting does not wait for the reply, so Reply holds only what had already
                ' reached the receive buffer when it is called.
                Reply = SerialPort.ReadExisting

            Catch 'Onfortunately reading ends in runtime error when LVD is unplugged
            End Try

            ' Five characters or fewer is treated as no unit connected.
            If Reply.Length <= 5 Then
                '----------------------------------------------------------------------------------

                'There is no reply from the requirement of the ID and Dimlevels.
                ' Probably this is because there is no unit connected. The program responds To this
                ' By setting up a reminder that a unit needs To be connected.


                AdjustTitleText(Language(SelectedApplicationLanguage, 38))
                pbxGangProgrammingState.Image = My.Resources.bullet_yellow  '"Je moet eerst een device connecten"

                GangProgrammingState = GangProgrammingStateEnum.UnitReplaced
            Else
                Try
                    RetrievedUsbDimRegime = Reply
                    ' The first six characters of the reply are skipped and the next 16 are kept
                    ' as the unit's regime name, the same width as the name field written by
                    ' ProgramDimRegimeUSB. A reply of 6 to 21 characters makes Substring or Remove
                    ' throw, and the Catch then leaves the state unchanged.
                    Reply = Reply.Substring(6)
                    Reply = Reply.Remove(16)

                    AdjustTitleText(Reply)

                    If Reply <> Mid(txtDimregime.Text + "------------------", 1, 16) Then
                        If GangProgrammingState = GangProgrammingStateEnum.UnitReplaced Then
                            GangProgrammingState = GangProgrammingStateEnum.UnitReadyToProgrammed
                        End If
                    Else
                        ' Green is shown only when the unit's name equals txtDimregime as
                        ' ProgramDimRegimeUSB writes it: 16 characters, padded with dashes.
                        pbxGangProgrammingState.Image = My.Resources.bullet_green
                    End If
                Catch
                End Try
            End If



            '---------------------------------------------------------------------------------------
            If cbMultiProg.Checked = True Then
                ' Without cbMultiProg, the state stays UnitReadyToProgrammed and nothing is
                ' written.
                If GangProgrammingState = GangProgrammingStateEnum.UnitReadyToProgrammed Then
                    'Program regime button has been clicked and now program code is being send. 
                    pbxGangProgrammingState.Image = My.Resources.bullet_red
                    ' The tick timer is off here, so the sleep cannot cause another tick to start.
                    Threading.Thread.Sleep(200)

                    If True = ValidDataSelected() Then
                        ProgramDimRegimeUSB()
                    End If

                    GangProgrammingState = GangProgrammingStateEnum.UnitProgrammed
                End If
            End If
        End If

        timUsbProgramming.Enabled = True

    End Sub

    'ReadUsbDimregime
    Private Sub btnUsbRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUsbRead.Click

        btnUsbRead.Enabled = False
        Dim saveddata As String

        ' This uses the reply cached by the last timUsbProgramming tick rather than a fresh read.
        ' Mid from position 7 skips the same six characters as Substring(6) in the tick.
        If RetrievedUsbDimRegime.Length > 5 Then 'Error check dataoutput, old: ["" string is > 5]
            saveddata = Mid(RetrievedUsbDimRegime, 7)
            UpdateGraphWithNewValues(saveddata)
        End If


        btnUsbRead.Enabled = True
    End Sub


#End Region

#Region "Setup Button"

    Private Sub SetUpButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SetUpButton.Click
        'with this coice the welcome screen of the rs232 programmer is opened and the onscreen usb programmer panels are closed

        Dim answer As DialogResult

        answer = MessageBox.Show(Language(SelectedApplicationLanguage, 80), Language(SelectedApplicationLanguage, 81), MessageBoxButtons.YesNo, MessageBoxIcon.Question)

        If answer = System.Windows.Forms.DialogResult.Yes Then

            Welcome.Show()
            Me.Close()
        End If

    End Sub

#End Region


#Region "Correct radio buttons location are discribed above the buttons "
    Private Sub rbUSB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbUSB.CheckedChanged

        'With this choice the cablesource ,usb or rs232 will be selected
        If rbUSB.Checked Then

            'Disable the full form to provide a single window experience.
            'Connection status window will re-enable the form after operation
            Me.Enabled = False

            Call WarningDialog.Show()


            'Only multi programming is available for USB.
            'Single programming (just one unit into the box) is meaning less 
            cbMultiProg.Enabled = True
            cbMultiProg.Visible = True

            'Switch to USB programming settings menu or COM programming settings menu
            GroupBoxRS232Programmer.Visible = False

            GroupBoxUSB.Visible = True

            lblProgrammeerTaal.Visible = False
            cmbProgrammerLanguage.Visible = False

            ' The net effect is that only timUsbProgramming and USBDetection are running.
            timConnect.Enabled = True
            timReceive.Enabled = True
            timUsbProgramming.Enabled = False
            timConnect.Enabled = False
            timReceive.Enabled = False
            timUsbProgramming.Enabled = True
            USBDetection.Enabled = True


        End If

    End Sub

    Private Sub rbCOM_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCOM.CheckedChanged

        If rbCOM.Checked Then

            cbMultiProg.Enabled = False
            cbMultiProg.Visible = False

            'Switch to USB programming settings menu or COM programming settings menu
            GroupBoxRS232Programmer.Visible = True

            GroupBoxUSB.Visible = False

            lblProgrammeerTaal.Visible = True
            cmbProgrammerLanguage.Visible = True

            timConnect.Enabled = True
            timReceive.Enabled = True
            timUsbProgramming.Enabled = False

        End If

    End Sub


#End Region

#Region "annual cost savings calculator"

    Private Sub txtCost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCost.TextChanged

        'Display total cost savings if cost is filled in
        If txtCost.Text <> "" And txtCost.Text <> "." And lblBesparing.Text <> "......" Then

            ' lblBesparing still showing "......" is skipped, since CDbl cannot parse it.
            lblTotalSavingCost.Text = CStr(CDbl(lblBesparing.Text) * CDbl(txtCost.Text))
        Else
            lblTotalSavingCost.Text = "......"
        End If

    End Sub

    Private Sub cmbCurrency_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbCurrency.SelectedIndexChanged
        lblCurrency.Text = cmbCurrency.Text

    End Sub

    Private Sub txtCost_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCost.KeyPress


        ' Backspace passes so deleting still works. A second dot is rejected below.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Or CStr(e.KeyChar) = "." Then


            If CStr(e.KeyChar) = "." And InStr(txtCost.Text, ".") > 0 Then

                e.Handled = True

            Else
                e.Handled = False
            End If


        Else
            e.Handled = True
        End If
    End Sub
    Private Sub txtDays_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)


        If Char.IsDigit(e.KeyChar) Or e.KeyChar = ControlChars.Back Then
            e.Handled = False

        Else
            e.Handled = True
        End If
    End Sub

#End Region


#Region "USB detection"
    Private Sub ComPortCompare()

        Dim PortCount As Integer
        Dim ListedPortCount As Integer

        PortCount = UBound(SerialPort.GetPortNames) + 1
        ListedPortCount = cmbCompoort.Items.Count


        ' Only the port count is compared, so one port replaced by another with the same count
        ' leaves the list as it is.
        If PortCount <> ListedPortCount Then

            Try
                'Make sure comport is flushed

                If PortCount < ListedPortCount Then
                    ' The selection is kept when a port disappears, so it can be restored when the
                    ' count grows again.
                    cmbUsbtxt = cmbCompoort.Text

                End If

                cmbCompoort.Items.Clear()

                For i As Integer = 0 To UBound(SerialPort.GetPortNames())
                    cmbCompoort.Items.Add(SerialPort.GetPortNames()(i))

                Next

                If PortCount > ListedPortCount Then
                    cmbCompoort.Text = cmbUsbtxt
                End If

                'If usb disappeared the correct port is automatically chosen

                If SerialPort.IsOpen = False Then
                    OpenComport()

                End If
                'START USB COMMUNICATION
                timConnect.Enabled = True
                timReceive.Enabled = True
                timUsbProgramming.Enabled = False
                timConnect.Enabled = False
                timReceive.Enabled = False
                timUsbProgramming.Enabled = True
                USBDetection.Enabled = True

            Catch
                ' End stops the application at once, without the normal form closing.
                MsgBox(Language(SelectedApplicationLanguage, 42))
                End
            End Try


        End If

    End Sub

    Private Sub USBDetection_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles USBDetection.Tick

        ' The timer stops itself while COM is selected; rbUSB_CheckedChanged starts it again.
        If rbUSB.Checked = True Then
            USBDetection.Enabled = False
            ComPortCompare()

            USBDetection.Enabled = True
        Else
            USBDetection.Enabled = False

        End If
    End Sub
#End Region

End Class
