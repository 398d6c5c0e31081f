Partial Public Class Form_RezeptFilter
    Inherits System.Windows.Forms.Form

#Region "数量条件のイベントハンドラ"
    ''' <summary>
    ''' Enter in any control of condition group 1 registers that group. Each handler lists only its
    ''' own group's controls, so a control added to a group must be added here too, and the button
    ''' number must match the group.
    ''' </summary>
    Private Sub SuuryoJoken1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRyoHantei1.KeyPress, txtSouRyo1.KeyPress, txtSuu1.KeyPress, txtRyo1.KeyPress, chkExceedDay1.KeyPress
        ' Keys.Enter has the value 13, the same as the carriage-return character that Enter
        ' produces in KeyPress. PerformClick runs btnRegist_Click as if the user had clicked, so
        ' checks and write-back behave identically. That handler finds its group from the button
        ' name's last digit, "1".
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnRegist1.PerformClick()
        End If
    End Sub
    Private Sub SuuryoJoken2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRyoHantei2.KeyPress, txtSouRyo2.KeyPress, txtSuu2.KeyPress, txtRyo2.KeyPress, chkExceedDay2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnRegist2.PerformClick()
        End If
    End Sub
    Private Sub SuuryoJoken3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRyoHantei3.KeyPress, txtSouRyo3.KeyPress, txtSuu3.KeyPress, txtRyo3.KeyPress, chkExceedDay3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnRegist3.PerformClick()
        End If
    End Sub
    Private Sub SuuryoJoken4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRyoHantei4.KeyPress, txtSouRyo4.KeyPress, txtSuu4.KeyPress, txtRyo4.KeyPress, chkExceedDay4.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnRegist4.PerformClick()
        End If
    End Sub
    Private Sub SuuryoJoken5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRyoHantei5.KeyPress, txtSouRyo5.KeyPress, txtSuu5.KeyPress, txtRyo5.KeyPress, chkExceedDay5.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnRegist5.PerformClick()
        End If
    End Sub
#End Region

#Region "フィルタリストのコンテキストメニューイベント"
    ''' <summary>
    ''' The four boxes are the only criteria SelectListAdd reads, so after clearing them the next
    ''' btnLimit_Click lists every row that has a code in each checked kind.
    ''' </summary>
    Private Sub btnClearInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearInput.Click
        ' Clears only these four inputs. The department checks and the filter list are left as
        ' they are.
        txtReCode.Text = ""
        txtKubun.Text = ""
        txtLimitStr.Text = ""
        txtTensu.Text = ""
    End Sub
    Private Sub btnKaAllSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaAllSelect.Click
        Dim i As Integer
        ' An empty list skips the loop. SetItemChecked raises ItemCheck once per item.
        For i = 0 To clbKa.Items.Count - 1
            clbKa.SetItemChecked(i, True)
        Next
    End Sub
    Private Sub btnKaAllRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaAllRelease.Click
        Dim i As Integer
        For i = 0 To clbKa.Items.Count - 1
            clbKa.SetItemChecked(i, False)
        Next
    End Sub
    Private Sub cmnuListCodeCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuListCodeCopy.Click
        ' Rejects both zero and several selected entries, so SelectedItems(0) below always exists.
        If lsvSelectList.SelectedItems.Count <> 1 Then
            MsgBox("コードコピーは１つ選択されている状態でのみ有効です。", MsgBoxStyle.Information, "コードコピー")
            Exit Sub
        End If

        ' Column 1 holds the code. The row needs at least two columns. True keeps the text on the
        ' clipboard after the application exits.
        Clipboard.SetDataObject(lsvSelectList.SelectedItems(0).SubItems(1).Text, True)
    End Sub
    Private Sub cmnuListContentsCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuListContentsCopy.Click
        If lsvSelectList.SelectedItems.Count <> 1 Then
            MsgBox("内容コピーは１つ選択されている状態でのみ有効です。", MsgBoxStyle.Information, "内容コピー")
            Exit Sub
        End If

        ' Column 3 holds the content, so every row must have at least four columns or this throws.
        Clipboard.SetDataObject(lsvSelectList.SelectedItems(0).SubItems(3).Text, True)
    End Sub
#End Region

    ''' <summary>
    ''' Same as the clbKa handlers, applied to the second department list.
    ''' </summary>
    Private Sub btnKa2AllSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKa2AllSelect.Click
        Dim i As Integer
        For i = 0 To clbKa2.Items.Count - 1
            clbKa2.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub btnKa2AllRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKa2AllRelease.Click
        Dim i As Integer
        For i = 0 To clbKa2.Items.Count - 1
            clbKa2.SetItemChecked(i, False)
        Next
    End Sub

