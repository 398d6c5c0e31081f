Imports ERezept2

''' <summary>
''' J9 error-check settings and the checks run on display, J30 error list, J33 outside checking
''' results, on the stubs' claims (rezept/errorcheck.uke: claim 1 検査 一郎, claim 2 検査 二郎).
''' </summary>
Public Class ErrorCheckTests

    ''' <summary>Every check off, as a first start leaves them.</summary>
    Private Shared Sub ChecksOff()
        ModuleMain.CheckFlag = 0 : ModuleMain.CheckHoken = 0 : ModuleMain.CheckKouhi = 0
        ModuleMain.CheckSyobyo = 0 : ModuleMain.CheckSyobyo2 = 0 : ModuleMain.CheckSyobyo3 = 0
        ModuleMain.CheckSyobyo4 = 0 : ModuleMain.CheckSyobyo4Tenki = 0
        ModuleMain.CheckSyobyo5 = 0 : ModuleMain.CheckSyobyo5Month = 1 : ModuleMain.CheckSyobyo5Tenki = 0
        ModuleMain.CheckSyobyo6 = 0 : ModuleMain.CheckSyobyo6Month = 1 : ModuleMain.CheckSyobyo6Tenki = 0
        ModuleMain.CheckSyobyo6Str = "" : ModuleMain.CheckSyobyo6NotStr = ""
        ModuleMain.CheckSyobyo7 = 0 : ModuleMain.CheckSyobyo8 = 0
        ModuleMain.CheckSyobyo9 = 0 : ModuleMain.CheckSyobyo9Gairai = 0 : ModuleMain.CheckSyobyo9Nyuin = 0
        ModuleMain.CheckSyobyo9SOFlag = "1"
        ModuleMain.CheckCode = 0 : ModuleMain.CheckTatekei = 0 : ModuleMain.CheckComment = 0
        ModuleMain.SpecialTenkenSystem = 0 : ModuleMain.SpecialTenkenFilePath = ""
    End Sub

    ''' <summary>Shows claim n the way typing its number and Enter does.</summary>
    Private Shared Function ShowClaim(main As Form_Main, n As Integer) As String()
        main.txtDispRezeptNow.Text = CStr(n)
        CallPrivate(main, "txtDispRezeptNow_KeyPress", main.txtDispRezeptNow, New KeyPressEventArgs(ChrW(13)))
        Return main.lsvError.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(4).Text).ToArray()
    End Function

    <Fact>
    Public Sub SetupDialogShowsTheSettingsAndOkStoresThem()
        ChecksOff()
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

            dlg.rdiSyobyo4Kanzen.Checked = True
            dlg.chkTatekei.Checked = True
            dlg.nudSyobyo9Nyuin.Value = 12
            dlg.chkSyobyo9SOFlag.Checked = False
            CallPrivate(dlg, "btnOK_Click", dlg.btnOK, EventArgs.Empty)
        End Using
        Assert.Equal(1, ModuleMain.CheckFlag)
        Assert.Equal(1, ModuleMain.CheckSyobyo4)
        Assert.Equal(1, ModuleMain.CheckTatekei)
        Assert.Equal(12, ModuleMain.CheckSyobyo9Nyuin)
        Assert.Equal("0", ModuleMain.CheckSyobyo9SOFlag)
    End Sub

    <Fact>
    Public Sub SetupDialogCancelLeavesTheSettings()
        ChecksOff()
        Using dlg As New Form_ErrorCheckSetup
            CallPrivate(dlg, "Form_ErrorCheckSetup_Load", dlg, EventArgs.Empty)
            dlg.chkSyobyo4.Checked = True
            CallPrivate(dlg, "btnCancel_Click", dlg.btnCancel, EventArgs.Empty)
        End Using
        Assert.Equal(0, ModuleMain.CheckFlag)
        Assert.Equal(0, ModuleMain.CheckSyobyo4)
    End Sub

    <Fact>
    Public Sub ShowingAClaimWithChecksOnFillsTheErrorListAndAnErrorRowScrollsTheRemarks()
        ChecksOff()
        ModuleMain.CheckFlag = 1 : ModuleMain.CheckSyobyo = 1 : ModuleMain.CheckSyobyo3 = 1
        ModuleMain.CheckSyobyo4 = 1 : ModuleMain.CheckCode = 1 : ModuleMain.CheckTatekei = 1
        Dim main As Form_Main = RezeptDispTests.OpenStubs("errorcheck.uke")
        Dim errs() As String = ShowClaim(main, 1)

        Assert.Contains("初診算定で継続病名あり", errs)
        Assert.Contains("重複の可能性  急性上気道炎", errs)
        Assert.Contains("マスタにない(160999910)", errs)
        Assert.Contains("保険 ( 419 )", errs)
        Assert.Equal(System.Drawing.Color.Pink, main.lblHOSeikyuTen.BackColor)

        ' The code error row names section 60, item 02: the remarks list brings that row into view.
        main.mnuViewMemoranMask.Checked = True
        CallPrivate(main, "mnuViewMemoranMask_Click", main.btnDispMemoError, EventArgs.Empty)
        Application.DoEvents()
        main.lsvTekiyo.TopItem = main.lsvTekiyo.Items(0)
        Dim row As ListViewItem = main.lsvError.Items.Cast(Of ListViewItem)().First(Function(i) i.SubItems(4).Text = "マスタにない(160999910)")
        row.Selected = True
        Dim items = main.lsvTekiyo.Items.Cast(Of ListViewItem)().ToList()
        Dim group60 As Integer = items.FindIndex(Function(i) i.SubItems(1).Text = "60")
        Dim item02 As Integer = items.FindIndex(group60, Function(i) i.SubItems(2).Text = "02")
        Assert.True(main.lsvTekiyo.TopItem.Index > 0)
        Assert.True(main.lsvTekiyo.ClientRectangle.Contains(items(item02).Bounds.Location))
    End Sub

End Class
