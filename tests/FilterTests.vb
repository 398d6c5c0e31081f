Imports ERezept2

''' <summary>
''' J25 to J28: the filter dialog (Form_RezeptFilter), filter files (.fst) and the filter run.
''' </summary>
Public Class FilterTests

    ''' <summary>A fresh dialog, shown without a modal loop, after the main form's FilterClear.</summary>
    Private Function NewDialog() As Form_RezeptFilter
        CallPrivate(MainForm(), "FilterClear")
        ModuleMain.FilterKa2Type = 0
        ModuleMain.FilterTanni = 0
        ModuleMain.FilterSet = False
        Dim f As New Form_RezeptFilter()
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
        CallPrivate(f, "btnTextSet_Click", f.btnTextSet, EventArgs.Empty)
        f.rdiAnd2.PerformClick()
        f.chkUnMatch2.Checked = True
        CallPrivate(f, "JyokenNavi_Click", f.chkUnMatch2, EventArgs.Empty)
        Assert.Equal("※条件リストのすべて不一致で抽出。", f.lblNavi2.Text)
        Assert.Equal("※条件リストのどれか一致で抽出。", f.lblNavi1.Text)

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
        Assert.Equal(1, ModuleMain.FilterItemCount(1))
        Assert.Equal(1, ModuleMain.FilterJoken(1))
        Assert.Equal(1, ModuleMain.FilterUnMatch(1))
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
        f.lsvJyokenList1.Items.Add(New ListViewItem({"診療", "112007410", "", "再診料", "73", "", "", "2", "", "以上"}))
        f.lsvJyokenList3.Items.Add(New ListViewItem({"傷病", "", "", "肺炎", "", "", "", "", "", ""}))
        CallPrivate(f, "FilterFileWrite", fst)
        f.Close()

        CallPrivate(MainForm(), "FilterFileRead", fst)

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
        Assert.Equal(1, UBound(ModuleMain.FilterContents1))
        Assert.True(ModuleMain.FilterContents2(0, 0) = "")
        Assert.Equal("肺炎", ModuleMain.FilterContents3(0, 3))

        ' The dialog opens on the filter just read.
        Dim f2 As New Form_RezeptFilter()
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
        File.WriteAllLines(fst, {"FilterTenSt = 100", "FilterContents1 = 診療,112007410"})
        Assert.ThrowsAny(Of Exception)(Sub() CallPrivate(MainForm(), "FilterFileRead", fst))

        File.WriteAllLines(fst, {"FilterTenSt = 100", "FilterTenEd = abc"})
        Assert.ThrowsAny(Of Exception)(Sub() CallPrivate(MainForm(), "FilterFileRead", fst))

        File.WriteAllLines(fst, {"FilterTenSt = 100"})
        CallPrivate(MainForm(), "FilterFileRead", fst)
        Assert.Equal(100, ModuleMain.FilterTenSt)
        Assert.Equal("", ModuleMain.FilterContents1(0, 0))
    End Sub

End Class