#Region "条件リストのイベントハンドラ"
    ''' <summary>種別の略称（フィルタ実行が条件の種別として見る名前）、cmbSyu と clbSyuList の並び順</summary>
    Private ReadOnly SyuName() As String = {"傷病", "診療", "医薬", "材料", "ｺﾒﾝﾄ", "分類", "詳記"}

    ''' <summary>押されたコントロールと同じ条件番号（名前の末尾の数字）の、名前が CtlName で始まるコントロール</summary>
    Private Function JyokenCtl(ByVal CtlName As String, ByVal sender As Object) As Object
        ' Takes only the last character of the sender's name, so it works for groups 1 to 9 only,
        ' e.g. btnRegist3 with "txtRyo" gives txtRyo3. True searches child containers such as tab
        ' pages. Index (0) throws when no control of that name exists.
        Return Controls.Find(CtlName & Strings.Right(sender.Name, 1), True)(0)
    End Function

    ''' <summary>選択した条件の名称と数量条件等を表示</summary>
    Private Sub lsvJyokenList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvJyokenList1.SelectedIndexChanged, lsvJyokenList2.SelectedIndexChanged, lsvJyokenList3.SelectedIndexChanged, lsvJyokenList4.SelectedIndexChanged, lsvJyokenList5.SelectedIndexChanged
        ' SelectedIndexChanged also fires when the selection becomes empty, e.g. on deselecting or
        ' removing rows, so there is nothing to show then.
        If sender.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = sender.SelectedItems(0)
        Dim cmb As ComboBox = JyokenCtl("cmbRyoHantei", sender)
        ' The column layout is shared with btnRegist_Click and JyokenAdd: 3 content, 5 exceed-day
        ' mark, 6 quantity, 7 count, 8 total, 9 judgement text.
        JyokenCtl("lblItemName", sender).Text = item.SubItems(3).Text
        ' Any non-empty text counts as checked. btnRegist_Click writes only "○" or "".
        JyokenCtl("chkExceedDay", sender).Checked = (item.SubItems(5).Text <> "")
        JyokenCtl("txtRyo", sender).Text = item.SubItems(6).Text
        JyokenCtl("txtSuu", sender).Text = item.SubItems(7).Text
        JyokenCtl("txtSouRyo", sender).Text = item.SubItems(8).Text
        ' FindStringExact returns -1 for empty or unknown text, e.g. a row without quantity
        ' conditions. Math.Max turns that into 0, so the first judgement is shown instead of an
        ' empty combo.
        cmb.SelectedIndex = Math.Max(0, cmb.FindStringExact(item.SubItems(9).Text))
    End Sub

    ''' <summary>数量条件等を選択した条件に書き込む（フィルタ実行は数量と総量を CSng、回数を CInt で読む）</summary>
    Private Sub btnRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegist1.Click, btnRegist2.Click, btnRegist3.Click, btnRegist4.Click, btnRegist5.Click
        Dim lsv As ListView = JyokenCtl("lsvJyokenList", sender)
        ' With no row selected, the click does nothing and shows no message.
        If lsv.SelectedItems.Count = 0 Then Exit Sub
        Dim item As ListViewItem = lsv.SelectedItems(0)
        Dim Ryo As String = Trim(JyokenCtl("txtRyo", sender).Text)
        Dim Suu As String = Trim(JyokenCtl("txtSuu", sender).Text)
        Dim SouRyo As String = Trim(JyokenCtl("txtSouRyo", sender).Text)

        ' Column 0 holds a SyuName abbreviation. InStr finds allowed kinds at a positive position,
        ' e.g. "医薬" at 4. "傷病" or "ｺﾒﾝﾄ" give 0 and are rejected.
        If InStr("診療,医薬,材料", item.Text) = 0 Then
            MsgBox("数量条件等は診療行為・医薬品・医療材料のみ指定できます。", MsgBoxStyle.Exclamation, "数量条件等の指定")
            Exit Sub
        End If
        ' A blank field means no condition. Example: quantity "2", count "", total "abc" fails the
        ' third pair, so a message appears and nothing is written.
        If Not ((Ryo = "" Or IsNumeric(Ryo)) And (Suu = "" Or IsNumeric(Suu)) And (SouRyo = "" Or IsNumeric(SouRyo))) Then
            MsgBox("数量・回数・総量は数値で入力してください。", MsgBoxStyle.Exclamation, "数量条件等の指定")
            Exit Sub
        End If

        ' Writing starts only after both checks pass, so a rejected input leaves the row
        ' unchanged.
        item.SubItems(5).Text = If(JyokenCtl("chkExceedDay", sender).Checked, "○", "")
        item.SubItems(6).Text = Ryo
        item.SubItems(7).Text = Suu
        item.SubItems(8).Text = SouRyo
        ' The judgement is kept only if at least one number was entered. With all three blank,
        ' column 9 stays empty, and the display handler maps that back to the combo's first entry.
        item.SubItems(9).Text = If(Ryo & Suu & SouRyo = "", "", JyokenCtl("cmbRyoHantei", sender).Text)
    End Sub

    Private Sub btnSelectDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectDelete1.Click, btnSelectDelete2.Click, btnSelectDelete3.Click, btnSelectDelete4.Click, btnSelectDelete5.Click
        Dim lsv As ListView = JyokenCtl("lsvJyokenList", sender)
        ' Each Remove shrinks SelectedItems, so the loop keeps taking index 0 until none remain.
        Do While lsv.SelectedItems.Count > 0
            lsv.SelectedItems(0).Remove()
        Loop
    End Sub

    Private Sub btnAllDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllDelete1.Click, btnAllDelete2.Click, btnAllDelete3.Click, btnAllDelete4.Click, btnAllDelete5.Click
        ' Clears every row of that group's list without asking for confirmation.
        JyokenCtl("lsvJyokenList", sender).Items.Clear()
    End Sub

    ''' <summary>表示中の条件タブの条件リストに１行追加（数量条件等の列は空）</summary>
    Private Sub JyokenAdd(ByVal Syu As String, ByVal Code As String, ByVal Kubun As String, ByVal Naiyou As String, ByVal Ten As String)
        ' Tab index 0 to 4 maps to groups 1 to 5, so the tab order must match the control
        ' numbering. Added conditions go to whichever tab is visible.
        Dim No As Integer = TabControl1.SelectedIndex + 1
        Dim lsv As ListView = Controls.Find("lsvJyokenList" & No, True)(0)
        ' Columns 5 to 9 start empty until btnRegist_Click fills them.
        lsv.Items.Add(New ListViewItem(New String() {Syu, Code, Kubun, Naiyou, Ten, "", "", "", "", ""}))
        ListAjust("JL" & No)
    End Sub

    ''' <summary>条件追加：種別と文字列（内容に含む）の条件</summary>
    Private Sub btnTextSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTextSet.Click
        If Trim(txtTextStr.Text) = "" Then Exit Sub
        ' cmbSyu.SelectedIndex indexes SyuName directly, so the combo needs a selection and its
        ' items must follow SyuName's order.
        JyokenAdd(SyuName(cmbSyu.SelectedIndex), "", "", Trim(txtTextStr.Text), "")
    End Sub

    ''' <summary>全条件追加・選択条件追加：選択リストの行を条件に</summary>
    Private Sub btnSelectSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectSet.Click, btnSelectAll.Click
        ' Both buttons share this handler. btnSelectAll copies every row and btnSelectSet only the
        ' selected ones, in list order. item.Text is already a SyuName abbreviation, so
        ' btnRegist_Click's kind check works on these rows.
        For Each item As ListViewItem In lsvSelectList.Items
            If sender Is btnSelectAll Or item.Selected Then JyokenAdd(item.Text, item.SubItems(1).Text, item.SubItems(2).Text, item.SubItems(3).Text, item.SubItems(4).Text)
        Next
    End Sub

    ''' <summary>絞り込み：読み込まれているマスタから、検索種別とコード・区分・点数・内容で選択リストを作る</summary>
    Private Sub btnLimit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLimit.Click
        Dim i As Integer
        ' Clearing first makes each run replace the list. BeginUpdate and EndUpdate suppress
        ' repainting while many rows are added.
        lsvSelectList.BeginUpdate()
        lsvSelectList.Items.Clear()
        ' The checked-list indexes 0 to 5 are passed as Syu and map to SyuName entries. Index 6,
        ' 詳記, has no branch here.
        If clbSyuList.GetItemChecked(0) Then
            For i = 0 To UBound(MstBData)
                ' UBound reads the first dimension, which holds the rows. Each master supplies its
                ' own columns, e.g. MstSData takes its class from column 8 and its points from
                ' column 6. Masters passing "" as points drop out whenever a points criterion is
                ' set, because IsNumeric("") is False.
                SelectListAdd(0, MstBData(i, 0), MstBData(i, 4), MstBData(i, 1), MstBData(i, 2), "")
            Next
        End If
        If clbSyuList.GetItemChecked(1) Then
            For i = 0 To UBound(MstSData)
                SelectListAdd(1, MstSData(i, 0), MstSData(i, 8), MstSData(i, 1), MstSData(i, 2), MstSData(i, 6))
            Next
        End If
        If clbSyuList.GetItemChecked(2) Then
            For i = 0 To UBound(MstYData)
                SelectListAdd(2, MstYData(i, 0), "", MstYData(i, 1), MstYData(i, 2), MstYData(i, 4))
            Next
        End If
        If clbSyuList.GetItemChecked(3) Then
            For i = 0 To UBound(MstTData)
                SelectListAdd(3, MstTData(i, 0), "", MstTData(i, 1), MstTData(i, 2), MstTData(i, 4))
            Next
        End If
        If clbSyuList.GetItemChecked(4) Then
            For i = 0 To UBound(MstCData)
                SelectListAdd(4, MstCData(i, 0), "", MstCData(i, 1), MstCData(i, 2), "")
            Next
        End If
        If clbSyuList.GetItemChecked(5) Then
            For i = 0 To UBound(MstDPCDataA)
                ' This kind uses column 3 as code and column 4 as name, with no kana, class or
                ' points.
                SelectListAdd(5, MstDPCDataA(i, 3), "", MstDPCDataA(i, 4), "", "")
            Next
        End If
        lsvSelectList.EndUpdate()
        ListAjust("SL")
    End Sub

    ''' <summary>
    ''' Adds one master row to the select list when it passes the screen's criteria: the code and
    ''' the class start with what was typed, the points compare as chosen, and every
    ''' space-separated word of the content is in the name or its kana.
    ''' </summary>
    Private Sub SelectListAdd(ByVal Syu As Integer, ByVal Code As String, ByVal Kubun As String, ByVal Naiyou As String, ByVal Kana As String, ByVal Ten As String)
        If Code = "" Then Exit Sub
        ' Position 1 means a prefix match. Typing "61" keeps "6101" but not "1610", where the
        ' match is at position 2. A box of only spaces trims to empty, for which InStr returns 1,
        ' so it filters nothing.
        If txtReCode.Text <> "" AndAlso InStr(1, Code, Trim(txtReCode.Text), CompareMethod.Text) <> 1 Then Exit Sub
        If txtKubun.Text <> "" AndAlso InStr(1, Kubun, Trim(txtKubun.Text), CompareMethod.Text) <> 1 Then Exit Sub
        If Trim(txtTensu.Text) <> "" Then
            If Not IsNumeric(Ten) Then Exit Sub
            ' Val reads the leading number. With over selected and 100 typed, "85" is dropped and
            ' "100" kept, since only smaller values fail. If no radio is checked, only the numeric
            ' requirement applies.
            If rdiTensuMatch.Checked And Val(Ten) <> Val(txtTensu.Text) Then Exit Sub
            If rdiTensuOver.Checked And Val(Ten) < Val(txtTensu.Text) Then Exit Sub
            If rdiTensuUnder.Checked And Val(Ten) > Val(txtTensu.Text) Then Exit Sub
        End If
        ' Full-width spaces become half-width so both separate words. Empty pieces from repeated
        ' spaces are skipped. Every word must appear somewhere in name or kana, e.g. "胃 錠" needs
        ' both. The tab keeps a word from matching across the join.
        For Each s As String In Split(Replace(txtLimitStr.Text, "　", " "), " ")
            If s <> "" AndAlso InStr(Naiyou & vbTab & Kana, s) = 0 Then Exit Sub
        Next
        ' Syu is turned into its abbreviation here, which JyokenAdd later copies into condition
        ' rows.
        lsvSelectList.Items.Add(New ListViewItem(New String() {SyuName(Syu), Code, Kubun, Naiyou, Ten}))
    End Sub
#End Region

End Class
