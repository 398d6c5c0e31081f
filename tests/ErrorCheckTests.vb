Imports ERezept2

''' <summary>
''' Error-check settings and the checks run on display, the error list, outside checking
''' results, on the stubs' claims (rezept/errorcheck.uke: claim 1 検査 一郎, claim 2 検査 二郎).
''' </summary>
Public Class ErrorCheckTests

    ''' <summary>Every check off, as a first start leaves them (after the main form's first load, which sets them).</summary>
    Private Shared Sub ChecksOff()
        ' ModuleMain's settings are shared by every test and keep the last test's values, so each
        ' test starts here. Clearing CheckFlag means the checks that need it stay silent until a
        ' test turns it on.
        ModuleMain.CheckFlag = 0 : ModuleMain.CheckHoken = 0 : ModuleMain.CheckKouhi = 0
        ModuleMain.CheckSyobyo = 0 : ModuleMain.CheckSyobyo2 = 0 : ModuleMain.CheckSyobyo3 = 0
        ModuleMain.CheckSyobyo4 = 0 : ModuleMain.CheckSyobyo4Tenki = 0
        ' The month settings stay at 1, a value the setup dialog's month boxes can hold.
        ModuleMain.CheckSyobyo5 = 0 : ModuleMain.CheckSyobyo5Month = 1 : ModuleMain.CheckSyobyo5Tenki = 0
        ModuleMain.CheckSyobyo6 = 0 : ModuleMain.CheckSyobyo6Month = 1 : ModuleMain.CheckSyobyo6Tenki = 0
        ModuleMain.CheckSyobyo6Str = "" : ModuleMain.CheckSyobyo6NotStr = ""
        ModuleMain.CheckSyobyo7 = 0 : ModuleMain.CheckSyobyo8 = 0
        ModuleMain.CheckSyobyo9 = 0 : ModuleMain.CheckSyobyo9Gairai = 0 : ModuleMain.CheckSyobyo9Nyuin = 0
        ' The flag is kept as text; "1" gives claim 1 five names for check 9, and "0" leaves it
        ' under a limit of 5.
        ModuleMain.CheckSyobyo9SOFlag = "1"
        ModuleMain.CheckCode = 0 : ModuleMain.CheckTatekei = 0 : ModuleMain.CheckComment = 0
        ' Outside checking is switched off so its results do not mix into the error tests.
        ModuleMain.SpecialTenkenSystem = 0 : ModuleMain.SpecialTenkenFilePath = ""
    End Sub

    ''' <summary>Shows claim n the way typing its number and Enter does.</summary>
    Private Shared Function ShowClaim(main As Form_Main, n As Integer) As String()
        ' The error list is read only after JumpTo has shown the claim, so it holds that display's
        ' checks.
        RezeptDispTests.JumpTo(main, n)
        ' Sub item 4 of each error row holds the message text that the assertions compare.
        Return main.lsvError.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(4).Text).ToArray()
    End Function

    <Fact>
    Public Sub SetupDialogShowsTheSettingsAndOkStoresThem()
        ChecksOff()
        ' The values reach different kinds of control: 2 selects the 疑い button, 3 and 20 go into
        ' number boxes, and the words go into a text box.
        ModuleMain.CheckSyobyo4 = 2
        ModuleMain.CheckSyobyo6Month = 3
        ModuleMain.CheckSyobyo6Str = "感冒"
        ModuleMain.CheckSyobyo9Nyuin = 20
        Using dlg As New Form_ErrorCheckSetup
            CallPrivate(dlg, "Form_ErrorCheckSetup_Load", dlg, EventArgs.Empty)
            Assert.True(dlg.chkSyobyo4.Checked)
            Assert.True(dlg.rdiSyobyo4Utagai.Checked)
            Assert.Equal(3D, dlg.nudSyobyo6Month.Value)
            Assert.Equal("感冒", dlg.txtSyobyo6Str.Text)
            Assert.Equal(20D, dlg.nudSyobyo9Nyuin.Value)

            ' Switching to the exact button while the box stays checked must store 1 rather than
            ' 2.
            dlg.rdiSyobyo4Kanzen.Checked = True
            dlg.chkTatekei.Checked = True
            dlg.nudSyobyo9Nyuin.Value = 12
            dlg.chkSyobyo9SOFlag.Checked = False
            CallPrivate(dlg, "btnOK_Click", dlg.btnOK, EventArgs.Empty)
        End Using
        ' OK both stores the edited boxes and sets CheckFlag, which the remaining asserts confirm.
        Assert.Equal(1, ModuleMain.CheckFlag)
        Assert.Equal(1, ModuleMain.CheckSyobyo4)
        Assert.Equal(1, ModuleMain.CheckTatekei)
        Assert.Equal(12, ModuleMain.CheckSyobyo9Nyuin)
        ' The unchecked box stores 0, compared here as the text "0".
        Assert.Equal("0", ModuleMain.CheckSyobyo9SOFlag)
    End Sub

    <Fact>
    Public Sub SetupDialogCancelLeavesTheSettings()
        ChecksOff()
        Using dlg As New Form_ErrorCheckSetup
            CallPrivate(dlg, "Form_ErrorCheckSetup_Load", dlg, EventArgs.Empty)
            dlg.chkSyobyo4.Checked = True
            ' A change followed by Cancel must leave CheckFlag at ChecksOff's 0 and CheckSyobyo4
            ' at 0.
            CallPrivate(dlg, "btnCancel_Click", dlg.btnCancel, EventArgs.Empty)
        End Using
        Assert.Equal(0, ModuleMain.CheckFlag)
        Assert.Equal(0, ModuleMain.CheckSyobyo4)
    End Sub

    <Fact>
    Public Sub ShowingAClaimWithChecksOnFillsTheErrorListAndAnErrorRowScrollsTheRemarks()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("errorcheck.uke")
        ChecksOff()
        ' With CheckFlag on, five checks run together; each Contains below finds one check's
        ' message among the others.
        ModuleMain.CheckFlag = 1 : ModuleMain.CheckSyobyo = 1 : ModuleMain.CheckSyobyo3 = 1
        ModuleMain.CheckSyobyo4 = 1 : ModuleMain.CheckCode = 1 : ModuleMain.CheckTatekei = 1
        Dim errs() As String = ShowClaim(main, 1)

        Assert.Contains("初診算定で継続病名あり", errs)
        Assert.Contains("重複の可能性  急性上気道炎", errs)
        Assert.Contains("マスタにない(160999910)", errs)
        Assert.Contains("保険 ( 419 )", errs)
        ' A points mismatch on the insurer part also turns the insurer points label pink.
        Assert.Equal(System.Drawing.Color.Pink, main.lblHOSeikyuTen.BackColor)

        ' The code error row names section 60, item 02: the remarks list brings that row into view.
        main.mnuViewMemoranMask.Checked = True
        ' Turning the remarks mask on and letting the form redraw fills lsvTekiyo before the error
        ' row is selected.
        CallPrivate(main, "mnuViewMemoranMask_Click", main.btnDispMemoError, EventArgs.Empty)
        Application.DoEvents()
        ' Scrolling back to row 0 first ensures that any later scroll can only come from selecting
        ' the error row.
        main.lsvTekiyo.TopItem = main.lsvTekiyo.Items(0)
        Dim row As ListViewItem = main.lsvError.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(4).Text = "マスタにない(160999910)")
        row.Selected = True
        Dim items = main.lsvTekiyo.Items.Cast(Of ListViewItem)().ToList()
        Dim group60 As Integer = items.FindIndex(Function(i) i.SubItems(1).Text = "60")
        ' The search for 02 starts at the first section 60 row, so an 02 of an earlier section is
        ' not taken.
        Dim item02 As Integer = items.FindIndex(group60, Function(i) i.SubItems(2).Text = "02")
        Assert.True(main.lsvTekiyo.TopItem.Index > 0)
        ' Selecting the error row must leave the list scrolled down, with the section 60 item 02
        ' row inside the visible area.
        Assert.True(main.lsvTekiyo.ClientRectangle.Contains(items(item02).Bounds.Location))
    End Sub

    <Fact>
    Public Sub DuplicateDiseaseChecksByCodeAndByTextWithOrWithoutUtagai()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("errorcheck.uke")
        ChecksOff()
        ModuleMain.CheckSyobyo4 = 1
        ' The checks after display run only with CheckFlag set.
        Assert.DoesNotContain("重複の可能性  急性上気道炎", ShowClaim(main, 1))

        ModuleMain.CheckFlag = 1
        ' Exact text matches the repeated 急性上気道炎 but not 肺炎の疑い, and the code message is absent
        ' because CheckCode is off.
        Dim exact() As String = ShowClaim(main, 1)
        Assert.Contains("重複の可能性  急性上気道炎", exact)
        Assert.DoesNotContain("重複の可能性  肺炎の疑い", exact)
        Assert.DoesNotContain("マスタにない(160999910)", exact)

        ModuleMain.CheckSyobyo4 = 2
        ' Ignoring 疑い adds the 肺炎の疑い pair, and the newest row is labelled 傷病名 in column 1.
        Assert.Contains("重複の可能性  肺炎の疑い", ShowClaim(main, 1))
        Assert.Equal("傷病名", main.lsvError.Items.Cast(Of ListViewItem)().Last().SubItems(1).Text)

        ModuleMain.CheckSyobyo4 = 0
        ModuleMain.CheckSyobyo3 = 1
        ' The code-based check finds two duplicate pairs, and its rows carry the label 傷病ｺｰﾄﾞ.
        Dim byCode() As String = ShowClaim(main, 1)
        Assert.Equal(2, byCode.Count(Function(t) t.StartsWith("重複の可能性")))
        Assert.Equal("傷病ｺｰﾄﾞ", main.lsvError.Items.Cast(Of ListViewItem)().Last().SubItems(1).Text)
    End Sub

    <Fact>
    Public Sub FirstVisitChecksAgainstTheOtherClaimsOfThePatient()
        ' Claims are numbered across both files in load order, so errorcheck.uke's claims follow
        ' shaho.uke's three.
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke", "errorcheck.uke")
        ChecksOff()
        ModuleMain.CheckFlag = 1 : ModuleMain.CheckSyobyo = 1 : ModuleMain.CheckSyobyo2 = 1
        ' shaho.uke: 1 山田 first visit, 3 山田 again that month; errorcheck.uke: 4 検査 一郎, 5 検査 二郎.
        Assert.Empty(ShowClaim(main, 1))
        ' Whole arrays are compared, so both the messages and their order are fixed for each
        ' claim.
        Assert.Equal({"傷病と初再診不一致のためコメント必要"}, ShowClaim(main, 3))
        Assert.Equal({"初診算定で継続病名あり"}, ShowClaim(main, 4))
        Assert.Equal({"傷病名の記載漏れ", "初診料漏れの可能性"}, ShowClaim(main, 5))
    End Sub

    <Fact>
    Public Sub PointsCrossCheckAndInsurerNumberFireOnlyOnTheWrongClaim()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("errorcheck.uke")
        ChecksOff()
        ' Only the points cross-check and the insurer number check run here.
        ModuleMain.CheckFlag = 1 : ModuleMain.CheckTatekei = 1 : ModuleMain.CheckHoken = 1

        Assert.Equal({"保険者番号の誤り", "保険 ( 419 )"}, ShowClaim(main, 1))
        Assert.Empty(ShowClaim(main, 2))
        ' Showing claim 2 after claim 1 must clear the pink that claim 1 left on the label.
        Assert.NotEqual(System.Drawing.Color.Pink, main.lblHOSeikyuTen.BackColor)
    End Sub

    <Fact>
    Public Sub ForgottenDiseaseChecksByMonthsAndByWords()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("errorcheck.uke")
        ChecksOff()
        ModuleMain.CheckFlag = 1 : ModuleMain.CheckSyobyo5 = 1 : ModuleMain.CheckSyobyo5Month = 1
        ' 肺炎の疑い began in the claim month, so not one month before it.
        Assert.Empty(ShowClaim(main, 1))

        ' Zero months counts a 疑い name begun in the claim month, giving one message with its
        ' number, name and start date.
        ModuleMain.CheckSyobyo5Month = 0
        Assert.Equal({"疑い病名消し忘れの可能性(( 5) 肺炎の疑い)(診療開始日:R 8. 6.10)"}, ShowClaim(main, 1))

        ModuleMain.CheckSyobyo5 = 0
        ModuleMain.CheckSyobyo6 = 1 : ModuleMain.CheckSyobyo6Month = 0
        ' Check 6 takes names holding any of the space-separated words and none of the excluded
        ' ones, so 肺炎 matches while 肺炎の疑い is excluded by 疑い.
        ModuleMain.CheckSyobyo6Str = "肺炎 湿疹" : ModuleMain.CheckSyobyo6NotStr = "疑い"
        Assert.Equal({"病名消し忘れの可能性(( 4) 肺炎)(診療開始日:R 8. 6.10)"}, ShowClaim(main, 1))
    End Sub

    <Fact>
    Public Sub ManyDiseasesCountWithOrWithoutUtagai()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("errorcheck.uke")
        ChecksOff()
        ' CheckFlag is still 0 from ChecksOff, yet this check reports a message, unlike the
        ' duplicate check in the test above.
        ModuleMain.CheckSyobyo9 = 1 : ModuleMain.CheckSyobyo9Gairai = 5
        Assert.Equal({"病名の多いレセプトです(5件)"}, ShowClaim(main, 1))

        ModuleMain.CheckSyobyo9SOFlag = "0"
        Assert.Empty(ShowClaim(main, 1))
    End Sub

    <Fact>
    Public Sub ErrorListIsRebuiltForEachClaimTheListWalks()
        ' File > error list walks the claims and writes each one's error list as shown.
        Dim main As Form_Main = RezeptDispTests.OpenStubs("errorcheck.uke")
        ChecksOff()
        ' The same form shows claim 2 after claim 1, and claim 2's list holds only its own
        ' message, so each display starts from an empty list.
        ModuleMain.CheckFlag = 1 : ModuleMain.CheckCode = 1 : ModuleMain.CheckSyobyo = 1
        Assert.Contains("マスタにない(160999910)", ShowClaim(main, 1))
        Assert.Equal({"傷病名の記載漏れ"}, ShowClaim(main, 2))
    End Sub

    <Fact>
    Public Sub OutsideCheckingResultsShowForTheMatchingClaimOnly()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke", "kokuho.uke")
        ChecksOff()
        ModuleMain.SpecialTenkenSystem = 1
        ModuleMain.SpecialTenkenFilePath = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "tenken", "TenkenKekka.csv")
        ' TenkenKekkaUseCheck makes the File menu item available once outside checking is on and a
        ' result file is set.
        CallPrivate(main, "TenkenKekkaUseCheck")
        Assert.True(main.mnuFileTenkenKekkaOpen.Available)
        ModuleMain.SpecialTenkenKekkaAreaDisplay = 1
        ' With the area display on, TenkenKekkaRead shows the panel, and the result file gives it
        ' five columns.
        CallPrivate(main, "TenkenKekkaRead", 0)
        Assert.True(main.pnlTenkenKekkaArea.Visible)
        Assert.Equal(5, main.lsvTenkenKekka.Columns.Count)

        ShowClaim(main, 1)
        Assert.Equal({"1001", "山田　太郎", "4101", "要確認", "初診料算定時の継続病名を確認"}, main.lsvTenkenKekka.Items(0).SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(x) x.Text).ToArray())
        ' A claim with a result row turns the panel LightSalmon, and claim 2 then shows no rows.
        Assert.Equal(System.Drawing.Color.LightSalmon, main.pnlTenkenKekkaMain.BackColor)
        ShowClaim(main, 2)
        Assert.Equal(0, main.lsvTenkenKekka.Items.Count)
        ' 佐藤's 国保 inpatient claim: the 社保 row with the same chart number stays out.
        ShowClaim(main, 4)
        ' Single also proves that exactly one row was matched for 佐藤.
        Assert.Equal("4205", main.lsvTenkenKekka.Items.Cast(Of ListViewItem)().Single().SubItems(2).Text)

        ' The panel's button (and View menu item) hides it to its title bar and shows it again.
        CallPrivate(main, "btnTenkenKekkaAreaDisplay_Click", main.btnTenkenKekkaDisplay, EventArgs.Empty)
        Assert.Equal(26, main.pnlTenkenKekkaArea.Height)
        Assert.Equal("表示", main.btnTenkenKekkaDisplay.Text)
        CallPrivate(main, "btnTenkenKekkaAreaDisplay_Click", main.btnTenkenKekkaDisplay, EventArgs.Empty)
        ' The second click restores the stored SpecialTenkenKekkaHeight rather than a fixed size,
        ' and the View menu item is checked again.
        Assert.Equal(ModuleMain.SpecialTenkenKekkaHeight, main.pnlTenkenKekkaArea.Height)
        Assert.True(main.mnuViewTenkenKekka.Checked)
        ' The outside checking settings are reset here because ModuleMain outlives this test.
        ModuleMain.SpecialTenkenSystem = 0 : ModuleMain.SpecialTenkenFilePath = ""
    End Sub

End Class
