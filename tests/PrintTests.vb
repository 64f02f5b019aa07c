''' <summary>Print draws one page with the title, the schedule, the saving and the graph.</summary>
Public Class PrintTests

    Private Shared Function IsLit(ByVal Pixel As Color) As Boolean
        Return Pixel.R = 245 AndAlso Pixel.G = 143 AndAlso Pixel.B = 9
    End Function

    Private Shared Function IsInk(ByVal Pixel As Color) As Boolean
        Return Pixel.R < 100 AndAlso Pixel.G < 100 AndAlso Pixel.B < 100
    End Function

    Private Shared Function IsInkRow(ByVal Page As Bitmap, ByVal Y As Integer) As Boolean
        For X As Integer = 0 To Page.Width - 1
            If IsInk(Page.GetPixel(X, Y)) Then Return True
        Next
        Return False
    End Function

    <Fact>
    Public Sub PrintDrawsTheTitleTheScheduleTheSavingAndTheGraph()
        Dim Main As frmDynaDimmer = NewMain(1)
        SetSchedule(Main, "Print me")
        Dim Preview As New Printing.PreviewPrintController
        Main.PrintDocument1.PrintController = Preview
        Main.PrintButton.PerformClick()
        Main.Close()
        Dim Pages As Printing.PreviewPageInfo() = Preview.GetPreviewPageInfo()
        Assert.Single(Pages)
        Dim Page As Bitmap = Pages(0).Image

        ' The graph: where the lit colour starts, column by column.
        Dim GraphLeft As Integer = -1, GraphRight As Integer, GraphTop As Integer = Page.Height
        Dim LitTop(Page.Width - 1) As Integer
        For X As Integer = 0 To Page.Width - 1
            LitTop(X) = -1
            For Y As Integer = 0 To Page.Height - 1
                If IsLit(Page.GetPixel(X, Y)) Then
                    LitTop(X) = Y
                    If GraphLeft < 0 Then GraphLeft = X
                    GraphRight = X
                    Exit For
                End If
            Next
        Next
        Assert.True(GraphLeft >= 0)
        For X As Integer = GraphLeft To GraphRight
            If LitTop(X) >= 0 Then GraphTop = Math.Min(GraphTop, LitTop(X))
        Next
        ' Step 2 (20:00 to 00:00, 50 %) is lit from lower down than step 1 (100 %).
        Dim Step1 As Integer = LitTop(GraphLeft + (GraphRight - GraphLeft) * 10 \ 76)
        Dim Step2 As Integer = LitTop(GraphLeft + (GraphRight - GraphLeft) * 28 \ 76)
        Assert.Equal(GraphTop, Step1)
        Assert.True(Step2 > Step1 + 100)
        Assert.Equal(Color.FromArgb(0, 0, 102).ToArgb(), Page.GetPixel(GraphLeft + (GraphRight - GraphLeft) * 28 \ 76, Step1 + 10).ToArgb())

        ' The text above it: the title, taller than the lines under it, then the fourteen lines of
        ' the schedule and the saving figures (a descender may join two of them).
        Dim Heights As New List(Of Integer)
        For Y As Integer = 0 To GraphTop - 1
            If IsInkRow(Page, Y) Then
                If Heights.Count = 0 OrElse Not IsInkRow(Page, Y - 1) Then Heights.Add(0)
                Heights(Heights.Count - 1) += 1
            End If
        Next
        Assert.InRange(Heights.Count, 12, 15)
        Assert.True(Heights(0) > Heights(1))
    End Sub
End Class
