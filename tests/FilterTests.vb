Imports ERezept2

''' <summary>
''' The filter dialog (Form_RezeptFilter), filter files (.fst) and the filter run.
''' </summary>
Public Class FilterTests

    ''' <summary>A fresh dialog, shown without a modal loop, after the main form's FilterClear.</summary>
    Private Function NewDialog() As Form_RezeptFilter
        ' FilterClear resets the shared filter; the unit, type and set flag are reset here too, so
        ' each dialog starts from the same state.
        CallPrivate(MainForm(), "FilterClear")
        ModuleMain.FilterKa2Type = 0
        ModuleMain.FilterTanni = 0
        ModuleMain.FilterSet = False
        Dim f As New Form_RezeptFilter()
        ' Show runs the form's Load without the modal loop ShowDialog would start, so the test can
        ' drive the controls directly.
        f.Show()
        Return f
    End Function

    <Fact>
    Public Sub DialogConditionsBecomeTheFilterOnSet()
        Dim f As Form_RezeptFilter = NewDialog()
        f.clbKa.SetItemChecked(0, True)
        f.chkMale.Checked = True
        f.txtOldSt.Text = "20"
        f.clbTokki.SetItemChecked(1, True)
        f.cmbSyu.SelectedIndex = 2
        f.txtTextStr.Text = "ロキソ"
        f.TabControl1.SelectedIndex = 1
        ' Tab index 1 makes the text tab's Set add the 医薬 row holding ロキソ to group 2's list.
        CallPrivate(f, "btnTextSet_Click", f.btnTextSet, EventArgs.Empty)
        f.rdiAnd2.PerformClick()
        f.chkUnMatch2.Checked = True
        ' Choosing the all-match button and unmatch for group 2 changes only group 2's help line,
        ' while group 1 keeps the any-match text.
        CallPrivate(f, "JyokenNavi_Click", f.chkUnMatch2, EventArgs.Empty)
        Assert.Equal("※条件リストのすべて不一致で抽出。", f.lblNavi2.Text)
        Assert.Equal("※条件リストのどれか一致で抽出。", f.lblNavi1.Text)

        ' btnSet copies the dialog into ModuleMain's filter and disposes the dialog: the first 科
        ' item becomes "1", male becomes 1, and the second 特記 item becomes "02".
        CallPrivate(f, "btnSet_Click", f.btnSet, EventArgs.Empty)

        Assert.True(f.IsDisposed)
        Assert.True(ModuleMain.FilterSet)
        Assert.Equal("1", ModuleMain.FilterKa)
        Assert.Equal(1, ModuleMain.FilterSei)
        Assert.Equal(20, ModuleMain.FilterNenreiSt)
        Assert.Equal({"02", "", ""}, ModuleMain.FilterTokki.Take(3))
        ' Group 1 is empty, so the filter run sees no content conditions in it.
        Assert.True(ModuleMain.FilterContents1(0, 0) = "")
        ' Group 2 holds the one row and the spare row the filter run leaves out.
        Assert.Equal(1, UBound(ModuleMain.FilterContents2))
        Assert.Equal("医薬", ModuleMain.FilterContents2(0, 0))
        Assert.Equal("ロキソ", ModuleMain.FilterContents2(0, 3))
        ' The group arrays are indexed from 0, so index 1 is group 2: one row, all-match, and
        ' unmatch.
        Assert.Equal(1, ModuleMain.FilterItemCount(1))
        Assert.Equal(1, ModuleMain.FilterJoken(1))
        Assert.Equal(1, ModuleMain.FilterUnMatch(1))
    End Sub

    <Fact>
    Public Sub MasterRowsBecomeConditionsWithQuantities()
        ' The master search needs the stub claims' masters loaded, and 62 narrows it to two rows,
        ' the first a drug.
        RezeptDispTests.OpenStubs("shaho.uke")
        Dim f As Form_RezeptFilter = NewDialog()
        f.txtReCode.Text = "62"
        CallPrivate(f, "btnLimit_Click", f.btnLimit, EventArgs.Empty)
        Assert.Equal(2, f.lsvSelectList.Items.Count)
        Assert.Equal("医薬", f.lsvSelectList.Items(0).Text)
        f.lsvSelectList.Items(0).Selected = True
        CallPrivate(f, "btnSelectSet_Click", f.btnSelectSet, EventArgs.Empty)

        f.lsvJyokenList1.Items(0).Selected = True
        ' Selecting the new condition row puts its name (sub item 3) into the edit area.
        Assert.Equal(f.lsvSelectList.Items(0).SubItems(3).Text, f.lblItemName1.Text)
        f.txtRyo1.Text = "3"
        f.cmbRyoHantei1.SelectedIndex = 1
        ' Regist writes quantity 3 into column 6 and the second comparison, 以上, into column 9.
        CallPrivate(f, "btnRegist_Click", f.btnRegist1, EventArgs.Empty)
        CallPrivate(f, "btnSet_Click", f.btnSet, EventArgs.Empty)

        Assert.Equal("620004110", ModuleMain.FilterContents1(0, 1))
        Assert.Equal("3", ModuleMain.FilterContents1(0, 6))
        Assert.Equal("以上", ModuleMain.FilterContents1(0, 9))
    End Sub

    <Fact>
    Public Sub SavedFileReadsBackIntoTheFilterAndTheDialog()
        Dim fst As String = Path.Combine(Path.GetTempPath(), "外来検索.fst")
        Dim f As Form_RezeptFilter = NewDialog()
        f.cmbNyuGai.SelectedIndex = 2
        f.chkFemale.Checked = True
        f.txtKo1.Text = "51"
        f.clbJiyuu.SetItemChecked(2, True)
        f.chkHyojyunHutan3.Checked = True
        f.cmbFilterTanni.SelectedIndex = 1
        f.rdiAnd1.Checked = True
        ' Condition rows have ten columns: kind at 0, code at 1, name at 3, quantity at 6, count
        ' at 7, total at 8 and comparison at 9.
        f.lsvJyokenList1.Items.Add(New ListViewItem({"診療", "112007410", "", "再診料", "73", "", "", "2", "", "以上"}))
        f.lsvJyokenList3.Items.Add(New ListViewItem({"傷病", "", "", "肺炎", "", "", "", "", "", ""}))
        ' FilterFileWrite writes what the dialog holds, so the main form's FilterFileRead is what
        ' fills ModuleMain's filter.
        CallPrivate(f, "FilterFileWrite", fst)
        f.Close()

        CallPrivate(MainForm(), "FilterFileRead", fst)

        ' The filter name is the file name without .fst.
        Assert.Equal("外来検索", ModuleMain.FilterName)
        Assert.Equal(2, ModuleMain.FilterNyuGai)
        Assert.Equal(2, ModuleMain.FilterSei)
        Assert.Equal("51", ModuleMain.FilterKouhi(0))
        Assert.Equal("3", ModuleMain.FilterJiyuu(0))
        Assert.Equal("3", ModuleMain.FilterHyojyunHutanKubun)
        Assert.Equal(1, ModuleMain.FilterTanni)
        Assert.Equal(1, ModuleMain.FilterJoken(0))
        Assert.Equal("2", ModuleMain.FilterContents1(0, 7))
        Assert.Equal("以上", ModuleMain.FilterContents1(0, 9))
        ' Group 1 reads back as its one row plus a spare row, the same shape btnSet gives, while
        ' empty group 2 reads back empty.
        Assert.Equal(1, UBound(ModuleMain.FilterContents1))
        Assert.True(ModuleMain.FilterContents2(0, 0) = "")
        Assert.Equal("肺炎", ModuleMain.FilterContents3(0, 3))

        ' The dialog opens on the filter just read.
        Dim f2 As New Form_RezeptFilter()
        ' A new dialog loads from ModuleMain, so it opens on the filter just read, and rdiAnd1
        ' gives the all-match help line.
        f2.Show()
        Assert.Equal(2, f2.cmbNyuGai.SelectedIndex)
        Assert.True(f2.chkFemale.Checked And Not f2.chkMale.Checked)
        Assert.True(f2.clbJiyuu.GetItemChecked(2))
        Assert.True(f2.chkHyojyunHutan3.Checked)
        Assert.Equal("※条件リストのすべて一致で抽出。", f2.lblNavi1.Text)
        Assert.Equal("再診料", f2.lsvJyokenList1.Items(0).SubItems(3).Text)
        Assert.Equal(1, f2.lsvJyokenList3.Items.Count)
        f2.Close()
    End Sub

    <Fact>
    Public Sub FilterFileReadThrowsOnABadFileAndLeavesNoContentConditions()
        Dim fst As String = Path.Combine(Path.GetTempPath(), "bad.fst")
        ' A content row with too few fields throws, and so does a point bound that is not a
        ' number; any exception satisfies the test.
        File.WriteAllLines(fst, {"FilterTenSt = 100", "FilterContents1 = 診療,112007410"})
        Assert.ThrowsAny(Of Exception)(Sub() CallPrivate(MainForm(), "FilterFileRead", fst))

        File.WriteAllLines(fst, {"FilterTenSt = 100", "FilterTenEd = abc"})
        Assert.ThrowsAny(Of Exception)(Sub() CallPrivate(MainForm(), "FilterFileRead", fst))

        File.WriteAllLines(fst, {"FilterTenSt = 100"})
        ' A good file read after the failures still leaves the content groups empty.
        CallPrivate(MainForm(), "FilterFileRead", fst)
        Assert.Equal(100, ModuleMain.FilterTenSt)
        Assert.Equal("", ModuleMain.FilterContents1(0, 0))
    End Sub

    ''' <summary>The claims left shown (RezeptInfo column 4 not "0"), by index: shaho.uke's 山田, 鈴木, 山田, then kokuho.uke's 佐藤, 高橋.</summary>
    Private Function Shown() As String
        Dim k As New List(Of String)
        For i As Integer = 0 To ModuleMain.RezeptMax - 1
            ' Column 4 "0" marks a claim the filter hid; any other value counts as shown.
            If ModuleMain.RezeptInfo(i, 4) <> "0" Then k.Add(CStr(i))
        Next
        Return String.Join(",", k)
    End Function

    ''' <summary>A .fst of the given lines, read by FilterFileRead and run by FilterSetRun on the stub claims.</summary>
    Private Function RunFilter(ByVal ParamArray lines() As String) As String
        Return RunFilterOn(RezeptDispTests.OpenStubs("shaho.uke", "kokuho.uke"), lines)
    End Function

    Private Function RunFilterOn(main As Form_Main, lines() As String) As String
        ' Every run overwrites the same temp file.
        Dim fst As String = Path.Combine(Path.GetTempPath(), "rule.fst")
        File.WriteAllLines(fst, lines)
        CallPrivate(main, "FilterFileRead", fst)
        ' Reading only fills ModuleMain; FilterSetRun then applies that filter to the loaded
        ' claims.
        CallPrivate(main, "FilterSetRun")
        Return Shown()
    End Function

    <Fact>
    Public Sub DroppedFilterFileFiltersTheClaims()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke", "kokuho.uke")
        Dim fst As String = Path.Combine(Path.GetTempPath(), "再診.fst")
        File.WriteAllLines(fst, {"FilterSeikyu = 1", "FilterContents1 = 診療,112007410,A001,再診料,75,,,,,"})
        Dim drop As New DataObject(DataFormats.FileDrop, New String() {fst})

        ' Dropping the .fst on the main form reads it, runs it, names the filter after the file
        ' and enables the release button.
        CallPrivate(main, "Form_Main_DragDrop", main, New DragEventArgs(drop, 0, 0, 0, DragDropEffects.Copy, DragDropEffects.Copy))

        ' 社保 only, with 再診料: both 山田 claims.
        Assert.Equal("0,2", Shown())
        Assert.Equal("再診", ModuleMain.FilterName)
        Assert.True(main.btnReleaseFilterSet.Enabled)
    End Sub

    <Fact>
    Public Sub BatchFilterListWritesEachFiltersRowsAndShowsAllClaimsAfter()
        Dim main As Form_Main = RezeptDispTests.OpenStubs("shaho.uke", "kokuho.uke")
        Dim tmp As String = Path.GetTempPath()
        File.WriteAllLines(Path.Combine(tmp, "再診.fst"), {"FilterContents1 = 診療,112007410,,,,,,,,"})
        File.WriteAllLines(Path.Combine(tmp, "去痰.fst"), {"FilterContents1 = 医薬,620004110,,,,,,,,"})
        Dim csv As String = Path.Combine(tmp, "batch.csv")
        ' Deleting the CSV first ensures that the rows read back come only from this run.
        File.Delete(csv)

        ' Answering supplies the prompts' answers in order: Yes, the two quoted .fst paths, the
        ' CSV path, then Ok. The text of the last prompt is the final element returned.
        Dim texts = Answering(Sub() CallPrivate(main, "mnuFileFilterListBatchSave_Click", main, EventArgs.Empty),
                              MsgBoxResult.Yes, """" & tmp & "再診.fst"" """ & tmp & "去痰.fst""", csv, MsgBoxResult.Ok)

        Assert.StartsWith("フィルタリストを ", texts.Last())
        Dim rows() As String = File.ReadAllLines(csv)
        Dim nameColumn As Integer = Array.IndexOf(rows(0).Split(","c), "フィルタ条件名")
        ' 再診料: both 山田 claims and 高橋; カルボシステイン: the first 山田 claim and 高橋.
        Assert.Equal({"再診:1", "再診:3", "再診:5", "去痰:1", "去痰:5"}, rows.Skip(1).Select(Function(r) r.Split(","c)(nameColumn) & ":" & r.Split(","c)(1)))
        Assert.Equal("0,1,2,3,4", Shown())
        ' After the batch the filter is released: every claim is shown, the release button is off
        ' and the name is empty.
        Assert.False(main.btnReleaseFilterSet.Enabled)
        Assert.Equal("", ModuleMain.FilterName)
    End Sub

    <Fact>
    Public Sub OrAndUnmatchDecideAGroup()
        ' 再診料 and カルボシステイン: 山田 (0) and 高橋 (4) have both, the second 山田 (2) only 再診料.
        Dim rows() As String = {"FilterContents1 = 診療,112007410,,,,,,,,", "FilterContents1 = 医薬,620004110,,,,,,,,"}
        Assert.Equal("0,2,4", RunFilter(rows.Concat({"FilterJoken = 0,0,0,0,0", "FilterUnMatch = 0,0,0,0,0"}).ToArray()))
        ' With UnMatch 1 a row counts when its code is absent. Any-absent gives 1,2,3, with claim
        ' 2 lacking カルボシステイン, and all-absent gives 1,3.
        Assert.Equal("1,2,3", RunFilter(rows.Concat({"FilterJoken = 0,0,0,0,0", "FilterUnMatch = 1,0,0,0,0"}).ToArray()))
        Assert.Equal("0,4", RunFilter(rows.Concat({"FilterJoken = 1,0,0,0,0", "FilterUnMatch = 0,0,0,0,0"}).ToArray()))
        Assert.Equal("1,3", RunFilter(rows.Concat({"FilterJoken = 1,0,0,0,0", "FilterUnMatch = 1,0,0,0,0"}).ToArray()))
        ' A second group narrows the first: 外来管理加算 is only in the first 山田 claim.
        Assert.Equal("0", RunFilter(rows.Concat({"FilterContents2 = 診療,112011310,,,,,,,,"}).ToArray()))
    End Sub

    <Fact>
    Public Sub CommentWordFindsTheCommentOnAProcedureLine()
        ' The first 再診料 of the first 山田 claim carries the comment 起算日確認済 (820000001).
        Dim rezept As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "rezept")
        Dim text As String = File.ReadAllText(Path.Combine(rezept, "shaho.uke"))
        Dim plain As String = "SI,12,1,112007410,,75,1,,"
        Dim at As Integer = text.IndexOf(plain)
        ' A copy of shaho.uke gets comment code 820000001 in the comment field of the first plain
        ' 再診料 SI line, so only that claim carries the comment.
        File.WriteAllText(Path.Combine(rezept, "comment.uke"), text.Substring(0, at) & "SI,12,1,112007410,,75,1,820000001," & text.Substring(at + plain.Length))
        ' A ｺﾒﾝﾄ row with words in column 3 matches the comment by its name.
        Assert.Equal("0", RunFilterOn(RezeptDispTests.OpenStubs("comment.uke"), {"FilterContents1 = ｺﾒﾝﾄ,,,起算日,,,,,,"}))
    End Sub

    <Fact>
    Public Sub QuantityCountAndTotalCompareAsChosen()
        ' カルボシステイン: 山田 3 錠 x 7 (total 21), 高橋 2 錠 x 5 (total 10).
        Assert.Equal("0", RunFilter("FilterContents1 = 医薬,620004110,,,,,3,,,以上"))
        Assert.Equal("4", RunFilter("FilterContents1 = 医薬,620004110,,,,,2,,,等しい"))
        Assert.Equal("4", RunFilter("FilterContents1 = 医薬,620004110,,,,,,5,,以下"))
        Assert.Equal("0", RunFilter("FilterContents1 = 医薬,620004110,,,,,,,20,以上"))
    End Sub

    <Fact>
    Public Sub PerPatientKeepsEveryClaimOfAMatchedPatient()
        ' 初診料 is only in the first of 山田's two claims.
        Assert.Equal("0", RunFilter("FilterTanni = 0", "FilterContents1 = 診療,111000110,,,,,,,,"))
        ' Per patient, 山田's second claim joins although only the first has 初診料.
        Assert.Equal("0,2", RunFilter("FilterTanni = 1", "FilterContents1 = 診療,111000110,,,,,,,,"))
        ' Count over the claim's days: カルボシステイン 7 times in 山田's 2 days, 5 times in 高橋's 1 day.
        Assert.Equal("0,2,4", RunFilter("FilterTanni = 1", "FilterContents1 = 医薬,620004110,,,,○,,,,"))
    End Sub

End Class
