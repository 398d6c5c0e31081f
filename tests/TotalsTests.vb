Imports ERezept2

''' <summary>
''' Daily totals / symptom notes viewer and totals (Form_SyokiNikkei, Form_Syukei).
''' The menu opens both modal; here they are shown (or loaded) without ShowDialog.
''' </summary>
Public Class TotalsTests

    Private Function Texts(ByVal item As ListViewItem) As String()
        Dim t(item.SubItems.Count - 1) As String
        For i As Integer = 0 To item.SubItems.Count - 1
            t(i) = item.SubItems(i).Text
        Next
        Return t
    End Function

    Private Function Row(ByVal f As Form_Syukei, ByVal code As String) As String()
        For Each item As ListViewItem In f.lsvSyukei.Items
            If item.SubItems(1).Text = code Then Return Texts(item)
        Next
        Return Nothing
    End Function

    <Fact>
    Public Sub SyokiNikkeiShowsTheShownClaimsNotesAndDailyTotalsAndKeepsItsStyle()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke")
        ' Claim 1 has neither NI nor SJ, so the button is off; claim 2 (鈴木) has both.
        Assert.False(main.btnSyokiNikkei.Enabled)
        ModuleMain.DispRezeptNo = 2
        main.txtDispRezeptNow.Text = "2"
        CallPrivate(main, "GetMeisai", 2, 0)
        Assert.True(main.btnSyokiNikkei.Enabled)

        ModuleMain.NikkeiStyle = 1
        ModuleMain.DispMeisaiNo = main.cmbDispMeisai.SelectedIndex
        Dim f As New Form_SyokiNikkei
        f.Show()
        Assert.Equal(Orientation.Vertical, f.SplitContainer1.Orientation)
        Assert.Equal(2, f.lsvNikkei.Items.Count)
        Assert.Equal({"令和 8年 6月 1日", "1688"}, Texts(f.lsvNikkei.Items(0)))
        Assert.Contains("糖尿病の血糖コントロールのため入院加療を要した。", f.txtSyoki.Text)

        ' The style chosen in the viewer is what SetupUser.ini saves next.
        f.rdiStyleTate.Checked = True
        f.Close()
        Assert.Equal(0, ModuleMain.NikkeiStyle)
        Assert.Equal(0, ModuleMain.NikkeiWindow)
    End Sub

    <Fact>
    Public Sub SyukeiTotalsAllLoadedClaimsWithMasterNames()
        RezeptDispTests.OpenStubs("shaho.uke", "kokuho.uke")
        Dim f As New Form_Syukei
        CallPrivate(f, "Form_Syukei_Load", f, EventArgs.Empty)

        Assert.Equal("対象レセプト：5件　　項目数：18件", f.lblSyukeiKensu.Text)
        Assert.Equal({"診療行為", "112007410", "再診料", "3", "3", "", ""}, Row(f, "112007410"))
        Assert.Equal({"医薬品", "620004110", "カルボシステイン錠５００ｍｇ", "2", "12", "31", "錠"}, Row(f, "620004110"))
        Assert.Equal({"特定器材", "700600000", "皮膚欠損用創傷被覆材（真皮に至る創傷用）", "1", "2", "40", "ｃｍ２"}, Row(f, "700600000"))
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SyukeiCountsAClaimOncePerCodeAndNamesFromKOrQuestionMark()
        ModuleMain.RezeptData = New String() {
            "IR,1,13,1,1234567,,テスト病院,202607,00,03",
            "RE,1,1111,202606,患者　一,1,19700101,,,,,,,0001",
            "SI,11,1,111000110,,288,1",
            "SI,,1,111000110,,288,2",
            "SI,90,1,190600110,,,,",
            "RE,2,1111,202606,患者　二,2,19700202,,,,,,,0002",
            "SI,12,1,111000110,,73,1",
            "TO,40,1,799999999,2,50,1",
            "GO,2,682,99"}
        ReDim ModuleMain.RezeptInfo(2, 45)
        ModuleMain.RezeptInfo(0, 3) = "1"
        ModuleMain.RezeptInfo(1, 3) = "5"
        ModuleMain.RezeptMax = 2
        ModuleMain.MstSData = New String(,) {{"111000110", "初診料", "ｼｮｼﾝﾘｮｳ", ""}}
        ModuleMain.MstKData = New String(,) {{"190600110", "病棟（一般病棟）", "", ""}}
        ModuleMain.MstTData = New String(,) {{"700000001", "テスト材料", "", "個"}}
        Dim f As New Form_Syukei
        CallPrivate(f, "Form_Syukei_Load", f, EventArgs.Empty)

        ' Twice in claim 1 and once in claim 2: 2 claims, count 1 + 2 + 1.
        Assert.Equal({"診療行為", "111000110", "初診料", "2", "4", "", ""}, Row(f, "111000110"))
        ' Not in S: the ward code master names it; a blank count adds nothing.
        Assert.Equal({"診療行為", "190600110", "病棟（一般病棟）", "1", "0", "", ""}, Row(f, "190600110"))
        ' In no master: "？".
        Assert.Equal({"特定器材", "799999999", "？", "1", "1", "2", ""}, Row(f, "799999999"))
        f.Dispose()
    End Sub

End Class
