Imports ERezept2

''' <summary>
''' J18 daily totals / symptom notes viewer and J19 totals (Form_SyokiNikkei, Form_Syukei).
''' </summary>
Public Class TotalsTests

    ''' <summary>Two claims in RezeptData, as ReadRezeptFile leaves them, and a small S/Y/T master.</summary>
    Private Sub SetClaims()
        ModuleMain.RezeptData = New String() {
            "IR,1,13,1,1234567,,テスト病院,,00,0312345678,50804,00",
            "RE,1,1111,50804,患者　一,1,3450101,,,,,,,0001",
            "SI,11,1,111000110,,288,1",
            "IY,21,1,610000001,3,10,7",
            "SI,,1,111000110,,288,2",
            "SJ,01,発熱が続いた。",
            "RE,2,1111,50804,患者　二,2,3460202,,,,,,,0002",
            "SI,12,1,111000110,,73,1",
            "TO,40,1,799999999,2,50,1",
            "NI,01,300",
            "GO,2,682,99"}
        ReDim ModuleMain.RezeptInfo(2, 45)
        ModuleMain.RezeptInfo(0, 3) = "1" : ModuleMain.RezeptInfo(0, 5) = "0001" : ModuleMain.RezeptInfo(0, 6) = "患者　一"
        ModuleMain.RezeptInfo(1, 3) = "6" : ModuleMain.RezeptInfo(1, 5) = "0002" : ModuleMain.RezeptInfo(1, 6) = "患者　二"
        ModuleMain.RezeptMax = 2
        ModuleMain.MstSData = New String(,) {{"111000110", "初診料", "ｼｮｼﾝﾘｮｳ", ""}}
        ModuleMain.MstYData = New String(,) {{"610000001", "テスト錠", "ﾃｽﾄｼﾞｮｳ", "錠"}}
        ModuleMain.MstTData = New String(,) {{"700000001", "テスト材料", "ﾃｽﾄｻﾞｲﾘｮｳ", "個"}}
    End Sub

    Private Function Texts(ByVal item As ListViewItem) As String()
        Dim t(item.SubItems.Count - 1) As String
        For i As Integer = 0 To item.SubItems.Count - 1
            t(i) = item.SubItems(i).Text
        Next
        Return t
    End Function

    <Fact>
    Public Sub SyukeiCountsClaimsOncePerCodeAndSumsCountAndQuantity()
        SetClaims()
        Dim f As New Form_Syukei
        CallPrivate(f, "Form_Syukei_Load", f, EventArgs.Empty)

        ' By kind (SI, IY, TO) and code; the same code twice in one claim is one 件数.
        Assert.Equal(3, f.lsvSyukei.Items.Count)
        Dim si = f.lsvSyukei.Items(0), iy = f.lsvSyukei.Items(1), tok = f.lsvSyukei.Items(2)
        Assert.Equal({"診療行為", "111000110", "初診料", "2", "4", "", ""}, Texts(si))
        Assert.Equal({"医薬品", "610000001", "テスト錠", "1", "7", "21", "錠"}, Texts(iy))
        ' A code the master lacks keeps "？" as its name.
        Assert.Equal("？", tok.SubItems(2).Text)
        Assert.Equal("2", tok.SubItems(5).Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub SyokiNikkeiShowsTheDetailsRecordsAndKeepsItsSettings()
        SetClaims()
        ModuleMain.NikkeiStyle = 1
        ModuleMain.NikkeiWindow = 0
        ModuleMain.DispRezeptNo = 1
        ModuleMain.DispMeisaiNo = 0
        Dim f As New Form_SyokiNikkei
        f.Show()
        Assert.True(f.rdiStyleYoko.Checked)
        Assert.Equal(Orientation.Vertical, f.SplitContainer1.Orientation)
        ' Claim 1 has a note and no daily totals; its notes stop at the next RE.
        Assert.Contains("発熱が続いた。", f.txtSyoki.Text)
        Assert.Equal("日計表はありません。", f.lsvNikkei.Items(0).Text)

        ' The style chosen in the viewer is what SetupUser.ini saves next.
        f.rdiStyleTate.Checked = True
        f.Close()
        Assert.Equal(0, ModuleMain.NikkeiStyle)

        ModuleMain.DispRezeptNo = 2
        f = New Form_SyokiNikkei
        f.Show()
        Assert.Equal("01", f.lsvNikkei.Items(0).Text)
        Assert.Equal("300", f.lsvNikkei.Items(0).SubItems(1).Text)
        Assert.Equal("症状詳記はありません。", f.txtSyoki.Text)
        f.Close()
    End Sub

End Class
