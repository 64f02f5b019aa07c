Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmDynaDimmer
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents pbxDynamicom As System.Windows.Forms.PictureBox

#Region "Declarations"
    Private Const TitleString As String = "Dynadimmer programmer V2.4.0"     'For use in print
    Private msReceive As String                     'The received message from the programmer is stored in this variable
    'In this array the data of the dynadimmer is stored and handled.
    Private LastProgrammedProgrammerStr As String   'Variable which is used to check whether the programming was successful
    Private LastWrittenMemorySlot As String
    Private AllowedToConnect As Boolean    'Variable which is used to control the connection timer 
    Private ProgrammerConnected As Boolean  'This variable shows whether the program is connected to the programmer
    Private ProgrammerUpToDate As Boolean   'This variable shows whether the program is waiting for the programmer answer
    Private MidnightOffsetMinutes As Integer   'Midnight offset of the chosen location, in minutes
    Private ConnectCount As Integer     'Connection counter 
    Private ProgrammerText As Integer   'Which string to send to the programmer
    Private SelectedProgrammerlanguage As Integer   'Which language has been selected
    Private SelectedApplicationLanguage As Integer  'Which language has been selected
    Private MinimumDimLevelPercentage As Integer
    Private LampTypeIndex As Integer                'Row of the chosen lamp type in Data
    Private MidnightOffsetIndex As Integer          'Index of the midnight offset, as the unit takes it
#End Region

#Region "Needed for printing"
    Private printFont As Font
    Private printTitle As Font
    Private streamToPrint As System.IO.StreamReader
    Private usercolordim As Color
    Private usercolorcht As Color
    Private userbrushdim As System.Drawing.SolidBrush
    Private userbrushcht As System.Drawing.SolidBrush
    Private RectFDim1 As RectangleF
    Private RectFDim2 As RectangleF
    Private RectFDim3 As RectangleF
    Private RectFDim4 As RectangleF
    Private RectFDim5 As RectangleF
    Private RectFCht1 As RectangleF
    Private RectFCht2 As RectangleF
    Private RectFCht3 As RectangleF
    Private RectFCht4 As RectangleF
    Private RectFCht5 As RectangleF
    Private PicturestartTop As Single
    Private leftMargin As Single
    Private topMargin As Single
    Private lineheight As Single
    Private cmbUsbtxt As String
#End Region

