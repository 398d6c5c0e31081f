Imports ERezept2.ModuleCode
Imports ERezept2.ModuleMain
Imports ERezept2.ModuleText
Imports ERezept2.ModuleTools

Partial Public Class Form_RezeptFilter
    Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナによって生成されたコード "
#End Region

    ''' <summary>フォームロード</summary>
    Private Sub Form_RezeptFilter_Load(ByVal sender As Object, ByVal e As System.EventArgs)

        ' Only the exact value "Admin" shows the two save buttons, and any other mode, including
        ' an empty one, hides them. Both branches set Visible, so the result never rests on the
        ' designer default. The steps after this must run in order: init fills the lists, clear
        ' resets them to defaults, and set runs last so the saved filter overrides those defaults.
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
        ' Fills every list and builds the table columns. Blank entries in the source arrays are
        ' skipped, so once a blank precedes an entry, its list position no longer matches its
        ' array index.
        Dim i As Integer
        Dim s As String
        Dim lsv As System.Windows.Forms.ListView

        '８相病名確認課をセット（0～9）--------------------------
        clbKa.Items.Clear()
        ' For Each throws if Kamei is Nothing, while an empty array just leaves the list empty.
        For Each s In Kamei
            If s <> "" Then clbKa.Items.Add(s)
        Next

        '８相病名確認課詳細をセット（0～9）----------------------
        clbKa2.Items.Clear()
        For Each s In SpecialKaCode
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
        ' UBound of a zero-length array is -1, so the loop then runs zero times.
        For i = 0 To UBound(Tokki)
            ' The array index is put in front of each text, so the index stays readable even
            ' though skipped blanks shift the list positions.
            If Tokki(i) <> "" Then clbTokki.Items.Add(ZeroStr(i, 2, 0) & ":" & Tokki(i))
        Next

        '抽出種別の選択項目を追加---------------------------------
        clbSyuList.Items.Clear()
        ' Every item type starts checked, and FilterContentsClear checks every entry again, so
        ' both steps give the same default.
        clbSyuList.Items.Add("傷病名", True)
        clbSyuList.Items.Add("診療行為", True)
        clbSyuList.Items.Add("医薬品", True)
        clbSyuList.Items.Add("医療材料", True)
        clbSyuList.Items.Add("コメント", True)
        clbSyuList.Items.Add("診断群分類(DPCのみ)", True)

        '選択条件　選択項目表のカラム見出しを設定----------------------------------------------
        lsv = lsvSelectList
        ' ListView.Clear removes the columns as well as the rows, so running this again does not
        ' add a second set of headers.
        lsv.Clear()
        ' Rows stay in the order they are added.
        lsv.Sorting = SortOrder.None
        lsv.Columns.Add("種別", 40, HorizontalAlignment.Left)
        lsv.Columns.Add("ﾚｾｺｰﾄﾞ･分類", 100, HorizontalAlignment.Left)
        lsv.Columns.Add("区分･IDC10", 80, HorizontalAlignment.Left)
        lsv.Columns.Add("内容", 400, HorizontalAlignment.Left)
        lsv.Columns.Add("点数･単価", 70, HorizontalAlignment.Right)

        '選択条件　条件項目表のカラム見出しを設定（全５枚）-------------------------------------
        lsv = lsvJyokenList1
        ' The five condition tables share one column layout, so a column change has to be made in
        ' all five.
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
        ' Setting SelectedIndex to 0 throws ArgumentOutOfRangeException on an empty combo box, so
        ' these boxes must already hold items when this runs.
        cmbRyoHantei1.SelectedIndex = 0
        cmbRyoHantei2.SelectedIndex = 0
        cmbRyoHantei3.SelectedIndex = 0
        cmbRyoHantei4.SelectedIndex = 0
        cmbRyoHantei5.SelectedIndex = 0

    End Sub

    ''' <summary>条件１～５リストビューの見出しを最適化</summary>
    Private Sub ListAjust(ByVal ItemKubun As String)
        ' Resizes the columns of the one table picked by key: "SL" picks the selection table and
        ' "JL1" to "JL5" the condition tables. Any other key changes nothing.
        Dim i As Integer
        i = 0
        Select Case ItemKubun
            Case "SL"
                For Each col As ColumnHeader In lsvSelectList.Columns
                    ' In Windows Forms a width of -2 sizes the column to fit its header text, and
                    ' on the last column it fills the remaining width.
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
        ' Resets every control to its default. The list entries that init added are kept, and only
        ' checks, selections, texts and table rows are cleared.
        Dim i As Integer

        ' These combo boxes must hold items, or setting index 0 throws.
        cmbSyahoKokuho.SelectedIndex = 0
        cmbNyuGai.SelectedIndex = 0
        '８科
        Do Until clbKa.CheckedItems.Count = 0
            ' Always unchecks the first checked index. Each uncheck shrinks CheckedIndices, so
            ' walking it by position or with For Each would skip entries or fail. The loop ends
            ' once nothing is checked, and it does not run at all when nothing was checked.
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
        ' Age and points default to the ranges 0 to 999 and 0 to 99999999, held as text.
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
            ' Here every position is unchecked by index instead, which needs no re-read of the
            ' checked set because the item count does not change.
            clbJiyuu.SetItemChecked(i, False)
        Next
        ' Unchecking leaves the highlighted selection in place, so it is cleared separately.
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
            ' Item types go back to all checked, the same state init creates.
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

    Private Sub FilterContentsSet()
    End Sub

End Class
