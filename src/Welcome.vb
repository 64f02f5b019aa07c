' Builds the start-up dialog that loads three regional language lists and lets the user pick a
' programmer region and application language before opening frmDynaDimmer. The constructor reads
' each regional language file, fills Language_Euro, Language_Asia and Language_NA, and checks the
' file against its trailing checksum line, ending the process on a mismatch. Load restores the
' saved region, and the region change handler then resets the settings if the region changed,
' fills the language list from the matching array and restores the saved language. OK requires a
' language and the region's data and offset files before showing the main form.
Option Strict Off
Option Explicit On 
Public Class Welcome

#Region "Variable Definitions"


    Const TitleString As String = "Dynadimmer programmer V2.3.1"
    ''' <summary>
    ''' Slot z holds the language name from line z of the file. Slots past the last line stay
    ''' Nothing, and the region handler filters those out with Array.FindAll.
    ''' </summary>
    Dim Language_Asia(100) As String
    Dim Language_Euro(100) As String
    Dim Language_NA(100) As String

#End Region

#Region "Constructor"

    Public Sub New()
        MyBase.New()
        Dim FileReader As Object
        Dim ReadString As String
        Dim PosX As Integer
        Dim z As Integer
        Dim Checksum As Double
        Dim ChecksumString As String

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Set the current directory to the application path.
        System.IO.Directory.SetCurrentDirectory(Application.StartupPath)

        'Check how many languages are there is EURO database
        If System.IO.File.Exists("DynadimmerLanguageFile_EU.txt") Then
            ' Reads with the system's default ANSI code page, so Asc in the checksum sees the same
            ' character codes the file was written with.
            FileReader = New System.IO.StreamReader("DynadimmerLanguageFile_EU.txt", System.Text.Encoding.Default)
            Checksum = 0
            ChecksumString = ""

            ReadString = FileReader.ReadLine
            z = 0
            While ReadString IsNot Nothing

                ' The checksum covers each line's length plus, per character, its code times its
                ' 1-based position. For "AB" that is 2 + 65*1 + 66*2 = 199.
                Checksum = Checksum + Len(ReadString)
                For PosX = 1 To Len(ReadString)
                    Checksum = Checksum + Asc(Mid$(ReadString, PosX, 1)) * PosX
                    ' Keeps the running sum below 1e9 by subtracting 1e9 whenever it goes past it,
                    ' so the value stays an exact whole number in a Double and the equality test
                    ' later is reliable.
                    If Checksum > 1000000000.0# Then Checksum = Checksum - 1000000000.0#
                Next

                ' The name is the second comma-separated field. "1,English,x" becomes "English,x"
                ' after the first comma and then "English" up to the next comma.
                ReadString = ReadString.Trim
                PosX = InStr(1, ReadString, ",")
                ReadString = Mid(ReadString, PosX + 1, 9999)
                PosX = InStr(1, ReadString, ",")
                Language_Euro(z) = Mid$(ReadString, 1, PosX - 1)
                ReadString = FileReader.ReadLine
                ' A line shorter than 15 characters is taken as the checksum line and ends the
                ' loop, so it is not added to the sum. At end of file ReadLine returns Nothing,
                ' whose Len is 0, so ChecksumString is left empty and the file is rejected below.
                If Len(ReadString) < 15 Then
                    ChecksumString = ReadString
                    ReadString = Nothing
                End If
                z = z + 1
            End While
            FileReader.Close()
            ' A file with no checksum line, or one whose first 14 characters do not equal the
            ' computed sum, stops the whole application with End.
            If Len(ChecksumString) > 0 Then
                If CDbl(Mid(ChecksumString, 1, 14)) <> Checksum Then
                    MsgBox("EU Language file error, application stopped.", vbOKOnly)
                    End
                End If
            Else
                MsgBox("EU Language file error, application stopped.", vbOKOnly)
                End
            End If
        Else
            ' A missing file only warns. Its array stays all Nothing, so that region later offers
            ' an empty language list.
            MsgBox("Europe language file not exist!", vbOKOnly)
        End If

        If System.IO.File.Exists("DynadimmerLanguageFile_AP.txt") Then
            ' Same read, parse and checksum steps as the EU file, filling Language_Asia.
            FileReader = New System.IO.StreamReader("DynadimmerLanguageFile_AP.txt", System.Text.Encoding.Default)

            Checksum = 0
            ChecksumString = ""

            ReadString = FileReader.ReadLine
            z = 0
            While ReadString IsNot Nothing

                Checksum = Checksum + Len(ReadString)
                For PosX = 1 To Len(ReadString)
                    Checksum = Checksum + Asc(Mid$(ReadString, PosX, 1)) * PosX
                    If Checksum > 1000000000.0# Then Checksum = Checksum - 1000000000.0#
                Next

                ReadString = ReadString.Trim
                PosX = InStr(1, ReadString, ",")
                ReadString = Mid(ReadString, PosX + 1, 9999)
                PosX = InStr(1, ReadString, ",")
                Language_Asia(z) = Mid$(ReadString, 1, PosX - 1)
                ReadString = FileReader.ReadLine
                If Len(ReadString) < 15 Then
                    ChecksumString = ReadString
                    ReadString = Nothing
                End If
                z = z + 1
            End While
            FileReader.Close()
            If Len(ChecksumString) > 0 Then
                If CDbl(Mid(ChecksumString, 1, 14)) <> Checksum Then
                    MsgBox("AP Language file error, application stopped.", vbOKOnly)
                    End
                End If
            Else
                MsgBox("AP Language file error, application stopped.", vbOKOnly)
                End
            End If
        Else
            MsgBox("Aisa Pacific language file not exist!", vbOKOnly)
        End If
        'Check how many languages are there is NA database
        If System.IO.File.Exists("DynadimmerLanguageFile_NA.txt") Then
            ' Same steps again for the North America file, filling Language_NA.
            FileReader = New System.IO.StreamReader("DynadimmerLanguageFile_NA.txt", System.Text.Encoding.Default)

            Checksum = 0
            ChecksumString = ""

            ReadString = FileReader.ReadLine
            z = 0
            While ReadString IsNot Nothing

                Checksum = Checksum + Len(ReadString)
                For PosX = 1 To Len(ReadString)
                    Checksum = Checksum + Asc(Mid$(ReadString, PosX, 1)) * PosX
                    If Checksum > 1000000000.0# Then Checksum = Checksum - 1000000000.0#
                Next

                ReadString = ReadString.Trim
                PosX = InStr(1, ReadString, ",")
                ReadString = Mid(ReadString, PosX + 1, 9999)
                PosX = InStr(1, ReadString, ",")
                Language_NA(z) = Mid$(ReadString, 1, PosX - 1)
                ReadString = FileReader.ReadLine
                If Len(ReadString) < 15 Then
                    ChecksumString = ReadString
                    ReadString = Nothing
                End If
                z = z + 1
            End While
            FileReader.Close()
            If Len(ChecksumString) > 0 Then
                If CDbl(Mid(ChecksumString, 1, 14)) <> Checksum Then
                    MsgBox("NA Language file error, application stopped.", vbOKOnly)
                    End
                End If
            Else
                MsgBox("NA Language file error, application stopped.", vbOKOnly)
                End
            End If
        Else
            MsgBox("North America Language file not exist!", vbOKOnly)
        End If
    End Sub

