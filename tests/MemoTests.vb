Imports ERezept2

''' <summary>
''' Memos, the claim list, State.csv, checked markers and clipboard copies on the
''' stubs' claims. The memo list, claim list and State.csv menus open a file dialog or a MsgBox on
''' every path; Answering gives them the answers a user would.
''' </summary>
Public Class MemoTests

    <Fact>
    Public Sub MemoWithDroppedRowAndCheckMarkStaysWithItsClaim()
        ' OpenStubs reads shaho.uke's three claims and shows claim 1. ModuleMain is shared by
        ' every test, so SpecialMemoReturn is reset here before any memo is typed.
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke")
        ModuleMain.SpecialMemoReturn = 0

        ' Enter in the memo box types a bare LF under Mono; a dropped row ends in CRLF.
        main.txtMemo.Text = "line one" & vbLf & "line two "
        ' The trailing space of "line two " lets the dropped text join straight onto it. The row's
        ' own CRLF then becomes the memo's second line break.
        Dim row As New DataObject(DataFormats.Text, "1 11 01 SI 111000110 初診料" & vbNewLine)
        ' The drop handler is called directly with Copy as both the allowed and the chosen effect,
        ' so no real drag is needed.
        CallPrivate(main, "txtMemo_DragDrop", main.txtMemo, New DragEventArgs(row, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))
        ' The shown claim starts unchecked, so this toggle turns the check box on.
        CallPrivate(main, "mnuEditTenken_Click", main, EventArgs.Empty)
        Assert.True(main.chkTenken.Checked)

        ' Leaving the claim is what writes its memo and mark into RezeptInfo row 0. The box is
        ' then cleared for claim 2, which has neither.
        CallPrivate(main, "btnDispRezeptNext_Click", main, EventArgs.Empty)
        Assert.Equal("", main.txtMemo.Text)
        Assert.False(main.chkTenken.Checked)
        ' Both breaks, the bare LF and the dropped CRLF, are stored as "::". A memo typed under
        ' Mono and one typed under Windows therefore end up the same.
        Assert.Equal("line one::line two 1 11 01 SI 111000110 初診料::", ModuleMain.RezeptInfo(0, 25))
        ' Column 29 holds "1" for a checked claim. The suspend test shows "0" there once the mark
        ' is toggled off.
        Assert.Equal("1", ModuleMain.RezeptInfo(0, 29))
        Assert.True(CBool(CallPrivate(main, "MemoCheck")))

        ' Coming back turns each "::" into CRLF, so the LF typed earlier returns as CRLF. Both the
        ' check box and the menu item follow the stored mark.
        CallPrivate(main, "btnDispRezeptBack_Click", main, EventArgs.Empty)
        Assert.Equal("line one" & vbCrLf & "line two 1 11 01 SI 111000110 初診料" & vbCrLf, main.txtMemo.Text)
        Assert.True(main.chkTenken.Checked)
        Assert.True(main.mnuEditTenken.Checked)
    End Sub

    <Fact>
    Public Sub CheckMarkNeedsLoadedClaims()
        ' RezeptMax lives in the shared module, so it is saved here and put back in Finally
        ' whatever the assertions do.
        Dim main As Form_Main = MainForm()
        Dim max As Integer = ModuleMain.RezeptMax
        Try
            ModuleMain.RezeptMax = 0
            ' The box is set first, as a click would leave it, so the handler itself has to undo
            ' the tick when no claims are loaded.
            main.chkTenken.Checked = True
            CallPrivate(main, "chkTenken_Click", main, EventArgs.Empty)
            Assert.False(main.chkTenken.Checked)
            CallPrivate(main, "mnuEditTenken_Click", main, EventArgs.Empty)
            Assert.False(main.chkTenken.Checked)
        Finally
            ModuleMain.RezeptMax = max
        End Try
    End Sub

    <Fact>
    Public Sub CopiesTheSelectedRowsCodeAndTheDiseaseNameWithoutItsNumber()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke")
        Dim row As ListViewItem = Nothing
        ' Every row is deselected while looking for the first remarks row that has a code in
        ' column 4. Only that row is then copied.
        For Each item As ListViewItem In main.lsvTekiyo.Items
            item.Selected = False
            If row Is Nothing AndAlso item.SubItems.Count > 5 AndAlso item.SubItems(4).Text <> "" Then row = item
        Next
        row.Selected = True
        CallPrivate(main, "cmnuTekiyoCopyCode_Click", main, EventArgs.Empty)
        Assert.Equal(row.SubItems(4).Text, Clipboard.GetText())

        For Each item As ListViewItem In main.lsvSyobyo.Items
            item.Selected = False
        Next
        main.lsvSyobyo.Items(0).Selected = True
        ' The shown disease text carries its "( 1)" number. The copy drops the number and the
        ' spaces around it, leaving only the name and "(主)".
        Assert.StartsWith("(", Trim(main.lsvSyobyo.Items(0).SubItems(1).Text))
        CallPrivate(main, "cmnuSyobyoCopyContents_Click", main, EventArgs.Empty)
        Assert.Equal("急性上気道炎 (主)", Clipboard.GetText())
    End Sub

    Private Shared ReadOnly Dir As String = AppDomain.CurrentDomain.BaseDirectory

    ''' <summary>
    ''' "" &amp; turns a claim whose column 25 was never set into an empty string, so unset and
    ''' cleared memos compare equal.
    ''' </summary>
    Private Shared Function Memos() As String()
        Return Enumerable.Range(0, ModuleMain.RezeptMax).Select(Function(i) "" & ModuleMain.RezeptInfo(i, 25)).ToArray()
    End Function

    <Fact>
    Public Sub MemoListSavedThenOpenedAfterDeletingAllGivesTheSameMemos()
        ' Claims 1 to 3 come from shaho.uke and claims 4 and 5 from kokuho.uke, in the order the
        ' files are named.
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke", "kokuho.uke")
        ModuleMain.SpecialMemoReturn = 0
        Dim csv As String = Path.Combine(Dir, "memolist.csv")
        ' Deleting any file left by an earlier run keeps the open below reading only what this
        ' test saves.
        File.Delete(csv)
        RezeptDispTests.JumpTo(main, 2)
        main.txtMemo.Text = "再審査" & vbLf & "点数確認"
        RezeptDispTests.JumpTo(main, 4)
        main.txtMemo.Text = "病名漏れ"
        ' The last jump is what stores claim 4's memo, since a memo is written only when its claim
        ' is left.
        RezeptDispTests.JumpTo(main, 1)
        Dim saved() As String = Memos()
        Assert.Equal({"", "再審査::点数確認", "", "病名漏れ", ""}, saved)

        ' Answering feeds the dialogs in order, the file name and then Ok, and returns the message
        ' texts. Only the two non-empty memos are written, giving "2件".
        Assert.Equal("メモリストを 2件出力し、保存を完了しました。", Answering(Sub() CallPrivate(main, "mnuFileMemoSave_Click", main, EventArgs.Empty), csv, MsgBoxResult.Ok).Single())
        ' Deleting all memos asks for confirmation (Yes), then reports the result (Ok).
        Answering(Sub() CallPrivate(main, "mnuEditAllMemoDelete_Click", main, EventArgs.Empty), MsgBoxResult.Yes, MsgBoxResult.Ok)
        Assert.Equal({"", "", "", "", ""}, Memos())
        Dim texts = Answering(Sub() CallPrivate(main, "mnuFileMemoOpen_Click", main, EventArgs.Empty), csv, MsgBoxResult.Ok)

        Assert.Equal("メモリストを読み込みました。", texts.Single())
        Assert.Equal(saved, Memos())
        ' Opened over a memo that the file does not hold, that memo is discarded as asked.
        RezeptDispTests.JumpTo(main, 3)
        main.txtMemo.Text = "後で確認"
        RezeptDispTests.JumpTo(main, 1)
        ' With an unsaved memo on claim 3, opening asks Yes before the file dialog. The result
        ' equals the saved list, so that memo is gone.
        Answering(Sub() CallPrivate(main, "mnuFileMemoOpen_Click", main, EventArgs.Empty), MsgBoxResult.Yes, csv, MsgBoxResult.Ok)
        Assert.Equal(saved, Memos())
    End Sub

    <Fact>
    Public Sub ClaimListHasARowPerClaimDetailAndRefusesAnUkeName()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke", "kokuho.uke")
        RezeptDispTests.JumpTo(main, 2)
        Dim csv As String = Path.Combine(Dir, "claimlist.csv")
        File.Delete(csv)
        ' After the first Yes, a name ending in .uke is refused with a message naming ＵＫＥ, and
        ' nothing is written under that name.
        Dim refused = Answering(Sub() CallPrivate(main, "mnuFileRezeptListSave_Click", main, EventArgs.Empty), MsgBoxResult.Yes, Path.Combine(Dir, "claimlist.uke"), MsgBoxResult.Ok)
        Assert.Contains("ＵＫＥ", refused.Last())
        Assert.False(File.Exists(Path.Combine(Dir, "claimlist.uke")))

        Answering(Sub() CallPrivate(main, "mnuFileRezeptListSave_Click", main, EventArgs.Empty), MsgBoxResult.Yes, csv, MsgBoxResult.Ok)

        Dim rows() As String = File.ReadAllLines(csv)
        ' Saving the list leaves the shown claim where it was.
        Assert.Equal(2, ModuleMain.DispRezeptNo)
        ' One header line plus one line per claim, five claims in all. Each line splits into 63
        ' comma-separated fields.
        Assert.Equal(6, rows.Length)
        For Each row As String In rows
            Assert.Equal(63, row.Split(","c).Length)
        Next
        Assert.Equal("社保,1,医科入院外,,1001,山田　太郎,1,3550415,50806,内科,外来,70,06130012,１２３４,567,,,,,,,,,,,,,2,,,,,546,,,,,1640,,,,,,,,,,,,,,,,,,,,1112,,,,,", rows(1))
        ' For claims 2 to 5, fields 0, 1 and 4 give the source file's insurance kind, the claim
        ' number and a per-claim number. The lines follow claim order across both files.
        Assert.Equal({"社保,2,1002", "社保,3,1001", "国保,4,2001", "国保,5,2002"}, rows.Skip(2).Select(Function(r) String.Join(",", r.Split(","c).Take(2)) & "," & r.Split(","c)(4)))
    End Sub

    <Fact>
    Public Sub SuspendThenResumeBringsBackPositionMemosCheckMarksAndTheFilter()
        ' File > open zeroes the coding count when no coding file is chosen.
        ModuleMain.CodingCnt = 0
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke", "kokuho.uke")
        ModuleMain.SpecialMemoReturn = 0
        ' The filter as the dialog leaves it: department 01 or 05, insurer exactly 06130012.
        CallPrivate(main, "FilterClear")
        ModuleMain.FilterTanni = 0
        ModuleMain.FilterKa2Type = 0
        ModuleMain.FilterKa2Cnt = 2
        ModuleMain.FilterKa2 = {"01::::", "05::::", ""}
        ModuleMain.FilterHoken = "06130012"
        ModuleMain.FilterHokenJoken = 1
        ModuleMain.FilterSet = True
        CallPrivate(main, "FilterSetRun")
        ' The release action is kept for the Finally block, so an active filter never leaks into
        ' later tests.
        Dim release As Action = Sub() CallPrivate(main, "mnuFindFilterRelease_Click", main, EventArgs.Empty)
        Try
            RezeptDispTests.JumpTo(main, 2)
            main.txtMemo.Text = "返戻,再請求"
            CallPrivate(main, "mnuEditTenken_Click", main, EventArgs.Empty)
            ' Suspending stores claim 2's memo and mark while the filter is on.
            Answering(Sub() CallPrivate(main, "mnuFileCheckSuspend_Click", main, EventArgs.Empty), MsgBoxResult.Yes, MsgBoxResult.Ok)

            ' After the filter is released, claim 2's memo is replaced and its mark toggled off,
            ' as column 29's "0" below confirms.
            Answering(release, MsgBoxResult.Yes)
            main.txtMemo.Text = "別のメモ"
            CallPrivate(main, "mnuEditTenken_Click", main, EventArgs.Empty)
            RezeptDispTests.JumpTo(main, 4)
            Assert.Equal("0", ModuleMain.RezeptInfo(1, 29))

            ' Resuming asks twice (Yes, Yes) and then reports (Ok). Everything asserted after it
            ' comes from the suspended state, not from the edits just made.
            Answering(Sub() CallPrivate(main, "mnuFileCheckResume_Click", main, EventArgs.Empty), MsgBoxResult.Yes, MsgBoxResult.Yes, MsgBoxResult.Ok)

            Assert.Equal(2, ModuleMain.DispRezeptNo)
            Assert.Equal("返戻,再請求", main.txtMemo.Text)
            Assert.True(main.chkTenken.Checked)
            Assert.Equal(1, ModuleMain.FilterHokenJoken)
            ' FilterNenreiEd reads 999 even though this test never sets it.
            Assert.Equal(999, ModuleMain.FilterNenreiEd)
            Assert.Equal({"01::::", "05::::"}, ModuleMain.FilterKa2.Take(2))
            Assert.True(main.btnReleaseFilterSet.Enabled)
            ' Column 4 reads "1" and "2" for the first two claims and "0" for the rest once the
            ' filter is back.
            Assert.Equal({"1", "2", "0", "0", "0"}, Enumerable.Range(0, 5).Select(Function(i) ModuleMain.RezeptInfo(i, 4)))
        Finally
            If main.btnReleaseFilterSet.Enabled Then Answering(release, MsgBoxResult.Yes)
        End Try
    End Sub

End Class
