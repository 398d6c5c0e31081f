Imports ERezept2

''' <summary>
''' The unchecked list and the hard copy: the print pages are drawn to a bitmap larger than the page,
''' so nothing may land outside the page bounds the printer gives.
''' </summary>
Public Class PrintTests

    Private Shared ReadOnly A4 As New Drawing.Rectangle(0, 0, 827, 1169)

    ''' <summary>Runs the page handler once, as PrintDocument does, drawing on the given bitmap.</summary>
    Private Shared Function PrintPage(ByVal main As Form_Main, ByVal handler As String, ByVal page As Drawing.Rectangle, ByVal bmp As Drawing.Bitmap) As Drawing.Printing.PrintPageEventArgs
        Using g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
            Dim e As New Drawing.Printing.PrintPageEventArgs(g, page, page, Nothing)
            CallPrivate(main, handler, main, e)
            Return e
        End Using
    End Function

    ''' <summary>True when the thin rule under printed row n (1-based) of the unchecked list is drawn.</summary>
    Private Shared Function RowRuled(ByVal bmp As Drawing.Bitmap, ByVal n As Integer) As Boolean
        Using g As Drawing.Graphics = Drawing.Graphics.FromImage(bmp)
            g.PageUnit = Drawing.GraphicsUnit.Point
            Dim h As Single = New Drawing.Font("ＭＳ ゴシック", 10.5F).GetHeight(g)
            Dim y As Integer = CInt(h * 4 + h * (n * 2) + (h / 2 + 20))
            ' The rule is 1 pt (4/3 px) high, so one of these two pixels lies inside it.
            Dim px As Integer = CInt(Math.Floor(y * g.DpiY / 72))
            Return bmp.GetPixel(400, px).A > 0 OrElse bmp.GetPixel(400, px + 1).A > 0
        End Using
    End Function

    Private Shared Function OpenFiveClaimsWithTheSecondChecked() As Form_Main
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke", "kokuho.uke")
        CallPrivate(main, "btnDispRezeptNext_Click", main, EventArgs.Empty)
        CallPrivate(main, "mnuEditTenken_Click", main, EventArgs.Empty)
        CallPrivate(main, "MemoGet")
        main.btnJyuran.Checked = False
        ModuleMain.PPages = 1
        ModuleMain.PRec = 0
        Return main
    End Function

    <Fact>
    Public Sub UncheckedListPrintsTheFourUncheckedClaimsOnOnePage()
        Dim main As Form_Main = OpenFiveClaimsWithTheSecondChecked()
        ModuleMain.SpecialCheckLabel = 0
        Dim bmp As New Drawing.Bitmap(1200, 1600)

        Dim e As Drawing.Printing.PrintPageEventArgs = PrintPage(main, "pd_PrintPage", A4, bmp)

        Assert.Equal(5, ModuleMain.RezeptMax)
        Assert.False(e.Cancel)
        Assert.False(e.HasMorePages)
        Assert.True(RowRuled(bmp, 4))
        Assert.False(RowRuled(bmp, 5))
        ' The page is A4 in points (595 pt wide, 793 px at 96 dpi): nothing lands far right of it.
        For y As Integer = 0 To bmp.Height - 1 Step 4
            Assert.Equal(0, bmp.GetPixel(1000, y).A)
        Next
    End Sub

    <Fact>
    Public Sub CheckLabelOneListsTheCheckedClaimsAndALongListGoesOnTheNextPage()
        Dim main As Form_Main = OpenFiveClaimsWithTheSecondChecked()
        ModuleMain.SpecialCheckLabel = 1
        Try
            Dim bmp As New Drawing.Bitmap(1200, 1600)
            PrintPage(main, "pd_PrintPage", A4, bmp)
            Assert.True(RowRuled(bmp, 1))
            Assert.False(RowRuled(bmp, 2))
        Finally
            ModuleMain.SpecialCheckLabel = 0
        End Try

        ' A page a fifth of A4 high holds fewer than the four unchecked claims.
        ModuleMain.PPages = 1
        ModuleMain.PRec = 0
        Dim e As Drawing.Printing.PrintPageEventArgs = PrintPage(main, "pd_PrintPage", New Drawing.Rectangle(0, 0, 827, 250), New Drawing.Bitmap(1200, 1600))
        Assert.True(e.HasMorePages)
        Assert.Equal(2, ModuleMain.PPages)
        Assert.InRange(CInt(ModuleMain.PRec), 1, 4)
        Do While PrintPage(main, "pd_PrintPage", New Drawing.Rectangle(0, 0, 827, 250), New Drawing.Bitmap(1200, 1600)).HasMorePages
        Loop
        Assert.Equal(5, ModuleMain.PRec)
    End Sub

    <Fact>
    Public Sub HardCopyShrinksTheWindowToThePageWidth()
        Dim main As Form_Main = MainForm()
        Application.DoEvents()
        Dim bmp As New Drawing.Bitmap(1200, 1600)

        PrintPage(main, "pd_PrintPage2", New Drawing.Rectangle(0, 0, 600, 800), bmp)

        Dim high As Integer = CInt(main.Bounds.Height * (600 / main.Bounds.Width))
        Assert.Equal(255, bmp.GetPixel(300, high \ 2).A)
        Assert.Equal(0, bmp.GetPixel(700, high \ 2).A)
        Assert.Equal(0, bmp.GetPixel(300, high + 4).A)
    End Sub

End Class