#Region "Printing"

    Private Sub PrintButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PrintButton.Click
        PrintDocument1.DocumentName = TitleString
        PrintDocument1.Print()
    End Sub

    ''' <summary>
    ''' One page: the title, the schedule as the screen shows it, the saving figures, and then the
    ''' graph as five pairs of rectangles, the dark and the lit part of each step, in the colours of
    ''' the panels and scaled from them to the room left on the page.
    ''' </summary>
    Private Sub PrintDocument1_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs) Handles PrintDocument1.PrintPage
        Dim Lines As New List(Of String)
        Dim Y As Single
        Dim Scale As Single

        printFont = New Font("Arial", 10)
        printTitle = New Font("Arial", 16, FontStyle.Bold)
        leftMargin = e.MarginBounds.Left
        topMargin = e.MarginBounds.Top
        lineheight = printFont.GetHeight(e.Graphics)

        PrintText(e.Graphics, TitleString, printTitle, topMargin)

        Lines.Add(lblDimregime.Text & ": " & txtDimregime.Text)
        Lines.Add(lblLamp.Text & ": " & cmbLampType.Text)
        Lines.Add(lblLocatie.Text & ": " & cmbMidnightOffset.Text)
        Lines.Add(grpLichtNiveau1.Text & ": " & txtPercentage1.Text & " %   " & lblStart_1.Text & " " & txtStartTijd1.Text & "   " & lblStop_1.Text & " " & txtStopTijd1.Text)
        Lines.Add(grpLichtNiveau2.Text & ": " & txtPercentage2.Text & " %   " & lblStart_2.Text & " " & txtStartTijd2.Text & "   " & lblStop_2.Text & " " & txtStopTijd2.Text)
        Lines.Add(grpLichtNiveau3.Text & ": " & txtPercentage3.Text & " %   " & lblStart_3.Text & " " & txtStartTijd3.Text & "   " & lblStop_3.Text & " " & txtStopTijd3.Text)
        Lines.Add(grpLichtNiveau4.Text & ": " & txtPercentage4.Text & " %   " & lblStart_4.Text & " " & txtStartTijd4.Text & "   " & lblStop_4.Text & " " & txtStopTijd4.Text)
        Lines.Add(grpLichtNiveau5.Text & ": " & txtPercentage5.Text & " %   " & lblStart_5.Text & " " & txtStartTijd5.Text)
        Lines.Add("")
        Lines.Add(lblText.Text & ": " & lblMax.Text & " kWh")
        Lines.Add(Label1.Text & ": " & lblDim.Text & " kWh")
        Lines.Add(Label7.Text & ": " & lblBesparing.Text & " kWh")
        Lines.Add(Label4.Text & ": " & lblProcentueel.Text & " %")
        Lines.Add(Label12.Text & ": " & lblCurrency.Text & " " & lblTotalSavingCost.Text)

        Y = topMargin + 2 * printTitle.GetHeight(e.Graphics)
        For Each Line As String In Lines
            PrintText(e.Graphics, Line, printFont, Y)
            Y = Y + lineheight
        Next

        'The graph
        PicturestartTop = Y + lineheight
        Scale = Math.Min(e.MarginBounds.Width / pnlOmtrek.Width, (e.MarginBounds.Bottom - PicturestartTop) / pnlOmtrek.Height)
        usercolordim = pnlDim1.BackColor
        usercolorcht = pnlLicht1.BackColor
        userbrushdim = New System.Drawing.SolidBrush(usercolordim)
        userbrushcht = New System.Drawing.SolidBrush(usercolorcht)

        RectFDim1 = PrintedRectangle(pnlDim1, Scale)
        RectFDim2 = PrintedRectangle(pnlDim2, Scale)
        RectFDim3 = PrintedRectangle(pnlDim3, Scale)
        RectFDim4 = PrintedRectangle(pnlDim4, Scale)
        RectFDim5 = PrintedRectangle(pnlDim5, Scale)
        RectFCht1 = PrintedRectangle(pnlLicht1, Scale)
        RectFCht2 = PrintedRectangle(pnlLicht2, Scale)
        RectFCht3 = PrintedRectangle(pnlLicht3, Scale)
        RectFCht4 = PrintedRectangle(pnlLicht4, Scale)
        RectFCht5 = PrintedRectangle(pnlLicht5, Scale)

        e.Graphics.FillRectangles(userbrushdim, New RectangleF() {RectFDim1, RectFDim2, RectFDim3, RectFDim4, RectFDim5})
        e.Graphics.FillRectangles(userbrushcht, New RectangleF() {RectFCht1, RectFCht2, RectFCht3, RectFCht4, RectFCht5})
        e.HasMorePages = False
    End Sub

    ''' <summary>
    ''' Text goes onto the page as a shape, in hundredths of an inch like the graph: Mono's printing
    ''' places DrawString text in a unit of its own (points on a printer), under the graph.
    ''' </summary>
    Private Sub PrintText(ByVal Page As Graphics, ByVal Text As String, ByVal Face As Font, ByVal Y As Single)
        Using Shape As New System.Drawing.Drawing2D.GraphicsPath
            Shape.AddString(Text, Face.FontFamily, Face.Style, Face.SizeInPoints * 100 / 72, New PointF(leftMargin, Y), StringFormat.GenericDefault)
            Page.FillPath(Brushes.Black, Shape)
        End Using
    End Sub

    ''' <summary>
    ''' Where a graph panel lands on the page. The panels lie in pnlOmtrek, so their places count
    ''' from its corner.
    ''' </summary>
    Private Function PrintedRectangle(ByVal Part As Panel, ByVal Scale As Single) As RectangleF
        Return New RectangleF(leftMargin + Part.Left * Scale, PicturestartTop + Part.Top * Scale, Part.Width * Scale, Part.Height * Scale)
    End Function

#End Region

End Class
