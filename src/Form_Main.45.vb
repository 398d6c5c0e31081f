' Handles error-list navigation, drag-and-drop into the memo box, clipboard copying and the
' special-setup menu for the main form. Selecting a row in lsvError scrolls lsvTekiyo to the rows
' that match it. Left-button drags from lsvTekiyo, lsvSyobyo or lsvTSyobyo rebuild the shared
' DADStr from the selected rows, with columns chosen by the SpecialMemo* settings, and txtMemo
' appends whatever text is dropped on it. The special-setup handler compares SpecialCheckLabel
' before and after its dialog and uses SetupFlag to decide whether settings are written back. The
' context-menu handlers copy one cell of exactly one selected row.
Imports VB = Microsoft.VisualBasic
Partial Public Class Form_Main
    Inherits System.Windows.Forms.Form

    Private Sub lsvError_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvError.Click
        ' Both click and selection change route here, so the scroll happens even when the already
        ' selected row is clicked again.
        Call TekiyoErrorDisp()
    End Sub

    Private Sub lsvError_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lsvError.SelectedIndexChanged
        Call TekiyoErrorDisp()
    End Sub

    Private Sub TekiyoErrorDisp()
        If lsvError.SelectedItems.Count = 0 Then
            Exit Sub
        End If

        Dim strTekiyoName As String
        Dim strKinkiName As String
        Dim intLopCnt As Integer
        Dim TekiyoFindFalg As Boolean
        Dim KinkiFindFalg As Boolean

        ' Column 2 of the error row holds the name looked up in column 1 of lsvTekiyo, and column
        ' 3 the name looked up in column 2.
        strTekiyoName = lsvError.SelectedItems(0).SubItems(2).Text
        strKinkiName = lsvError.SelectedItems(0).SubItems(3).Text

        TekiyoFindFalg = False
        KinkiFindFalg = False

        intLopCnt = 0

        If strTekiyoName = "" Then
            Exit Sub
        End If

        ' An empty second name counts as already found, so the search ends at the first match of
        ' the first name.
        If strKinkiName = "" Then
            KinkiFindFalg = True
        End If

        ' Single pass: the second name is only checked on the first-name row and the rows after
        ' it, so it must appear at or below that row. Example: first name at row 3 and second name
        ' at row 5 ends the loop with intLopCnt = 6.
        Do Until (TekiyoFindFalg = True And KinkiFindFalg = True) Or intLopCnt > lsvTekiyo.Items.Count - 1
            '適用名チェック
            If TekiyoFindFalg = False Then
                If lsvTekiyo.Items(intLopCnt).SubItems(1).Text = strTekiyoName Then
                    TekiyoFindFalg = True
                End If
            End If

            '禁忌名チェック
            If TekiyoFindFalg = True Then
                ' Checked in the same iteration that sets TekiyoFindFalg, so one row can match
                ' both names.
                If KinkiFindFalg = False Then
                    If lsvTekiyo.Items(intLopCnt).SubItems(2).Text = strKinkiName Then
                        KinkiFindFalg = True
                    End If
                End If
            End If

            intLopCnt = intLopCnt + 1

        Loop

        ' intLopCnt was incremented after the last match, so intLopCnt - 1 is the row that
        ' completed the search; in the example above that is row 5. If either name is not found,
        ' nothing scrolls.
        If TekiyoFindFalg = True And KinkiFindFalg = True Then
            lsvTekiyo.Items(intLopCnt - 1).EnsureVisible()  ' EnsureVisibleメソッド アイテムが完全に表示されることを保証する
        End If

    End Sub

    Private Sub mnuToolSpecialSetup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuToolSpecialSetup.Click
        Dim frmSS As New Form_SpecialSetup
        Dim TenkenFlag As Integer
        Dim i As Integer

        ' Kept so the value after the dialog can be compared with the one before it.
        TenkenFlag = SpecialCheckLabel

        ' RezeptMax is used as a count; any nonzero value means records are loaded.
        If RezeptMax Then
            Call MemoGet()
        End If

        ' Cleared before the dialog, so WriteSetup and the message below run only if SetupFlag is
        ' set again while the dialog is open.
        SetupFlag = False
        frmSS.ShowDialog()
        frmSS.Dispose()

        ' When the setting changed, column 29 of every loaded record is reset to "0" before the
        ' records are shown again.
        If TenkenFlag <> SpecialCheckLabel Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            For i = 0 To RezeptMax - 1
                RezeptInfo(i, 29) = "0"
            Next
            Me.Cursor = System.Windows.Forms.Cursors.Default
        End If

        ' The value 1 picks the first caption; every other value picks the second.
        If SpecialCheckLabel = 1 Then
            chkTenken.Text = "未点検"
        Else
            chkTenken.Text = "点検済"
        End If

        Call TenkenKekkaUseCheck()

        If RezeptMax Then
            Call RezeptDisp()
        End If

        If SetupFlag Then
            Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
            Call WriteSetup()
            Me.Cursor = System.Windows.Forms.Cursors.Default
            MsgBox("設定情報を更新しました！", MsgBoxStyle.OKOnly Or MsgBoxStyle.Information, "特殊設定")
        End If

    End Sub

    ''' <summary>
    ''' Any text is accepted, and the drop appends the dragged text.
    ''' </summary>
    Private Sub txtMemo_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtMemo.DragEnter
        '１項目をコピーしてきた時

        If e.Data.GetDataPresent(DataFormats.Text) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' The dropped text may come from a list MouseMove handler or from another window.
    ''' </summary>
    Private Sub txtMemo_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles txtMemo.DragDrop
        '１項目をコピーしてきた時
        '　選択されている項目を追加
        txtMemo.Text = txtMemo.Text & CStr(e.Data.GetData(DataFormats.Text))
    End Sub

    '診療行為コメント表示関連
    Private Sub lsvTekiyo_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvTekiyo.MouseMove

        ' Runs on every mouse move while the left button is held, so DADStr is rebuilt from
        ' scratch each time before the drag starts.
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            DADStr = ""
            ' A count of zero converts to False, so nothing is dragged when no row is selected.
            If lsvTekiyo.SelectedItems.Count Then
                Dim i As Integer
                For i = 0 To lsvTekiyo.SelectedItems.Count - 1
                    ' Each column 0 to 4 is included only when its setting is 1; a blank cell is
                    ' filled from the nearest row above it through TekiyoUpSearch.
                    ' SelectedIndices(i) gives the list index of SelectedItems(i), which
                    ' TekiyoUpSearch needs.
                    If SpecialMemoTekiyoHutan = 1 Then
                        If lsvTekiyo.SelectedItems(i).SubItems(0).Text <> "" Then
                            DADStr = DADStr & lsvTekiyo.SelectedItems(i).SubItems(0).Text & " "
                        Else
                            DADStr = DADStr & TekiyoUpSearch(lsvTekiyo.SelectedIndices(i), 0) & " "
                        End If
                    End If

                    If SpecialMemoTekiyoSinku = 1 Then
                        If lsvTekiyo.SelectedItems(i).SubItems(1).Text <> "" Then
                            DADStr = DADStr & lsvTekiyo.SelectedItems(i).SubItems(1).Text & " "
                        Else
                            DADStr = DADStr & TekiyoUpSearch(lsvTekiyo.SelectedIndices(i), 1) & " "
                        End If
                    End If

                    If SpecialMemoTekiyoJyun = 1 Then
                        If lsvTekiyo.SelectedItems(i).SubItems(2).Text <> "" Then
                            DADStr = DADStr & lsvTekiyo.SelectedItems(i).SubItems(2).Text & " "
                        Else
                            DADStr = DADStr & TekiyoUpSearch(lsvTekiyo.SelectedIndices(i), 2) & " "
                        End If
                    End If

                    If SpecialMemoTekiyoSyubetu = 1 Then
                        If lsvTekiyo.SelectedItems(i).SubItems(3).Text <> "" Then
                            DADStr = DADStr & lsvTekiyo.SelectedItems(i).SubItems(3).Text & " "
                        Else
                            DADStr = DADStr & TekiyoUpSearch(lsvTekiyo.SelectedIndices(i), 3) & " "
                        End If
                    End If

                    If SpecialMemoTekiyoCode = 1 Then
                        If lsvTekiyo.SelectedItems(i).SubItems(4).Text <> "" Then
                            DADStr = DADStr & lsvTekiyo.SelectedItems(i).SubItems(4).Text & " "
                        Else
                            DADStr = DADStr & TekiyoUpSearch(lsvTekiyo.SelectedIndices(i), 4) & " "
                        End If
                    End If

                    ' Column 5 is always included, whatever the settings.
                    DADStr = DADStr & lsvTekiyo.SelectedItems(i).SubItems(5).Text & " "

                    If SpecialMemoTekiyoTenKai = 1 Then
                        ' Column 6 is the last field on the line, so no space follows it.
                        DADStr = DADStr & lsvTekiyo.SelectedItems(i).SubItems(6).Text
                    End If

                    DADStr = DADStr & vbNewLine
                Next
                lsvTekiyo.DoDragDrop(DADStr, DragDropEffects.Copy)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Returns the value a blank cell inherits from the rows above it. The caller only passes a row
    ''' whose cell in SubItemCnt is blank, so the scan starts on that row and moves up.
    ''' </summary>
    Private Function TekiyoUpSearch(ByVal StCnt As Integer, ByVal SubItemCnt As Integer)
        '出来高部分は指定文字削除
        If InStr(lsvTekiyo.Items(StCnt).SubItems(5).Text, "出来高部分") >= 1 Or InStr(lsvTekiyo.Items(StCnt).SubItems(5).Text, "包括評価部分") >= 1 Then
            TekiyoUpSearch = ""
        Else
            Dim UpCnt As Integer
            ' Example: column values "A", "", "" in rows 0 to 2 give "A" for row 2. When every row
            ' up to 0 is blank, the result is "-".
            For UpCnt = StCnt To 0 Step -1
                If lsvTekiyo.Items(UpCnt).SubItems(SubItemCnt).Text <> "" Then
                    TekiyoUpSearch = lsvTekiyo.Items(UpCnt).SubItems(SubItemCnt).Text
                    Exit Function
                End If
            Next
            TekiyoUpSearch = "-"
        End If
    End Function

    ''' <summary>
    ''' Same drag construction as lsvTekiyo, but for lsvSyobyo. There is no upward fill, and column
    ''' 1 is always included.
    ''' </summary>
    Private Sub lsvSyobyo_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvSyobyo.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            DADStr = ""
            If lsvSyobyo.SelectedItems.Count Then
                Dim i As Integer
                For i = 0 To lsvSyobyo.SelectedItems.Count - 1
                    If SpecialMemoSyobyoCode = 1 Then
                        DADStr = DADStr & lsvSyobyo.SelectedItems(i).SubItems(0).Text & " "
                    End If

                    ' With the setting at 1, columns 1 and 2 pass through SyobyoNoDelete so that
                    ' the text up to the first ")" is removed.
                    If SpecialMemoSyobyoNoDelete = 1 Then
                        DADStr = DADStr & SyobyoNoDelete(lsvSyobyo.SelectedItems(i).SubItems(1).Text) & " "
                    Else
                        DADStr = DADStr & lsvSyobyo.SelectedItems(i).SubItems(1).Text & " "
                    End If

                    If SpecialMemoSyobyoKaisi = 1 Then
                        If SpecialMemoSyobyoNoDelete = 1 Then
                            DADStr = DADStr & SyobyoNoDelete(lsvSyobyo.SelectedItems(i).SubItems(2).Text) & " "
                        Else
                            DADStr = DADStr & lsvSyobyo.SelectedItems(i).SubItems(2).Text & " "
                        End If
                    End If

                    If SpecialMemoSyobyoTenki = 1 Then
                        DADStr = DADStr & lsvSyobyo.SelectedItems(i).SubItems(3).Text
                    End If

                    DADStr = DADStr & vbNewLine
                Next
                lsvSyobyo.DoDragDrop(DADStr, DragDropEffects.Copy)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Mirrors lsvSyobyo_MouseMove for lsvTSyobyo, with the same columns and settings.
    ''' </summary>
    Private Sub lsvTSyobyo_MouseMove(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles lsvTSyobyo.MouseMove
        If e.Button = System.Windows.Forms.MouseButtons.Left Then
            DADStr = ""
            If lsvTSyobyo.SelectedItems.Count Then
                Dim i As Integer
                For i = 0 To lsvTSyobyo.SelectedItems.Count - 1
                    If SpecialMemoSyobyoCode = 1 Then
                        DADStr = DADStr & lsvTSyobyo.SelectedItems(i).SubItems(0).Text & " "
                    End If

                    If SpecialMemoSyobyoNoDelete = 1 Then
                        DADStr = DADStr & SyobyoNoDelete(lsvTSyobyo.SelectedItems(i).SubItems(1).Text) & " "
                    Else
                        DADStr = DADStr & lsvTSyobyo.SelectedItems(i).SubItems(1).Text & " "
                    End If

                    If SpecialMemoSyobyoKaisi = 1 Then
                        If SpecialMemoSyobyoNoDelete = 1 Then
                            DADStr = DADStr & SyobyoNoDelete(lsvTSyobyo.SelectedItems(i).SubItems(2).Text) & " "
                        Else
                            DADStr = DADStr & lsvTSyobyo.SelectedItems(i).SubItems(2).Text & " "
                        End If
                    End If

                    If SpecialMemoSyobyoTenki = 1 Then
                        DADStr = DADStr & lsvTSyobyo.SelectedItems(i).SubItems(3).Text
                    End If

                    DADStr = DADStr & vbNewLine
                Next
                lsvTSyobyo.DoDragDrop(DADStr, DragDropEffects.Copy)
            End If
        End If
    End Sub

    '傷病名削除文字処理
    Private Function SyobyoNoDelete(ByVal EditStr As String)
        ' Text without ")" is returned unchanged. Otherwise the part after the first ")" is
        ' returned, trimmed. Example: "(1) abc" has ")" at 3, so Mid takes 4 characters from
        ' position 4, giving " abc", which trims to "abc". A ")" at the end gives "".
        If InStr(EditStr, ")") = 0 Then
            SyobyoNoDelete = EditStr
        Else
            SyobyoNoDelete = Trim(Mid(EditStr, VB.InStr(EditStr, ")") + 1, Len(EditStr) - (InStr(EditStr, ")"))))
        End If

    End Function

    'コピー
    Private Sub cmnuTekiyoCopyCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuTekiyoCopyCode.Click
        ' Copying is refused unless exactly one row is selected, so multiple selections never
        ' reach the clipboard.
        If lsvTekiyo.SelectedItems.Count <> 1 Then
            MsgBox("コードコピーは１つ選択されている状態でのみ有効です。", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "コードコピー")
            Exit Sub
        End If

        ' Passing True keeps the text on the clipboard after the application exits. Column 4 is
        ' copied as-is, without the upward fill used when dragging.
        Clipboard.SetDataObject(lsvTekiyo.SelectedItems(0).SubItems(4).Text, True)
    End Sub
    Private Sub cmnuTekiyoCopyContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuTekiyoCopyContents.Click
        If lsvTekiyo.SelectedItems.Count <> 1 Then
            MsgBox("内容コピーは１つ選択されている状態でのみ有効です。", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "内容コピー")
            Exit Sub
        End If

        Clipboard.SetDataObject(lsvTekiyo.SelectedItems(0).SubItems(5).Text, True)
    End Sub
    Private Sub cmnuSyobyoCopyCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuSyobyoCopyCode.Click
        If lsvSyobyo.SelectedItems.Count <> 1 Then
            MsgBox("コードコピーは１つ選択されている状態でのみ有効です。", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "コードコピー")
            Exit Sub
        End If

        Clipboard.SetDataObject(lsvSyobyo.SelectedItems(0).SubItems(0).Text, True)
    End Sub
    Private Sub cmnuSyobyoCopyContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuSyobyoCopyContents.Click
        If lsvSyobyo.SelectedItems.Count <> 1 Then
            MsgBox("傷病名コピーは１つ選択されている状態でのみ有効です。", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "傷病名コピー")
            Exit Sub
        End If

        ' Unlike dragging, the name copy always passes through SyobyoNoDelete, whatever
        ' SpecialMemoSyobyoNoDelete is set to.
        Clipboard.SetDataObject(SyobyoNoDelete(lsvSyobyo.SelectedItems(0).SubItems(1).Text), True)
    End Sub
    Private Sub cmnuTSyobyoCopyCode_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuTSyobyoCopyCode.Click
        If lsvTSyobyo.SelectedItems.Count <> 1 Then
            MsgBox("コードコピーは１つ選択されている状態でのみ有効です。", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "コードコピー")
            Exit Sub
        End If

        Clipboard.SetDataObject(lsvTSyobyo.SelectedItems(0).SubItems(0).Text, True)
    End Sub
    Private Sub cmnuTSyobyoCopyContents_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuTSyobyoCopyContents.Click
        If lsvTSyobyo.SelectedItems.Count <> 1 Then
            MsgBox("傷病名コピーは１つ選択されている状態でのみ有効です。", MsgBoxStyle.OKOnly + MsgBoxStyle.Information, "傷病名コピー")
            Exit Sub
        End If

        ' Same rule as the lsvSyobyo name copy: the prefix up to the first ")" is always removed.
        Clipboard.SetDataObject(SyobyoNoDelete(lsvTSyobyo.SelectedItems(0).SubItems(1).Text), True)
    End Sub

End Class
