Imports ERezept2

''' <summary>
''' Reading and showing the stubs' claim files: the claims are read the way File > open
''' reads them, with the stubs' masters registered for 2026/06 as Tools > master setup leaves them.
''' </summary>
Public Class RezeptDispTests

    ''' <summary>
    ''' The stub claim files, masters and the CSV used as a bad file all sit under the test output
    ''' folder.
    ''' </summary>
    Private Shared ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>The master list as btnClose_Click leaves it for the one registered month.</summary>
    Friend Shared Sub RegisterStubMasters()
        ' The stub masters folder is stored with a trailing backslash.
        ModuleMain.MasterFolder = Path.Combine(Dir, "master") & "\"
        ModuleMain.MasterUseType = 1
        ' MasterFile is sized (1, 8), two rows of nine, but only row 0's first eight cells are
        ' filled. They hold the month value 50806, then the S, Y, T, C, B, Z and K master file
        ' names.
        ModuleMain.MasterFile = New String(1, 8) {}
        Dim row() As String = {"50806", "202606_S.csv", "202606_Y.csv", "202606_T.csv", "202606_C.csv", "202606_B.txt", "202606_Z.txt", "202606_K.csv"}
        For i As Integer = 0 To 7
            ModuleMain.MasterFile(0, i) = row(i)
        Next
        ' Emptying the month and every master path leaves nothing loaded by an earlier test in the
        ' shared module.
        ModuleMain.MstNenGetu = ""
        ModuleMain.MstSPath = ""
        ModuleMain.MstYPath = ""
        ModuleMain.MstTPath = ""
        ModuleMain.MstCPath = ""
        ModuleMain.MstBPath = ""
        ModuleMain.MstZPath = ""
        ModuleMain.MstKPath = ""
    End Sub

    ''' <summary>Reads the claim files (and coding files) as mnuFileRezeptOpen_Click joins them.</summary>
    Friend Shared Function OpenStubs(ParamArray names() As String) As Form_Main
        ' MainForm gives the form the tests share, so every view toggle an earlier test may have
        ' left on is reset before reading.
        Dim main As Form_Main = MainForm()
        RegisterStubMasters()
        main.btnDPCCoding.Checked = False
        main.mnuDPCCoding.Checked = False
        main.mnuViewJyuran.Checked = False
        main.btnJyuran.Checked = False
        main.mnuViewHoubetu.Checked = False
        main.mnuViewTRanChange.Checked = False
        main.rdiTChangeTensu.Checked = True
        Dim uke As New List(Of String), dpc As New List(Of String)
        For Each n As String In names
            ' Names ending in .dpc are coding files and all others are claim files. Both kinds are
            ' looked up in the rezept folder.
            If n.EndsWith(".dpc") Then dpc.Add(Path.Combine(Dir, "rezept", n)) Else uke.Add(Path.Combine(Dir, "rezept", n))
        Next
        ' Coding files are read before the claim files, and their read must succeed.
        If dpc.Count <> 0 Then Assert.True(CBool(CallPrivate(main, "ReadCodingFile", dpc.ToArray(), 1)))
        ' All claim files are read in one call, in the order given, so that order fixes the claim
        ' numbers.
        CallPrivate(main, "ReadRezeptFile", uke.ToArray(), 1)
        Return main
    End Function

    ''' <summary>
    ''' Each row becomes its subitem texts, each followed by "|". A fragment such as
    ''' "|IY|code|name|" therefore matches only whole column values.
    ''' </summary>
    Private Shared Function Rows(list As ListView) As List(Of String)
        Dim l As New List(Of String)
        For Each it As ListViewItem In list.Items
            Dim s As String = ""
            For Each si As ListViewItem.ListViewSubItem In it.SubItems
                s &= si.Text & "|"
            Next
            l.Add(s)
        Next
        Return l
    End Function

    ''' <summary>
    ''' Typing the number and sending Enter (character 13) to the key handler moves to a claim the
    ''' way a user does.
    ''' </summary>
    Friend Shared Sub JumpTo(main As Form_Main, no As Integer)
        main.txtDispRezeptNow.Text = CStr(no)
        CallPrivate(main, "txtDispRezeptNow_KeyPress", main.txtDispRezeptNow, New KeyPressEventArgs(ChrW(13)))
    End Sub

    <Fact>
    Public Sub OpenReadsCodingAndBothClaimFiles()
        ' kokuho.uke is named first here, so claim 1, whose name is checked below, is that file's
        ' first claim. The other tests name shaho.uke first.
        Dim main As Form_Main = OpenStubs("kokuho.dpc", "kokuho.uke", "shaho.uke")
        Assert.Equal(1, ModuleMain.CodingMax)
        Assert.Equal(5, ModuleMain.RezeptMax)
        ' Two IR lines of different kinds, totals of both GO lines.
        Assert.StartsWith("令和　８年　７月［社保・国保］全件：5件 / 32219点 - 県番[13] 医コ[1234567] テスト総合病院", main.Text)
        Assert.Equal("佐藤　一郎", main.lblName.Text)
    End Sub

    <Fact>
    Public Sub NotAClaimOrCodingFileIsRefusedAndAClaimFileOpensAfterIt()
        Dim main As Form_Main = OpenStubs("kokuho.uke")
        Dim bad As String = Path.Combine(Path.GetTempPath(), "bad.uke")
        ' A CSV copied under a .uke name shows that the check looks at the content, not the
        ' extension.
        File.Copy(Path.Combine(Dir, "DPC2026B.csv"), bad, True)
        Dim open As Action = Sub() CallPrivate(main, "mnuFileRezeptOpen_Click", main, EventArgs.Empty)
        Assert.Contains("は正しいレセプトファイルではありません。", Answering(open, bad, MsgBoxResult.Ok).Single())
        Assert.Equal("", main.stsStatusStr.Text)
        ' A good file needs only the file name as an answer, since no message is shown.
        Answering(open, Path.Combine(Dir, "rezept", "shaho.uke"))
        ' Three claims means shaho.uke replaced the earlier read instead of adding to it.
        Assert.Equal(3, ModuleMain.RezeptMax)
        Assert.Equal("山田　太郎", main.lblName.Text)
        ' A coding file that is not one stops the read before its claim file.
        Dim badDpc As String = Path.Combine(Path.GetTempPath(), "bad.dpc")
        File.Copy(Path.Combine(Dir, "DPC2026B.csv"), badDpc, True)
        ' Two quoted names separated by a space choose both files in one answer.
        Dim both As String = """" & badDpc & """ """ & Path.Combine(Dir, "rezept", "kokuho.uke") & """"
        Assert.Contains("は正しいDPCコーディングファイルではありません。", Answering(open, both, MsgBoxResult.Ok).Single())
        ' The count stays at 3 because the refused coding file stops the read before kokuho.uke,
        ' and the claims already loaded are kept.
        Assert.Equal(3, ModuleMain.RezeptMax)
        Assert.Equal("", main.stsStatusStr.Text)
    End Sub

    <Fact>
    Public Sub OutpatientClaimShowsHeaderDiseasesRemarksAndPoints()
        Dim main As Form_Main = OpenStubs("shaho.uke")
        Assert.Equal("山田　太郎", main.lblName.Text)
        Assert.Equal("１医科 １社 １単独 ２本外", Trim(main.lblRezeptSyubetu.Text))
        Assert.Equal("06130012", main.lblHokenNo.Text)
        Assert.Equal("診療科（内科）", main.lblSinryouKa.Text)
        Assert.Equal("５４６", main.lblHOSeikyuTen.Text)
        Assert.True(main.pnlTGairai.Visible)
        ' The label shows points, count and total: 75 × 1 = 75.
        Assert.Equal("    75 ×    1 回      75", main.lblG120HO.Text)
        Dim sy = Rows(main.lsvSyobyo)
        Assert.Equal(2, sy.Count)
        Assert.Contains("( 1) 急性上気道炎 (主)", sy(0))
        Assert.Contains("( 2) 肺炎の疑い", sy(1))
        Dim tk = Rows(main.lsvTekiyo)
        Assert.Contains(tk, Function(r) r.Contains("|IY|610406079|ロキソプロフェンＮａ錠６０ｍｇ　３錠|"))
        Assert.Contains(tk, Function(r) r.Contains("|CO|830000001|検査の理由：発熱のため|"))
    End Sub

    <Fact>
    Public Sub InpatientClaimShowsPublicPayerWardAndMeals()
        Dim main As Form_Main = OpenStubs("shaho.uke")
        JumpTo(main, 2)
        Assert.Equal("鈴木　花子", main.lblName.Text)
        Assert.True(main.pnlTNyuin.Visible)
        Assert.Equal("54136015", main.lblKouhi1No.Text)
        Assert.Equal("１７３８９", main.lblK1SeikyuTen.Text)
        Assert.Equal("３０", main.lblHOSyokujiKai.Text)
        ' Ten days at 1688 points: 1688 × 10 = 16880.
        Assert.Equal("  1688 ×   10 日   16880", main.lblN9031HO.Text)
        ' Meal code 197000110 is the first standard, its extra 197000470 the second row.
        Assert.Equal("基準Ⅰ", main.lblSyokuKijyun.Text)
        Assert.Equal("  670 円×  30 回", main.lblN970A1.Text)
        Assert.Equal("   76 円×  30 回", main.lblN970A2.Text)
        ' A ward code is not in the S master and is named from the K master.
        Assert.Contains(Rows(main.lsvTekiyo), Function(r) r.Contains("|190600110|病棟（一般病棟）|"))
        ' SJ / NI rows enable the daily totals button.
        Assert.True(main.btnSyokiNikkei.Enabled)
        ' With product text on the material, section 33's 3 lines still list their days once each,
        ' with or without the law-category bar.
        Dim text As String = File.ReadAllText(Path.Combine(Dir, "rezept", "shaho.uke"))
        ' The copy differs only in the text field of the section 33 material line. It is written
        ' beside the stubs so OpenStubs can find it.
        File.WriteAllText(Path.Combine(Dir, "rezept", "material.uke"), text.Replace("TO,33,2,710020000,1,6,3,,,,,", "TO,33,2,710020000,1,6,3,,,,ＳＰＯ２センサー,"))
        main = OpenStubs("material.uke")
        JumpTo(main, 2)
        ' Counting rows that carry the day list "1(1)・2(1)・3(1)" shows whether a day list is
        ' repeated.
        Dim dayRows As Func(Of Integer) = Function() Rows(main.lsvTekiyo).Where(Function(r) r.Contains(" 1( 1)・ 2( 1)・ 3( 1)日")).Count()
        Assert.Equal(3, dayRows())
        CallPrivate(main, "mnuViewHoubetu_Click", main, EventArgs.Empty)
        Assert.Equal(3, dayRows())
        ' The second toggle restores the law-category bar for later tests on the shared form.
        CallPrivate(main, "mnuViewHoubetu_Click", main, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub PrevNextJumpAndDetailCombo()
        Dim main As Form_Main = OpenStubs("shaho.uke", "kokuho.uke")
        Assert.Equal(1, ModuleMain.DispRezeptNo)
        CallPrivate(main, "btnDispRezeptNext_Click", main, EventArgs.Empty)
        Assert.Equal("鈴木　花子", main.lblName.Text)
        Assert.Equal("医科入院", main.cmbDispMeisai.Text)
        Assert.False(main.cmbDispMeisai.Enabled)
        CallPrivate(main, "btnDispRezeptBack_Click", main, EventArgs.Empty)
        Assert.Equal("山田　太郎", main.lblName.Text)
        ' Out-of-range numbers are clamped to the first and the last claim.
        JumpTo(main, 99)
        Assert.Equal("5", main.txtDispRezeptNow.Text)
        Assert.Equal("高橋　次郎", main.lblName.Text)
        JumpTo(main, 0)
        Assert.Equal("1", main.txtDispRezeptNow.Text)
        Assert.Equal(1, ModuleMain.DispRezeptNo)
    End Sub

    <Fact>
    Public Sub CrossMonthToggleNumbersClaimsOfTheBillingMonth()
        Dim main As Form_Main = OpenStubs("shaho.uke")
        CallPrivate(main, "mnuViewJyuran_Click", main, EventArgs.Empty)
        Assert.True(main.btnJyuran.Checked)
        Assert.Equal(3, ModuleMain.JyuranCnt)
        ' The status bar counts claims of the billing month: the first of the 3 in shaho.uke.
        Assert.Equal("縦覧 ( 1 / 3 件 )", main.stsStatusStr.Text)
        CallPrivate(main, "mnuViewJyuran_Click", main, EventArgs.Empty)
        Assert.False(main.btnJyuran.Checked)
        Assert.Equal("", main.stsStatusStr.Text)
    End Sub

    <Fact>
    Public Sub ViewOptionsMaskPanelsSwitchLeftPanelAndHideLawCategories()
        Dim main As Form_Main = OpenStubs("shaho.uke")
        Dim before As Boolean = main.pnlRyoyoKyuhu.Visible
        CallPrivate(main, "mnuViewRyoyoKyuhuranMask_Click", main, EventArgs.Empty)
        Assert.NotEqual(before, main.pnlRyoyoKyuhu.Visible)
        CallPrivate(main, "mnuViewRyoyoKyuhuranMask_Click", main, EventArgs.Empty)
        Assert.Equal(before, main.pnlRyoyoKyuhu.Visible)

        CallPrivate(main, "mnuViewTRanChange_Click", main, EventArgs.Empty)
        Assert.True(main.pnlTSyobyo.Visible)
        Assert.False(main.pnlTGairai.Visible)
        CallPrivate(main, "mnuViewTRanChange_Click", main, EventArgs.Empty)
        Assert.True(main.pnlTGairai.Visible)

        Dim guide As Boolean = main.pnlFunctionGuide.Visible
        CallPrivate(main, "mnuViewFunctionGuide_Click", main, EventArgs.Empty)
        Assert.NotEqual(guide, main.pnlFunctionGuide.Visible)
        CallPrivate(main, "mnuViewFunctionGuide_Click", main, EventArgs.Empty)

        ' Remarks-column option: the claim-code column opens and closes again.
        CallPrivate(main, "mnuViewTRanRezeCode_Click", main, EventArgs.Empty)
        ' The claim-code column opens at 72 pixels and closes back to 0.
        Assert.Equal(72, main.lsvTekiyo.Columns(4).Width)
        CallPrivate(main, "mnuViewTRanRezeCode_Click", main, EventArgs.Empty)
        Assert.Equal(0, main.lsvTekiyo.Columns(4).Width)

        ' With the law-category bar shown, turning 11/12 off drops the first and revisit rows.
        CallPrivate(main, "mnuViewHoubetu_Click", main, EventArgs.Empty)
        Assert.Contains(Rows(main.lsvTekiyo), Function(r) r.Contains("|111000110|"))
        ' With 11 off, the 111000110 row disappears while the 160000310 row stays.
        CallPrivate(main, "tsbDisp11_Click", main, EventArgs.Empty)
        Assert.DoesNotContain(Rows(main.lsvTekiyo), Function(r) r.Contains("|111000110|"))
        Assert.Contains(Rows(main.lsvTekiyo), Function(r) r.Contains("|160000310|"))
        CallPrivate(main, "tsbDisp11_Click", main, EventArgs.Empty)
        CallPrivate(main, "mnuViewHoubetu_Click", main, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub DpcCodingButtonAddsTheCodingRowsAndDiagnosisGroup()
        Dim main As Form_Main = OpenStubs("kokuho.uke")
        Assert.DoesNotContain(Rows(main.lsvTekiyo), Function(r) r.Contains("＜DPCコーディングデータ＞"))
        Assert.Equal("040080x099x0xx", main.lblDPCBunruiBango.Text)
        Assert.StartsWith("肺炎等", main.lblDPCSindangunBunrui.Text)
        Assert.Equal("２ 軽　快", main.lblDPCTenki.Text)
        ' The coding rows appear only after the button, and the second click puts the view back.
        CallPrivate(main, "btnDPCCoding_Click", main, EventArgs.Empty)
        Dim tk = Rows(main.lsvTekiyo)
        Assert.Contains(tk, Function(r) r.Contains("＜DPCコーディングデータ＞"))
        Assert.Contains(tk, Function(r) r.Contains("|90|01|||（令和　８年　６月　５日）|"))
        Assert.Contains(tk, Function(r) r.Contains("|SI|190117710|急性期一般入院料１|"))
        CallPrivate(main, "btnDPCCoding_Click", main, EventArgs.Empty)
    End Sub

    <Fact>
    Public Sub ClaimCodesViewMasksPersonalDataAndShowsTheCodingFile()
        Dim main As Form_Main = OpenStubs("kokuho.dpc", "kokuho.uke")
        ' Form_RezeptCode is told which detail to show through the shared DispMeisaiNo.
        ModuleMain.DispMeisaiNo = main.cmbDispMeisai.SelectedIndex
        Using f As New Form_RezeptCode()
            f.Show()
            Dim lines() As String = f.rtbRezeptCode.Lines
            ' On opening, the RE line shows a different name and the HO line shows zeroed digits.
            ' The claim's own name appears only after the display option below.
            Assert.StartsWith("RE,1,1111,202606,レセ電　太郎,1,", lines(0))
            Assert.StartsWith("HO,  000000,ＡＢＣＤ,0123-4567,", lines(1))
            Assert.Contains("CD,20260605,90,1,1,190117710,,1,,1,", f.rtbRezeptCode.Text)
            f.rdiRezeptCodeDisp.Checked = True
            CallPrivate(f, "rdiRezeptCodeUnDisp_click", f, EventArgs.Empty)
            Assert.StartsWith("RE,1,1111,202606,佐藤　一郎,", f.rtbRezeptCode.Lines(0))
            f.rdiContentsCoding.Checked = True
            CallPrivate(f, "rdiContentsRezept_Click", f, EventArgs.Empty)
            ' The coding content has six non-empty lines: the RE line first and the coding detail
            ' at index 5.
            Assert.Equal(6, f.rtbRezeptCode.Lines.Count(Function(l) l <> ""))
            Assert.StartsWith("RE,1,1111,202606,佐藤　一郎,", f.rtbRezeptCode.Lines(0))
            Assert.StartsWith("CD,20260605,33,1,2,620008501,", f.rtbRezeptCode.Lines(5))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub BurdenGuideOpensAgainAfterItsWindowWasClosed()
        Dim main As Form_Main = MainForm()
        CallPrivate(main, "mnuViewHutanGuide_Click", main, EventArgs.Empty)
        Dim guide As Form = Application.OpenForms.OfType(Of Form_HutanKubunGuide)().First()
        Assert.True(guide.Visible)
        ' The window's close box closes (and disposes) the form instead of hiding it.
        guide.Close()
        ' Closing disposes the form, and DoEvents lets the close finish, so the second menu click
        ' has to build a new guide window.
        Application.DoEvents()
        CallPrivate(main, "mnuViewHutanGuide_Click", main, EventArgs.Empty)
        Dim again As Form = Application.OpenForms.OfType(Of Form_HutanKubunGuide)().First()
        Assert.True(again.Visible)
        again.Close()
    End Sub

End Class
