' Lets the user edit the receipt filter held in shared module-level Filter* variables (FilterKa,
' FilterJoken, FilterContents1 to 5 and others) and write it back. On load the form fills its
' lists and list-view headers, resets every control to a default, then overlays the current filter
' values. The five condition lists convert to and from two-dimensional string arrays through
' JyokenListSet and JyokenListGet. The Set button validates the input, copies every control back
' into the Filter* variables and sets FilterSet to True. Cancel only sets FilterSet to False, and
' Clear only resets the controls.
Imports ERezept2.ModuleCode
Imports ERezept2.ModuleMain
Imports ERezept2.ModuleText
Imports ERezept2.ModuleTools

Partial Public Class Form_RezeptFilter
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナによって生成されたコード "
#End Region

    ''' <summary>フォームロード</summary>
    Private Sub Form_RezeptFilter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' The two admin save buttons are shown only when UserMode is exactly "Admin"; any other
        ' value, including an empty one, hides them.
        If UserMode = "Admin" Then
            btnSetSaveAdmin.Visible = True
            btnSetSaveAdminFolder.Visible = True
        Else
            btnSetSaveAdmin.Visible = False
            btnSetSaveAdminFolder.Visible = False
        End If

        '選択中のフィルタ名をフォームにセット
        FilterNewName = FilterName
        'フィルタ内容のコンボボックス等を初期化
        FilterContentsInit()
        'フィルタ内容のコントロールをクリア
        FilterContentsClear()
        'フィルタ内容を画面にセット
        FilterContentsSet()
    End Sub

    ''' <summary>フィルタコントロールを初期化</summary>
    Private Sub FilterContentsInit()
        Dim i As Integer
        Dim s As String
        Dim lsv As System.Windows.Forms.ListView

        '８相病名確認課をセット（0～9）--------------------------
        clbKa.Items.Clear()
        For Each s In Kamei
            ' Blank Kamei entries are skipped, so an item's position counts only the non-empty
            ' entries before it. KaStr stores these positions and FilterContentsSet reads them
            ' back.
            If s <> "" Then clbKa.Items.Add(s)
        Next

        '８相病名確認課詳細をセット（0～9）----------------------
        clbKa2.Items.Clear()
        For Each s In SpecialKaCode
            ' Item positions here are compared directly with SpecialKaCode indexes in
            ' FilterContentsSet and btnSet_Click. The mapping therefore holds only while no blank
            ' entry precedes a non-blank one in SpecialKaCode.
            If s <> "" Then clbKa2.Items.Add(MakeKamei(s))
        Next
        rdiKa2All.Checked = True

        '事由をセット（00～）-------------------------------------
        clbJiyuu.Items.Clear()
        For Each s In Jiyuu
            If s <> "" Then clbJiyuu.Items.Add(s)
        Next

        '特記をセット（1000～）-----------------------------------
        clbTokki.Items.Clear()
        For i = 0 To UBound(Tokki)
            ' Each item starts with ZeroStr(i, 2, 0) and a colon. CheckedCodes stores the first
            ' two characters of a checked item, and FilterContentsSet matches them against those
            ' same two characters when it restores the selection.
            If Tokki(i) <> "" Then clbTokki.Items.Add(ZeroStr(i, 2, 0) & ":" & Tokki(i))
        Next

        '抽出種別の選択項目を追加---------------------------------
        clbSyuList.Items.Clear()
        clbSyuList.Items.Add("傷病名", True)
        clbSyuList.Items.Add("診療行為", True)
        clbSyuList.Items.Add("医薬品", True)
        clbSyuList.Items.Add("医療材料", True)
        clbSyuList.Items.Add("コメント", True)
        clbSyuList.Items.Add("診断群分類(DPCのみ)", True)

        '選択条件　選択項目表のカラム見出しを設定----------------------------------------------
        lsv = lsvSelectList
        ' ListView.Clear removes columns as well as items, so this method can run again without
        ' adding duplicate headers.
        lsv.Clear()
        lsv.Sorting = SortOrder.None
        lsv.Columns.Add("種別", 40, HorizontalAlignment.Left)
        lsv.Columns.Add("ﾚｾｺｰﾄﾞ･分類", 100, HorizontalAlignment.Left)
        lsv.Columns.Add("区分･IDC10", 80, HorizontalAlignment.Left)
        lsv.Columns.Add("内容", 400, HorizontalAlignment.Left)
        lsv.Columns.Add("点数･単価", 70, HorizontalAlignment.Right)

        '選択条件　条件項目表のカラム見出しを設定（全５枚）-------------------------------------
        lsv = lsvJyokenList1
        ' All five condition lists get the same ten columns, indexes 0 to 9. JyokenListSet and
        ' JyokenListGet copy exactly these ten subitems per row, so adding or removing a column
        ' here means changing both.
        lsv.Clear()
        lsv.Sorting = SortOrder.None
        lsv.Columns.Add("種別", 40, HorizontalAlignment.Left)
        lsv.Columns.Add("ﾚｾｺｰﾄﾞ･分類", 80, HorizontalAlignment.Left)
        lsv.Columns.Add("区分･IDC10", 75, HorizontalAlignment.Left)
        lsv.Columns.Add("内容", 200, HorizontalAlignment.Left)
        lsv.Columns.Add("点数･単価", 70, HorizontalAlignment.Right)
        lsv.Columns.Add("日数超", 50, HorizontalAlignment.Center)
        lsv.Columns.Add("数量", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("回数", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("総量", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("条件", 40, HorizontalAlignment.Center)

        lsv = lsvJyokenList2
        lsv.Clear()
        lsv.Sorting = SortOrder.None
        lsv.Columns.Add("種別", 40, HorizontalAlignment.Left)
        lsv.Columns.Add("ﾚｾｺｰﾄﾞ･分類", 80, HorizontalAlignment.Left)
        lsv.Columns.Add("区分･IDC10", 75, HorizontalAlignment.Left)
        lsv.Columns.Add("内容", 200, HorizontalAlignment.Left)
        lsv.Columns.Add("点数･単価", 70, HorizontalAlignment.Right)
        lsv.Columns.Add("日数超", 50, HorizontalAlignment.Center)
        lsv.Columns.Add("数量", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("回数", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("総量", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("条件", 40, HorizontalAlignment.Center)

        lsv = lsvJyokenList3
        lsv.Clear()
        lsv.Sorting = SortOrder.None
        lsv.Columns.Add("種別", 40, HorizontalAlignment.Left)
        lsv.Columns.Add("ﾚｾｺｰﾄﾞ･分類", 80, HorizontalAlignment.Left)
        lsv.Columns.Add("区分･IDC10", 75, HorizontalAlignment.Left)
        lsv.Columns.Add("内容", 200, HorizontalAlignment.Left)
        lsv.Columns.Add("点数･単価", 70, HorizontalAlignment.Right)
        lsv.Columns.Add("日数超", 50, HorizontalAlignment.Center)
        lsv.Columns.Add("数量", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("回数", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("総量", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("条件", 40, HorizontalAlignment.Center)

        lsv = lsvJyokenList4
        lsv.Clear()
        lsv.Sorting = SortOrder.None
        lsv.Columns.Add("種別", 40, HorizontalAlignment.Left)
        lsv.Columns.Add("ﾚｾｺｰﾄﾞ･分類", 80, HorizontalAlignment.Left)
        lsv.Columns.Add("区分･IDC10", 75, HorizontalAlignment.Left)
        lsv.Columns.Add("内容", 200, HorizontalAlignment.Left)
        lsv.Columns.Add("点数･単価", 70, HorizontalAlignment.Right)
        lsv.Columns.Add("日数超", 50, HorizontalAlignment.Center)
        lsv.Columns.Add("数量", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("回数", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("総量", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("条件", 40, HorizontalAlignment.Center)

        lsv = lsvJyokenList5
        lsv.Clear()
        lsv.Sorting = SortOrder.None
        lsv.Columns.Add("種別", 40, HorizontalAlignment.Left)
        lsv.Columns.Add("ﾚｾｺｰﾄﾞ･分類", 80, HorizontalAlignment.Left)
        lsv.Columns.Add("区分･IDC10", 75, HorizontalAlignment.Left)
        lsv.Columns.Add("内容", 200, HorizontalAlignment.Left)
        lsv.Columns.Add("点数･単価", 70, HorizontalAlignment.Right)
        lsv.Columns.Add("日数超", 50, HorizontalAlignment.Center)
        lsv.Columns.Add("数量", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("回数", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("総量", 40, HorizontalAlignment.Right)
        lsv.Columns.Add("条件", 40, HorizontalAlignment.Center)

        '「種別」は先頭項目、「傷病名｝を選択-------------------
        cmbSyu.SelectedIndex = 0
        ' Setting SelectedIndex to 0 throws if a combo box has no items, so each of these combo
        ' boxes needs at least one item from the designer.
        cmbRyoHantei1.SelectedIndex = 0
        cmbRyoHantei2.SelectedIndex = 0
        cmbRyoHantei3.SelectedIndex = 0
        cmbRyoHantei4.SelectedIndex = 0
        cmbRyoHantei5.SelectedIndex = 0

    End Sub

    ''' <summary>条件１～５リストビューの見出しを最適化</summary>
    Private Sub ListAjust(ByVal ItemKubun As String)
        Dim i As Integer
        i = 0
        Select Case ItemKubun
            Case "SL"
                For Each col As ColumnHeader In lsvSelectList.Columns
                    ' In WinForms a column width of -2 sizes the column to fit both its header
                    ' text and its contents. The counter i is incremented but never read.
                    col.Width = -2
                    i = i + 1
                Next
            Case "JL1"
                For Each col As ColumnHeader In lsvJyokenList1.Columns
                    col.Width = -2
                    i = i + 1
                Next
            Case "JL2"
                For Each col As ColumnHeader In lsvJyokenList2.Columns
                    col.Width = -2
                    i = i + 1
                Next
            Case "JL3"
                For Each col As ColumnHeader In lsvJyokenList3.Columns
                    col.Width = -2
                    i = i + 1
                Next
            Case "JL4"
                For Each col As ColumnHeader In lsvJyokenList4.Columns
                    col.Width = -2
                    i = i + 1
                Next
            Case "JL5"
                For Each col As ColumnHeader In lsvJyokenList5.Columns
                    col.Width = -2
                    i = i + 1
                Next
        End Select
    End Sub

    ''' <summary>フィルタコントロールをクリア</summary>
    Private Sub FilterContentsClear()
        Dim i As Integer

        cmbSyahoKokuho.SelectedIndex = 0
        cmbNyuGai.SelectedIndex = 0
        '８科
        Do Until clbKa.CheckedItems.Count = 0
            ' Each pass unchecks the first checked entry, which lowers CheckedItems.Count by one.
            ' The loop therefore ends after as many passes as there were checked items.
            clbKa.SetItemChecked(clbKa.CheckedIndices(0), False)
        Loop
        '８科詳細－-----------------------------------------------
        Do Until clbKa2.CheckedItems.Count = 0
            clbKa2.SetItemChecked(clbKa2.CheckedIndices(0), False)
        Loop
        rdiKa2All.Checked = True
        '老人と高齢-----------------------------------------------
        chkRoujin.Checked = False
        chkKourei.Checked = False
        chkTaisyoku.Checked = False
        chkMisyu.Checked = False
        '編集ID---------------------------------------------------
        txtKarteIDSt.Text = ""
        txtKarteIDEd.Text = ""
        chkEditKarteID.Checked = False
        '性別-----------------------------------------------------
        chkMale.Checked = False
        chkFemale.Checked = False
        '年齢-----------------------------------------------------
        txtOldSt.Text = "0"
        txtOldEd.Text = "999"
        '保険者番号-----------------------------------------------
        txtHo.Text = ""
        rdiHoInclude.Checked = True
        '公費負担者番号-------------------------------------
        txtKo1.Text = ""
        txtKo2.Text = ""
        '点数-----------------------------------------------------
        txtTenSt.Text = "0"
        txtTenEd.Text = "99999999"
        '初期入力日-----------------------------------------------
        chkSyoki.Checked = False
        chkNikkei.Checked = False
        '作成メモ-------------------------------------------------
        chkMemo.Checked = False

        cmbTenken.SelectedIndex = 0
        'リストボックスをクリア
        For i = 0 To clbJiyuu.Items.Count - 1
            clbJiyuu.SetItemChecked(i, False)
        Next
        clbJiyuu.ClearSelected()
        For i = 0 To clbTokki.Items.Count - 1
            clbTokki.SetItemChecked(i, False)
        Next
        clbTokki.ClearSelected()

        chkDPCNyuinKubun1.Checked = False
        chkDPCNyuinKubun2.Checked = False
        chkDPCNyuinKubun3.Checked = False
        rdiTenkenKekkaNasi.Checked = True

        chkHyojyunHutan1.Checked = False
        chkHyojyunHutan2.Checked = False
        chkHyojyunHutan3.Checked = False
        chkHyojyunHutan4.Checked = False
        '種別の選択肢
        For i = 0 To clbSyuList.Items.Count - 1
            clbSyuList.SetItemChecked(i, True)
        Next
        clbSyuList.ClearSelected()

        'レセ電コード条件をクリア-------------------------------------------テキストボックス
        txtReCode.Text = ""
        'そのレセコードの区分-------------------------------------------------テキストボックス
        txtKubun.Text = ""
        'レセ電コードの列記項目-----------------------------------------------テキストボックス
        txtLimitStr.Text = ""
        'レセ電コードの点数---------------------------------------------------テキストボックス
        txtTensu.Text = ""
        'レセ電コードの点数一致選択-------------------------------------------ラジオボタン
        rdiTensuMatch.Checked = True
        '内容テキスト１行-----------------------------------------------------テキストボックス
        txtTextStr.Text = ""

        '選択条件選択項目のリストビューを空にする
        lsvSelectList.Items.Clear()

        '条件文編集１－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
        '「且つ」を既定にしておく
        rdiOr1.Checked = True
        '含まない場合チェックをはずす
        chkUnMatch1.Checked = False
        'レセ電行為項目ラベル
        lblItemName1.Text = ""
        '日数超えフラグ
        chkExceedDay1.Checked = False
        '量判定テキストボックス
        txtRyo1.Text = ""
        '数量テキストボックス
        txtSuu1.Text = ""
        '総量テキストボックス
        txtSouRyo1.Text = ""
        '条件追加リストビューを空にする
        lsvJyokenList1.Items.Clear()

        '条件文編集２－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
        '「且つ」を既定にしておく
        rdiOr2.Checked = True
        '含まない場合チェックをはずす
        chkUnMatch2.Checked = False
        'レセ電行為項目ラベル
        lblItemName2.Text = ""
        '日数超えフラグ
        chkExceedDay2.Checked = False
        '量判定テキストボックス
        txtRyo2.Text = ""
        '数量テキストボックス
        txtSuu2.Text = ""
        '総量テキストボックス
        txtSouRyo2.Text = ""
        '条件追加リストビューを空にする
        lsvJyokenList2.Items.Clear()

        '条件文編集３－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
        '「且つ」を既定にしておく
        rdiOr3.Checked = True
        '含まない場合チェックをはずす
        chkUnMatch3.Checked = False
        'レセ電行為項目ラベル
        lblItemName3.Text = ""
        '日数超えフラグ
        chkExceedDay3.Checked = False
        '量判定テキストボックス
        txtRyo3.Text = ""
        '数量テキストボックス
        txtSuu3.Text = ""
        '総量テキストボックス
        txtSouRyo3.Text = ""
        '条件追加リストビューを空にする
        lsvJyokenList3.Items.Clear()

        '条件文編集４－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
        '「且つ」を既定にしておく
        rdiOr4.Checked = True
        '含まない場合チェックをはずす
        chkUnMatch4.Checked = False
        'レセ電行為項目ラベル
        lblItemName4.Text = ""
        '日数超えフラグ
        chkExceedDay4.Checked = False
        '量判定テキストボックス
        txtRyo4.Text = ""
        '数量テキストボックス
        txtSuu4.Text = ""
        '総量テキストボックス
        txtSouRyo4.Text = ""
        '条件追加リストビューを空にする
        lsvJyokenList4.Items.Clear()

        '条件文編集５－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－－
        '「且つ」を既定にしておく
        rdiOr5.Checked = True
        '含まない場合チェックをはずす
        chkUnMatch5.Checked = False
        'レセ電行為項目ラベル
        lblItemName5.Text = ""
        '日数超えフラグ
        chkExceedDay5.Checked = False
        '量判定テキストボックス
        txtRyo5.Text = ""
        '数量テキストボックス
        txtSuu5.Text = ""
        '総量テキストボックス
        txtSouRyo5.Text = ""
        '条件追加リストビューを空にする
        lsvJyokenList5.Items.Clear()

        '取り込み点数表単位コンボボックスインデックス指定
        cmbFilterTanni.SelectedIndex = 0

    End Sub

    ''' <summary>フィルタ内容を画面にセット（FilterSetOpen がファイルから行うのと同じ対応で、現在のフィルタ設定から）</summary>
    Private Sub FilterContentsSet()
        ' Assumes FilterContentsClear has just run. Many branches below set a control only for a
        ' non-zero value and rely on the cleared default otherwise.
        Dim i, Cnt As Integer
        Dim s As String

        cmbSyahoKokuho.SelectedIndex = FilterSeikyu
        cmbNyuGai.SelectedIndex = FilterNyuGai
        ' FilterKa holds 1-based item numbers, "0" for none.
        If FilterKa <> "0" Then
            For Each s In Split(FilterKa, ",")
                clbKa.SetItemChecked(CInt(s) - 1, True)
            Next
        End If
        ' A value of 0, or any value other than 1 or 2, leaves rdiKa2All checked as
        ' FilterContentsClear set it.
        Select Case FilterKa2Type
            Case 1
                rdiKa2Main.Checked = True
            Case 2
                rdiKa2Multi.Checked = True
        End Select
        ' FilterKa2Cnt is a string count written by btnSet_Click. Each stored code is looked up by
        ' comparing it with SpecialKaCode entries, and the matching position is checked in clbKa2.
        For i = 0 To CInt(FilterKa2Cnt) - 1
            For Cnt = 0 To SpecialKaCnt - 1
                If SpecialKaCode(Cnt) = FilterKa2(i) Then clbKa2.SetItemChecked(Cnt, True)
            Next
        Next
        chkRoujin.Checked = (FilterRojin = 1)
        chkKourei.Checked = (FilterKourei = 1)
        chkTaisyoku.Checked = (FilterTaisyoku = 1)
        chkMisyu.Checked = (FilterMisyu = 1)
        txtKarteIDSt.Text = FilterKarteIDSt
        txtKarteIDEd.Text = FilterKarteIDEd
        chkEditKarteID.Checked = (FilterEditKarteID = 1)
        chkMale.Checked = (FilterSei = 1)
        ' When FilterSei is 0, both boxes stay unchecked. Sei() returns 0 for both checked as well
        ' as for neither, so a "both" selection comes back as neither.
        chkFemale.Checked = (FilterSei = 2)
        txtOldSt.Text = FilterNenreiSt
        txtOldEd.Text = FilterNenreiEd
        txtHo.Text = FilterHoken
        ' When FilterHokenJoken is 0, rdiHoInclude stays checked from the clear step.
        If FilterHokenJoken = 1 Then rdiHoMatch.Checked = True
        txtKo1.Text = FilterKouhi(0)
        txtKo2.Text = FilterKouhi(1)
        txtTenSt.Text = FilterTenSt
        txtTenEd.Text = FilterTenEd
        chkSyoki.Checked = (FilterSyoki = 1)
        chkNikkei.Checked = (FilterNikkei = 1)
        chkMemo.Checked = (FilterMemo = 1)
        cmbTenken.SelectedIndex = FilterTenken
        ' When FilterTenkenKekka is 0, rdiTenkenKekkaNasi stays checked from the clear step.
        Select Case FilterTenkenKekka
            Case 1
                rdiTenkenKekka.Checked = True
            Case 2
                rdiTenkenKekkaNo.Checked = True
        End Select
        ' 事由 holds 1-based item numbers and 特記 the two-digit code in front of each item.
        For i = 0 To 2
            ' FilterJiyuu and FilterTokki each hold three slots, and empty slots are skipped. For
            ' example, FilterJiyuu {"2","5",""} checks items 1 and 4.
            If FilterJiyuu(i) <> "" Then clbJiyuu.SetItemChecked(CInt(FilterJiyuu(i)) - 1, True)
            For Cnt = 0 To clbTokki.Items.Count - 1
                If FilterTokki(i) <> "" AndAlso ZeroStr(FilterTokki(i), 2, 0) = Mid(clbTokki.Items(Cnt), 1, 2) Then clbTokki.SetItemChecked(Cnt, True)
            Next
        Next
        ' The stored value is a string of single-digit item numbers built by CheckedNos. For
        ' example, "13" checks boxes 1 and 3 and leaves 2 and 4 unchecked.
        chkHyojyunHutan1.Checked = (InStr(FilterHyojyunHutanKubun, "1") <> 0)
        chkHyojyunHutan2.Checked = (InStr(FilterHyojyunHutanKubun, "2") <> 0)
        chkHyojyunHutan3.Checked = (InStr(FilterHyojyunHutanKubun, "3") <> 0)
        chkHyojyunHutan4.Checked = (InStr(FilterHyojyunHutanKubun, "4") <> 0)
        chkDPCNyuinKubun1.Checked = (InStr(FilterDPCNyuinKubun, "1") <> 0)
        chkDPCNyuinKubun2.Checked = (InStr(FilterDPCNyuinKubun, "2") <> 0)
        chkDPCNyuinKubun3.Checked = (InStr(FilterDPCNyuinKubun, "3") <> 0)
        cmbFilterTanni.SelectedIndex = FilterTanni
        ' A flag of 0 leaves rdiOr checked from the clear step. Only 1 switches the condition to
        ' rdiAnd.
        If FilterJoken(0) = 1 Then rdiAnd1.Checked = True
        If FilterJoken(1) = 1 Then rdiAnd2.Checked = True
        If FilterJoken(2) = 1 Then rdiAnd3.Checked = True
        If FilterJoken(3) = 1 Then rdiAnd4.Checked = True
        If FilterJoken(4) = 1 Then rdiAnd5.Checked = True
        chkUnMatch1.Checked = (FilterUnMatch(0) = 1)
        chkUnMatch2.Checked = (FilterUnMatch(1) = 1)
        chkUnMatch3.Checked = (FilterUnMatch(2) = 1)
        chkUnMatch4.Checked = (FilterUnMatch(3) = 1)
        chkUnMatch5.Checked = (FilterUnMatch(4) = 1)
        chkExceedDay1.Checked = (FilterExceedDay(0) = 1)
        chkExceedDay2.Checked = (FilterExceedDay(1) = 1)
        chkExceedDay3.Checked = (FilterExceedDay(2) = 1)
        chkExceedDay4.Checked = (FilterExceedDay(3) = 1)
        chkExceedDay5.Checked = (FilterExceedDay(4) = 1)
        ' Loads the rows first, then calls JyokenNavi1 to 5 and autosizes the columns, so the
        ' widths reflect the loaded contents.
        JyokenListSet(lsvJyokenList1, FilterContents1)
        JyokenListSet(lsvJyokenList2, FilterContents2)
        JyokenListSet(lsvJyokenList3, FilterContents3)
        JyokenListSet(lsvJyokenList4, FilterContents4)
        JyokenListSet(lsvJyokenList5, FilterContents5)

        JyokenNavi1()
        JyokenNavi2()
        JyokenNavi3()
        JyokenNavi4()
        JyokenNavi5()
        ListAjust("JL1")
        ListAjust("JL2")
        ListAjust("JL3")
        ListAjust("JL4")
        ListAjust("JL5")
    End Sub

    ''' <summary>条件の配列を条件リストに（最初の空の行まで）</summary>
    Private Sub JyokenListSet(ByVal lsv As ListView, ByVal Contents(,) As String)
        ' UBound with one argument gives the upper bound of the first dimension, that is, the row
        ' count minus one.
        For i As Integer = 0 To UBound(Contents)
            ' Stops at the first row whose type column is empty or Nothing, since VB treats
            ' Nothing as equal to "". The extra blank row that JyokenListGet appends therefore
            ' ends the copy, and an empty list adds nothing.
            If Contents(i, 0) = "" Then Exit For
            Dim item As ListViewItem = lsv.Items.Add(Contents(i, 0))
            ' Columns 1 to 9 become subitems after the main text in column 0, matching the ten
            ' headers created in FilterContentsInit.
            For j As Integer = 1 To 9
                item.SubItems.Add(Contents(i, j))
            Next
        Next
    End Sub

    ''' <summary>条件リストを条件の配列に（行数＋１行、最後の行は条件ではない）</summary>
    Private Function JyokenListGet(ByVal lsv As ListView) As String(,)
        ' The bounds are inclusive, giving Count+1 rows and 11 columns. For example, 3 items
        ' produce rows 0 to 3, and row 3 stays Nothing and acts as the terminator for
        ' JyokenListSet. Column 10 is never filled.
        Dim Contents(lsv.Items.Count, 10) As String
        For i As Integer = 0 To lsv.Items.Count - 1
            For j As Integer = 0 To 9
                ' Every item must have at least ten subitems (the main text plus nine), or this
                ' index throws.
                Contents(i, j) = lsv.Items(i).SubItems(j).Text
            Next
        Next
        Return Contents
    End Function

    ''' <summary>設定・保存の前の入力チェック</summary>
    Private Function FilterInputCheck() As Boolean
        ' The three-item limit keeps CheckedCodes within its fixed three slots. Without this
        ' check, a fourth checked entry would overrun its array in btnSet_Click.
        If clbJiyuu.CheckedItems.Count > 3 Or clbTokki.CheckedItems.Count > 3 Then
            MsgBox("事由と特記はそれぞれ３つまで選択できます。", MsgBoxStyle.Exclamation, "フィルタ設定")
            Return False
        End If
        ' The IsNumeric checks guard the CInt conversions in btnSet_Click. The order of the start
        ' and end values is not checked here.
        If Not (IsNumeric(txtOldSt.Text) And IsNumeric(txtOldEd.Text) And IsNumeric(txtTenSt.Text) And IsNumeric(txtTenEd.Text)) Then
            MsgBox("年齢範囲と点数指定は数値で入力してください。", MsgBoxStyle.Exclamation, "フィルタ設定")
            Return False
        End If
        Return True
    End Function

    ''' <summary>診療科のチェック項目番号（1～）のカンマ区切り、なしは "0"</summary>
    Private Function KaStr() As String
        ' For example, checked indices 0 and 2 give "1,3", and no checks give "0".
        ' FilterContentsSet parses this format back.
        Dim s As String = "0"
        For Each i As Integer In clbKa.CheckedIndices
            If s = "0" Then s = CStr(i + 1) Else s = s & "," & (i + 1)
        Next
        Return s
    End Function

    Private Function Ka2Type() As Integer
        ' Returns 0 when neither rdiKa2Main nor rdiKa2Multi is checked, which is the rdiKa2All
        ' state that FilterContentsSet restores by default.
        Return If(rdiKa2Main.Checked, 1, If(rdiKa2Multi.Checked, 2, 0))
    End Function

    ''' <summary>性別 1=男 2=女、両方か指定なしは 0</summary>
    Private Function Sei() As Integer
        ' For example, male only gives 1 and female only gives 2. Both checked, or neither, gives
        ' 0.
        Return If(chkMale.Checked = chkFemale.Checked, 0, If(chkMale.Checked, 1, 2))
    End Function

    Private Function TenkenKekka() As Integer
        ' Returns 0 when neither rdiTenkenKekka nor rdiTenkenKekkaNo is checked, matching the
        ' default that FilterContentsSet leaves alone.
        Return If(rdiTenkenKekka.Checked, 1, If(rdiTenkenKekkaNo.Checked, 2, 0))
    End Function

    ''' <summary>事由（項目番号 1～）または特記（先頭２桁のコード）のチェック３つまで</summary>
    Private Function CheckedCodes(ByVal clb As CheckedListBox) As String()
        ' Always returns three slots, with unused ones left as "". Callers must have limited the
        ' checks to three, as FilterInputCheck does.
        Dim Codes() As String = {"", "", ""}
        Dim n As Integer = 0
        For Each i As Integer In clb.CheckedIndices
            ' The Is comparison on the control reference picks the format. clbTokki stores its
            ' two-character prefix, and any other list stores its 1-based item number.
            Codes(n) = If(clb Is clbTokki, Mid(clb.Items(i), 1, 2), CStr(i + 1))
            n += 1
        Next
        Return Codes
    End Function

    ''' <summary>チェックされたものの番号（1～）を並べた文字列（例 "13"）</summary>
    Private Function CheckedNos(ByVal ParamArray chk() As CheckBox) As String
        Dim s As String = ""
        For i As Integer = 0 To UBound(chk)
            ' Numbers are appended as digits without separators, so the format stays unambiguous
            ' only for up to nine boxes. FilterContentsSet reads it back with InStr.
            If chk(i).Checked Then s = s & (i + 1)
        Next
        Return s
    End Function

    ''' <summary>条件１～５のチェックの有無を "1"／"0" で</summary>
    Private Function Flags(ByVal ParamArray chk() As Object) As String()
        ' The parameter is Object so that both RadioButton and CheckBox controls can be passed.
        ' Checked is resolved by late binding at run time.
        Dim f(UBound(chk)) As String
        For i As Integer = 0 To UBound(chk)
            f(i) = If(chk(i).Checked, "1", "0")
        Next
        Return f
    End Function

    ''' <summary>フィルタ設定：画面の条件をフィルタ設定に入れて閉じる</summary>
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click
        Dim i As Integer

        ' Validation happens before any Filter* variable is written, so a rejected input leaves
        ' the previous filter untouched.
        If Not FilterInputCheck() Then Exit Sub

        FilterSeikyu = cmbSyahoKokuho.SelectedIndex
        FilterNyuGai = cmbNyuGai.SelectedIndex
        FilterKa = KaStr()
        FilterKa2Type = Ka2Type()
        FilterKa2Cnt = CStr(clbKa2.CheckedIndices.Count)
        ' ReDim with an inclusive bound allocates Count+1 slots. FilterKa2Cnt, not the array
        ' length, tells FilterContentsSet how many slots to read.
        ReDim FilterKa2(clbKa2.CheckedIndices.Count)
        For i = 0 To clbKa2.CheckedIndices.Count - 1
            FilterKa2(i) = SpecialKaCode(clbKa2.CheckedIndices(i))
        Next
        FilterRojin = If(chkRoujin.Checked, 1, 0)
        FilterKourei = If(chkKourei.Checked, 1, 0)
        FilterTaisyoku = If(chkTaisyoku.Checked, 1, 0)
        FilterMisyu = If(chkMisyu.Checked, 1, 0)
        FilterKarteIDSt = txtKarteIDSt.Text
        FilterKarteIDEd = txtKarteIDEd.Text
        FilterEditKarteID = If(chkEditKarteID.Checked, 1, 0)
        FilterSei = Sei()
        ' CInt accepts any text that passed IsNumeric and rounds fractions to the nearest even
        ' integer, so "2.5" becomes 2.
        FilterNenreiSt = CInt(txtOldSt.Text)
        FilterNenreiEd = CInt(txtOldEd.Text)
        FilterHoken = txtHo.Text
        FilterHokenJoken = If(rdiHoMatch.Checked, 1, 0)
        FilterKouhi(0) = txtKo1.Text
        FilterKouhi(1) = txtKo2.Text
        FilterTenSt = CInt(txtTenSt.Text)
        FilterTenEd = CInt(txtTenEd.Text)
        FilterSyoki = If(chkSyoki.Checked, 1, 0)
        FilterNikkei = If(chkNikkei.Checked, 1, 0)
        FilterMemo = If(chkMemo.Checked, 1, 0)
        FilterTenken = cmbTenken.SelectedIndex
        FilterTenkenKekka = TenkenKekka()
        ' Copies into the existing FilterJiyuu and FilterTokki arrays starting at index 0, so each
        ' needs room for three elements.
        CheckedCodes(clbJiyuu).CopyTo(FilterJiyuu, 0)
        CheckedCodes(clbTokki).CopyTo(FilterTokki, 0)
        FilterHyojyunHutanKubun = CheckedNos(chkHyojyunHutan1, chkHyojyunHutan2, chkHyojyunHutan3, chkHyojyunHutan4)
        FilterDPCNyuinKubun = CheckedNos(chkDPCNyuinKubun1, chkDPCNyuinKubun2, chkDPCNyuinKubun3)
        FilterTanni = cmbFilterTanni.SelectedIndex
        ' Each flag is "1" or "0" and is converted back to Integer below. FilterJoken therefore
        ' holds 1 for rdiAnd and 0 otherwise, which is how FilterContentsSet reads it.
        Dim Joken() As String = Flags(rdiAnd1, rdiAnd2, rdiAnd3, rdiAnd4, rdiAnd5)
        Dim UnMatch() As String = Flags(chkUnMatch1, chkUnMatch2, chkUnMatch3, chkUnMatch4, chkUnMatch5)
        Dim ExceedDay() As String = Flags(chkExceedDay1, chkExceedDay2, chkExceedDay3, chkExceedDay4, chkExceedDay5)
        Dim lsv() As ListView = {lsvJyokenList1, lsvJyokenList2, lsvJyokenList3, lsvJyokenList4, lsvJyokenList5}
        For i = 0 To 4
            FilterJoken(i) = CInt(Joken(i))
            FilterUnMatch(i) = CInt(UnMatch(i))
            FilterExceedDay(i) = CInt(ExceedDay(i))
            ' FilterItemCount records each list's row count, which excludes the blank terminator
            ' row that JyokenListGet adds.
            FilterItemCount(i) = lsv(i).Items.Count
        Next
        FilterContents1 = JyokenListGet(lsvJyokenList1)
        FilterContents2 = JyokenListGet(lsvJyokenList2)
        FilterContents3 = JyokenListGet(lsvJyokenList3)
        FilterContents4 = JyokenListGet(lsvJyokenList4)
        FilterContents5 = JyokenListGet(lsvJyokenList5)

        ' FilterSet becomes True only here, after every variable has been written. The name edited
        ' on the form, held in FilterNewName since load, replaces FilterName.
        FilterSet = True
        FilterName = FilterNewName
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' No Filter* variable is written on cancel, so the filter stays exactly as it was when the
        ' form opened.
        FilterSet = False
        Me.Close()
    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ' Resets the controls only. The Filter* variables change only if Set is pressed
        ' afterwards. The JyokenNavi calls follow the same order used after loading.
        FilterContentsClear()
        JyokenNavi1()
        JyokenNavi2()
        JyokenNavi3()
        JyokenNavi4()
        JyokenNavi5()
    End Sub

End Class