#End Region

#Region "Event"

    Private Sub OK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles OK.Click
        ' Without a language the dialog stays open and nothing is saved.
        If cmbApplicationLanguage.Text = "" Then
            MsgBox("Please select a valid application language!", vbOKOnly)
            Exit Sub
        End If
        ' Keeps the choice also where the Text binding does not write back (Mono).
        My.Settings.SelectedApplicationLanguage = cmbApplicationLanguage.Text

        ' The region index mapping must match cmbProgrammerRegion_SelectedIndexChanged. Index 0 is
        ' AP, 1 or 2 is EU, and any other index is NA. A missing data or offset file ends the
        ' application.
        If cmbProgrammerRegion.SelectedIndex = 0 Then
            If Not System.IO.File.Exists("DynadimmerDataFile_AP.txt") Then
                MsgBox("AP data file not exists!", vbOKOnly)
                End
            End If
            If Not System.IO.File.Exists("DynadimmerOffsetFile_AP.txt") Then
                MsgBox("AP offset file not exists!", vbOKOnly)
                End
            End If
        ElseIf cmbProgrammerRegion.SelectedIndex = 1 Or cmbProgrammerRegion.SelectedIndex = 2 Then
            If Not System.IO.File.Exists("DynadimmerDataFile_EU.txt") Then
                MsgBox("EU data file not exists!", vbOKOnly)
                End
            End If
            If Not System.IO.File.Exists("DynadimmerOffsetFile_EU.txt") Then
                MsgBox("EU offset file not exists!", vbOKOnly)
                End
            End If
        Else
            If Not System.IO.File.Exists("DynadimmerDataFile_NA.txt") Then
                MsgBox("NA data file not exists!", vbOKOnly)
                End
            End If
            If Not System.IO.File.Exists("DynadimmerOffsetFile_NA.txt") Then
                MsgBox("NA offset file not exists!", vbOKOnly)
                End
            End If
        End If

        ' The main form is shown before this dialog closes, so the settings saved above are
        ' already in place when it starts.
        frmDynaDimmer.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Closes without saving the combo text. Any pick made earlier has still been written into the
    ''' settings through the binding.
    ''' </summary>
    Private Sub Cancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Cancel.Click
        Me.Close()
    End Sub

    Private Sub Welcome_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the title of the form.
        If My.Application.Info.Title <> "" Then
            ApplicationTitle.Text = My.Application.Info.Title
        Else
            ' If the application title is missing, use the application name, without the extension.
            ApplicationTitle.Text = System.IO.Path.GetFileNameWithoutExtension(My.Application.Info.AssemblyName)
        End If

        Copyright.Text = My.Application.Info.Copyright
        ' Assigning the saved index raises SelectedIndexChanged whenever it differs from the
        ' current selection. That handler fills the language list, so the arrays built in the
        ' constructor must already be loaded.
        cmbProgrammerRegion.SelectedIndex = My.Settings.SelectedRegion
    End Sub

    Private Sub cmbProgrammerRegion_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbProgrammerRegion.SelectedIndexChanged
        ' A different region, or no stored language, resets the saved language, offset and
        ' programmer language to defaults and stores the new region. Or evaluates both tests here.
        If My.Settings.SelectedRegion <> cmbProgrammerRegion.SelectedIndex Or My.Settings.SelectedApplicationLanguage = "" Then
            My.Settings.SelectedApplicationLanguage = "English"
            My.Settings.SelectedApplicationOffset = ""
            My.Settings.SelectedProgrammerLanguage = "English"
            My.Settings.SelectedRegion = cmbProgrammerRegion.SelectedIndex
            My.Settings.Save()
        End If
        ' Assigning a DataSource selects its first entry, which the binding writes into the
        ' setting, so the saved language is kept aside first.
        Dim SavedLanguage As String = My.Settings.SelectedApplicationLanguage

        If cmbProgrammerRegion.SelectedIndex = 0 Then
            ' FindAll drops the unused Nothing slots, so the list holds only the names read from
            ' the file, in file order.
            cmbApplicationLanguage.DataSource = Array.FindAll(Language_Asia, Function(Name) Name IsNot Nothing)
        ElseIf cmbProgrammerRegion.SelectedIndex = 1 Or cmbProgrammerRegion.SelectedIndex = 2 Then
            cmbApplicationLanguage.DataSource = Array.FindAll(Language_Euro, Function(Name) Name IsNot Nothing)
        Else
            cmbApplicationLanguage.DataSource = Array.FindAll(Language_NA, Function(Name) Name IsNot Nothing)
        End If
        ' Text is bound to SelectedApplicationLanguage with OnPropertyChanged, so later picks
        ' write straight back into the settings (not under Mono: there OK saves the choice).
        cmbApplicationLanguage.Text = SavedLanguage

    End Sub


#End Region

End Class
