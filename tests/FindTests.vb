Imports ERezept2

''' <summary>
''' Find by chart number / birth date and the same patient's claims (Form_RezeptFind, shown
''' without ShowDialog) and the master code finder (Form_CodeFinder).
''' </summary>
Public Class FindTests

    Private Function Found(ByVal f As Form_CodeFinder, ByVal master As Integer, ByVal text As String) As String()
        f.cmbMaster.SelectedIndex = master
        f.txtFind.Text = text
        CallPrivate(f, "btnFind_Click", f.btnFind, EventArgs.Empty)
        Dim codes(f.lsvCode.Items.Count - 1) As String
        For i As Integer = 0 To f.lsvCode.Items.Count - 1
            codes(i) = f.lsvCode.Items(i).Text
        Next
        Return codes
    End Function

    <Fact>
    Public Sub RezeptFindTakesASingleMatchAndListsTheSamePatientsClaims()
        RezeptDispTests.OpenStubs("shaho.uke", "kokuho.uke")
        ' One match (高橋, claim 5) is taken at once; the leading zeros of a typed number do not count.
        ModuleMain.SansyoFlag = False
        ModuleMain.SrcMode = 1
        ModuleMain.SrcKarteNo = "0002002"
        ModuleMain.SrcRezeptNo = 0
        Dim f As New Form_RezeptFind
        f.Show()
        Assert.Equal(5, ModuleMain.SrcRezeptNo)

        ' The guide button's search (SansyoFlag) lists both of 山田's claims, found here by birth date,
        ' and the choice marks them for the reference mode.
        ModuleMain.SansyoFlag = True
        ModuleMain.SrcMode = 3
        ModuleMain.SrcBirth = "3550415"
        f = New Form_RezeptFind
        f.Show()
        Assert.Equal(2, f.lsvRezeptList.Items.Count)
        f.lsvRezeptList.Items(0).Selected = True
        CallPrivate(f, "btnSelect_Click", f.btnSelect, EventArgs.Empty)
        ModuleMain.SansyoFlag = False
        Assert.Equal(1, ModuleMain.SrcRezeptNo)
        Assert.Equal({"1", "0", "2", "0", "0"}, {ModuleMain.RezeptInfo(0, 33), ModuleMain.RezeptInfo(1, 33), ModuleMain.RezeptInfo(2, 33), ModuleMain.RezeptInfo(3, 33), ModuleMain.RezeptInfo(4, 33)})
        Assert.Equal(2, ModuleMain.SansyoCnt)
    End Sub

    <Fact>
    Public Sub TextSearchMarksTheShownClaimsMatchingRows()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke")
        Dim search As Action = Sub() CallPrivate(main, "mnuFindSearch_Click", main, EventArgs.Empty)
        ' Half-width and lower case find ロキソプロフェンＮａ錠 in the remarks, and nothing else.
        Assert.Empty(Answering(search, "ﾛｷｿﾌﾟﾛﾌｪﾝna"))
        Dim marked = main.lsvTekiyo.Items.Cast(Of ListViewItem)().Where(Function(r) r.BackColor = Drawing.Color.Plum).Select(Function(r) r.SubItems(5).Text)
        Assert.Equal({"ロキソプロフェンＮａ錠６０ｍｇ　３錠"}, marked)
        Assert.DoesNotContain(main.lsvSyobyo.Items.Cast(Of ListViewItem)(), Function(r) r.BackColor = Drawing.Color.Plum)
        Assert.Equal({"該当文字列は見つかりませんでした。"}, Answering(search, "インスリン", MsgBoxResult.Ok))
    End Sub

    <Fact>
    Public Sub CodeFinderFindsInTheMastersTheShownClaimLoaded()
        RezeptDispTests.OpenStubs("shaho.uke")
        Dim f As New Form_CodeFinder
        CallPrivate(f, "Form_CodeFinder_Load", f, EventArgs.Empty)
        Assert.Equal({"112007410", "112011310"}, Found(f, 0, "1120"))
        Assert.Equal({"610406079"}, Found(f, 1, "60mg"))
        Assert.Equal("1件見つかりました。", f.lblFindKensu.Text)
        f.Dispose()
    End Sub

    <Fact>
    Public Sub CodeFinderMatchesCodeStartNameAndKanaInTheChosenMaster()
        ModuleMain.MstSData = New String(,) {{"111000110", "初診料", "ｼｮｼﾝﾘｮｳ"}, {"112007410", "再診料", "ｻｲｼﾝﾘｮｳ"}, {"120000710", "外来管理加算", "ｶﾞｲﾗｲｶﾝﾘｶｻﾝ"}}
        ModuleMain.MstYData = New String(,) {{"610000001", "テスト錠１０ｍｇ", "ﾃｽﾄｼﾞｮｳ"}}
        Dim f As New Form_CodeFinder
        CallPrivate(f, "Form_CodeFinder_Load", f, EventArgs.Empty)

        Assert.Equal({"111000110", "112007410"}, Found(f, 0, "11"))      ' code start only, not "120000710"
        Assert.Equal({"112007410"}, Found(f, 0, "１１２"))               ' full-width digits
        Assert.Equal({"111000110", "112007410"}, Found(f, 0, "診料"))     ' name part
        Assert.Equal({"112007410"}, Found(f, 0, "さいしん"))             ' hiragana finds the kana name
        Assert.Equal({"610000001"}, Found(f, 1, "10mg"))                 ' half-width finds the full-width name
        Assert.Empty(Found(f, 1, "初診"))                                 ' only the chosen master
        Assert.Equal("該当するコードは見つかりませんでした。", f.lblFindKensu.Text)

        ' An empty text searches nothing and leaves the last result.
        Found(f, 0, "11")
        Assert.Equal(2, Found(f, 0, "  ").Length)

        ' A master not read yet keeps its first (1, 1) size.
        ModuleMain.MstZData = New String(1, 1) {}
        Assert.Empty(Found(f, 5, "1"))
        Assert.StartsWith("基本マスタが読み込まれていません", f.lblFindKensu.Text)
        f.Dispose()
    End Sub

End Class
