' Clears and deletes receipt (レセプト) file entries on the setup form, across two kinds of list. The
' first kind is the selection lists: social (社保) and national (国保) insurance plus their DPC
' variants. The second is lsvRezeptList, which is refilled by RezeptListDisp according to three
' radio-button groups. Each selection slot keeps its shown file name in list column 1 in step with
' same-index entries in a SelectXPath array and a RezeptXBackup array, so every clear or move
' updates all three together. Deleting a month drives RezeptListDisp through four radio
' combinations, deletes the listed files, removes the month row and rebuilds the matching Tenken
' or Seikyu array from the rows that remain. The user's radio choices are then restored.
Partial Public Class Form_RezeptSetup
    Inherits System.Windows.Forms.Form

    Private Sub btnRezeptFileClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRezeptFileClear.Click
        ' The confirmation appears whenever either selection list has any rows at all, without
        ' checking whether those rows hold a file name; No is the default button and leaves
        ' everything untouched.
        If lsvSyahoList.Items.Count <> 0 Or lsvKokuhoList.Items.Count <> 0 Then
            If MsgBox("社保または国保の選択されているレセプトファイルをリストからクリアします。" & vbCrLf & _
                      "よろしいですか？", MsgBoxStyle.Information + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                        "社保・国保のレセプトファイル選択クリア") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        RezeptFileClear()
    End Sub

    ''' <summary>
    ''' Empties 20 slots each of the social and national lists and 10 slots each of the DPC lists,
    ''' clearing the shown name together with the same-index path and backup entries; the lists must
    ''' already hold that many rows or Items(i) throws.
    ''' </summary>
    Private Sub RezeptFileClear()
        Dim i As Integer
        For i = 0 To 19
            lsvSyahoList.Items(i).SubItems(1).Text = ""
            RezeptSBackup(i) = ""
            SelectSPath(i) = ""
            lsvKokuhoList.Items(i).SubItems(1).Text = ""
            RezeptKBackup(i) = ""
            SelectKPath(i) = ""
        Next
        For i = 0 To 9
            lsvSyahoDPCList.Items(i).SubItems(1).Text = ""
            RezeptDSBackup(i) = ""
            SelectDSPath(i) = ""
            lsvKokuhoDPCList.Items(i).SubItems(1).Text = ""
            RezeptDKBackup(i) = ""
            SelectDKPath(i) = ""
        Next
    End Sub

    Private Sub btnRezeptFileDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRezeptFileDelete.Click
        ' The month to delete comes from nudYear and nudMonth, and rdiRegistSyubetuTenken picks
        ' whether the check (点検) or billed (請求済) registry and folder are used; the folder must be
        ' chosen first because file paths are built from that label's text.
        If rdiRegistSyubetuTenken.Checked = True Then
            If lblTenkenRezeptFolder.Text = "" Then
                MsgBox("点検用レセプトファイルの格納フォルダが選択されていません。", MsgBoxStyle.Exclamation, "選択年月削除")
                Exit Sub
            End If
        Else
            If lblSeikyuRezeptFolder.Text = "" Then
                MsgBox("請求済レセプトファイルの格納フォルダが選択されていません。", MsgBoxStyle.Exclamation, "選択年月削除")
                Exit Sub
            End If
        End If
        Dim buf As String
        Dim i As Integer
        Dim blnFind As Boolean
        ' Builds the key the registry arrays store in column 0: year minus 1988 as two digits
        ' followed by a two-digit month, e.g. 2019 April gives 3104.
        buf = ZeroStr(nudYear.Value - 1988, 2, 0) & ZeroStr(nudMonth.Value, 2, 0)
        ' Keys from 3105 on are rebased by 3000 and prefixed 5, earlier ones are prefixed 4: 3104
        ' becomes 43104, 2019 May (3105) becomes 5 & 0105 = 50105, and 2020 January (3201) becomes
        ' 50201. The same rule is repeated below wherever list rows are turned back into keys.
        If CInt(buf) >= 3105 Then
            buf = "5" & ZeroStr(CInt(buf) - 3000, 4, 0)
        Else
            buf = "4" & buf
        End If
        blnFind = False
        If rdiRegistSyubetuTenken.Checked = True Then 'レセプトファイル登録種別欄の状態が点検の時
            ' An empty first key means nothing is registered, so the scan is skipped; it stops one
            ' short of UBound because the arrays are sized with the row count as their last index,
            ' leaving one spare row after the data.
            If TenkenRezeptS(0, 0) <> "" Then
                For i = 0 To UBound(TenkenRezeptS) - 1
                    If buf = TenkenRezeptS(i, 0) Then
                        blnFind = True
                        Exit For
                    End If
                Next
            End If
        Else
            If SeikyuRezeptS(0, 0) <> "" Then
                For i = 0 To UBound(SeikyuRezeptS) - 1
                    If buf = SeikyuRezeptS(i, 0) Then
                        blnFind = True
                        Exit For
                    End If
                Next
            End If
        End If
        If blnFind = False Then
            If rdiRegistSyubetuTenken.Checked = True Then 'レセプトファイル登録種別欄の状態が点検の時
                ' An Information-style box returns OK, which is never 0, so an unregistered month
                ' always ends the handler here once the notice is closed.
                If MsgBox("選択された " & nudYear.Value & "年 " & nudMonth.Value & "月の" & "点検用レセプトファイルは登録されていません。", MsgBoxStyle.Information, _
                          "選択年月削除") <> 0 Then
                    Exit Sub
                End If
            Else
                If MsgBox("選択された " & nudYear.Value & "年 " & nudMonth.Value & "月の" & "請求済レセプトファイルは登録されていません。", MsgBoxStyle.Information, _
                          "選択年月削除") <> 0 Then
                    Exit Sub
                End If
            End If
        End If
        If rdiRegistSyubetuTenken.Checked = True Then 'レセプトファイル登録種別欄の状態が点検の時
            ' No is the default button, so pressing Enter cancels; after Yes the files are removed
            ' from disk as well as from the lists.
            If MsgBox("選択された " & nudYear.Value & "年 " & nudMonth.Value & "月の" & "点検用リストから削除し、レセプトファイルも削除します。" & vbCrLf & _
                      "削除してもよろしいですか？", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, _
                "選択年月削除") = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            If MsgBox("選択された " & nudYear.Value & "年 " & nudMonth.Value & "月の" & "請求済リストから削除し、レセプトファイルも削除します。" & vbCrLf & _
                      "削除してもよろしいですか？", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, _
                "選択年月削除") = MsgBoxResult.No Then
                Exit Sub
            End If
        End If
        Dim blnTenken, blnSyaho, blnRezept As Boolean
        Dim k As Integer
        Dim j As Integer
        Dim ListDisp As String
        Dim CopyPath As String
        Dim DeletePath As String

        Me.Cursor = Cursors.WaitCursor

        ' The user's three radio choices are saved here because the four passes below overwrite
        ' them; they are put back at the end.
        If rdiRezeptListTenken.Checked = True Then
            blnTenken = True
        Else
            blnTenken = False
        End If
        If rdiRezeptListSyaho.Checked = True Then
            blnSyaho = True
        Else
            blnSyaho = False
        End If
        If rdiRezept.Checked = True Then
            blnRezept = True
        Else
            blnRezept = False
        End If

        '一般レセリスト(コードなし、社会)の検索された列番号の取得
        k = 0
        ' Label to look for in column 0 of lsvRezeptList: year, a slash, and the month formatted
        ' by SpaceStr to width 2; it is compared as exact text.
        ListDisp = nudYear.Value & "/" & SpaceStr(nudMonth.Value, 2, 0, False)
        ' First of four passes, with social insurance and the receipt view; the later passes use
        ' social with coding, national with receipt, and national with coding, each taking the
        ' folder of the chosen registry kind.
        If rdiRegistSyubetuTenken.Checked = True Then 'レセプトファイル登録種別欄の状態が点検の時
            rdiRezeptListTenken.Checked = True
            rdiRezeptListSyaho.Checked = True
            rdiRezept.Checked = True
            CopyPath = lblTenkenRezeptFolder.Text
        Else
            rdiRezeptListSeikyu.Checked = True
            rdiRezeptListSyaho.Checked = True
            rdiRezept.Checked = True
            CopyPath = lblSeikyuRezeptFolder.Text
        End If
        RezeptListDisp()
        ' No bound check: the month must appear in the refreshed list, otherwise Items(k) throws
        ' once k runs past the last row.
        Do Until ListDisp = lsvRezeptList.Items(k).SubItems(0).Text
            k += 1
        Loop

        '選択されたレセプトファイルの削除
        For i = 1 To 20
            ' Columns 1 to 20 hold file names; each is appended to the folder text as it stands
            ' and deleted only when that file exists, so empty cells and files already gone are
            ' skipped.
            If lsvRezeptList.Items(k).SubItems(i).Text <> "" Then
                DeletePath = CopyPath & lsvRezeptList.Items(k).SubItems(i).Text
                If My.Computer.FileSystem.FileExists(DeletePath) = True Then
                    My.Computer.FileSystem.DeleteFile(DeletePath)
                End If
            End If
        Next

        '一般レセリスト(コードなし、社会)の検索された列の削除及び削除した後のリスト情報の取得
        lsvRezeptList.Items(k).Remove()
        ' After the row is removed, the whole array is re-created from the remaining rows, sized
        ' Count by 21 so that index Count stays as the spare row the search above depends on.
        If rdiRegistSyubetuTenken.Checked = True Then 'レセプトファイル登録種別欄の状態が点検の時
            ReDim TenkenRezeptS(lsvRezeptList.Items.Count, 21)
            For i = 0 To lsvRezeptList.Items.Count - 1
                Dim strYM() As String = Split(lsvRezeptList.Items(i).SubItems(0).Text, "/")
                ' Turns a shown label back into a key: 2020/ 1 splits into 2020 and " 1", giving
                ' 32 and 01, i.e. 3201, which the next step rebases to 50201.
                TenkenRezeptS(i, 0) = ZeroStr(CInt(strYM(0)) - 1988, 2, 0) & ZeroStr(Trim(strYM(1)), 2, 0)
                If CInt(TenkenRezeptS(i, 0)) >= 3105 Then
                    TenkenRezeptS(i, 0) = "5" & ZeroStr(CInt(TenkenRezeptS(i, 0)) - 3000, 4, 0)
                Else
                    TenkenRezeptS(i, 0) = "4" & TenkenRezeptS(i, 0)
                End If
                For j = 1 To 20
                    TenkenRezeptS(i, j) = lsvRezeptList.Items(i).SubItems(j).Text
                Next
            Next
        Else
            ReDim SeikyuRezeptS(lsvRezeptList.Items.Count, 21)
            For i = 0 To lsvRezeptList.Items.Count - 1
                Dim strYM() As String = Split(lsvRezeptList.Items(i).SubItems(0).Text, "/")
                SeikyuRezeptS(i, 0) = ZeroStr(CInt(strYM(0)) - 1988, 2, 0) & ZeroStr(Trim(strYM(1)), 2, 0)
                If CInt(SeikyuRezeptS(i, 0)) >= 3105 Then
                    SeikyuRezeptS(i, 0) = "5" & ZeroStr(CInt(SeikyuRezeptS(i, 0)) - 3000, 4, 0)
                Else
                    SeikyuRezeptS(i, 0) = "4" & SeikyuRezeptS(i, 0)
                End If
                For j = 1 To 20
                    SeikyuRezeptS(i, j) = lsvRezeptList.Items(i).SubItems(j).Text
                Next
            Next
        End If

        ' The coding-view rows carry only 10 file columns, so this pass deletes and copies columns
        ' 1 to 10 into TenkenRezeptDS or SeikyuRezeptDS.
        If rdiRegistSyubetuTenken.Checked = True Then 'レセプトファイル登録種別欄の状態が点検の時
            rdiRezeptListTenken.Checked = True
            rdiRezeptListSyaho.Checked = True
            rdiCoding.Checked = True
            CopyPath = lblTenkenRezeptFolder.Text
        Else
            rdiRezeptListSeikyu.Checked = True
            rdiRezeptListSyaho.Checked = True
            rdiCoding.Checked = True
            CopyPath = lblSeikyuRezeptFolder.Text
        End If
        RezeptListDisp()
        ' k is not reset, so this search resumes at the index found in the first pass and only
        ' finds the month at or after that position.
        Do Until ListDisp = lsvRezeptList.Items(k).SubItems(0).Text
            k += 1
        Loop

        '選択されたレセプトファイルの削除
        For i = 1 To 10
            If lsvRezeptList.Items(k).SubItems(i).Text <> "" Then
                DeletePath = CopyPath & lsvRezeptList.Items(k).SubItems(i).Text
                If My.Computer.FileSystem.FileExists(DeletePath) = True Then
                    My.Computer.FileSystem.DeleteFile(DeletePath)
                End If
            End If
        Next

        lsvRezeptList.Items(k).Remove()
        If rdiRegistSyubetuTenken.Checked = True Then 'レセプトファイル登録種別欄の状態が点検の時
            ReDim TenkenRezeptDS(lsvRezeptList.Items.Count, 21)
            For i = 0 To lsvRezeptList.Items.Count - 1
                Dim strYM() As String = Split(lsvRezeptList.Items(i).SubItems(0).Text, "/")
                TenkenRezeptDS(i, 0) = ZeroStr(CInt(strYM(0)) - 1988, 2, 0) & ZeroStr(Trim(strYM(1)), 2, 0)
                If CInt(TenkenRezeptDS(i, 0)) >= 3105 Then
                    TenkenRezeptDS(i, 0) = "5" & ZeroStr(CInt(TenkenRezeptDS(i, 0)) - 3000, 4, 0)
                Else
                    TenkenRezeptDS(i, 0) = "4" & TenkenRezeptDS(i, 0)
                End If
                For j = 1 To 10
                    TenkenRezeptDS(i, j) = lsvRezeptList.Items(i).SubItems(j).Text
                Next
            Next
        Else
            ReDim SeikyuRezeptDS(lsvRezeptList.Items.Count, 21)
            For i = 0 To lsvRezeptList.Items.Count - 1
                Dim strYM() As String = Split(lsvRezeptList.Items(i).SubItems(0).Text, "/")
                SeikyuRezeptDS(i, 0) = ZeroStr(CInt(strYM(0)) - 1988, 2, 0) & ZeroStr(Trim(strYM(1)), 2, 0)
                If CInt(SeikyuRezeptDS(i, 0)) >= 3105 Then
                    SeikyuRezeptDS(i, 0) = "5" & ZeroStr(CInt(SeikyuRezeptDS(i, 0)) - 3000, 4, 0)
                Else
                    SeikyuRezeptDS(i, 0) = "4" & SeikyuRezeptDS(i, 0)
                End If
                For j = 1 To 10
                    SeikyuRezeptDS(i, j) = lsvRezeptList.Items(i).SubItems(j).Text
                Next
            Next
        End If

        If rdiRegistSyubetuTenken.Checked = True Then 'レセプトファイル登録種別欄の状態が点検の時
            rdiRezeptListTenken.Checked = True
            rdiRezeptListKokuho.Checked = True
            rdiRezept.Checked = True
            CopyPath = lblTenkenRezeptFolder.Text
        Else
            rdiRezeptListSeikyu.Checked = True
            rdiRezeptListKokuho.Checked = True
            rdiRezept.Checked = True
            CopyPath = lblSeikyuRezeptFolder.Text
        End If
        ' The national-insurance passes skip the search and reuse k from the coding pass, so they
        ' act on whatever row is at that index; the month has to sit at the same position in these
        ' lists.
        RezeptListDisp()
        '選択されたレセプトファイルの削除
        For i = 1 To 20
            If lsvRezeptList.Items(k).SubItems(i).Text <> "" Then
                DeletePath = CopyPath & lsvRezeptList.Items(k).SubItems(i).Text
                If My.Computer.FileSystem.FileExists(DeletePath) = True Then
                    My.Computer.FileSystem.DeleteFile(DeletePath)
                End If
            End If
        Next

        lsvRezeptList.Items(k).Remove()
        If rdiRegistSyubetuTenken.Checked = True Then 'レセプトファイル登録種別欄の状態が点検の時
            ReDim TenkenRezeptK(lsvRezeptList.Items.Count, 21)
            For i = 0 To lsvRezeptList.Items.Count - 1
                Dim strYM() As String = Split(lsvRezeptList.Items(i).SubItems(0).Text, "/")
                TenkenRezeptK(i, 0) = ZeroStr(CInt(strYM(0)) - 1988, 2, 0) & ZeroStr(Trim(strYM(1)), 2, 0)
                If CInt(TenkenRezeptK(i, 0)) >= 3105 Then
                    TenkenRezeptK(i, 0) = "5" & ZeroStr(CInt(TenkenRezeptK(i, 0)) - 3000, 4, 0)
                Else
                    TenkenRezeptK(i, 0) = "4" & TenkenRezeptK(i, 0)
                End If
                For j = 1 To 20
                    TenkenRezeptK(i, j) = lsvRezeptList.Items(i).SubItems(j).Text
                Next
            Next
        Else
            ReDim SeikyuRezeptK(lsvRezeptList.Items.Count, 21)
            For i = 0 To lsvRezeptList.Items.Count - 1
                Dim strYM() As String = Split(lsvRezeptList.Items(i).SubItems(0).Text, "/")
                SeikyuRezeptK(i, 0) = ZeroStr(CInt(strYM(0)) - 1988, 2, 0) & ZeroStr(Trim(strYM(1)), 2, 0)
                If CInt(SeikyuRezeptK(i, 0)) >= 3105 Then
                    SeikyuRezeptK(i, 0) = "5" & ZeroStr(CInt(SeikyuRezeptK(i, 0)) - 3000, 4, 0)
                Else
                    SeikyuRezeptK(i, 0) = "4" & SeikyuRezeptK(i, 0)
                End If
                For j = 1 To 20
                    SeikyuRezeptK(i, j) = lsvRezeptList.Items(i).SubItems(j).Text
                Next
            Next
        End If

        If rdiRegistSyubetuTenken.Checked = True Then 'レセプトファイル登録種別欄の状態が点検の時
            rdiRezeptListTenken.Checked = True
            rdiRezeptListKokuho.Checked = True
            rdiCoding.Checked = True
            CopyPath = lblTenkenRezeptFolder.Text
        Else
            rdiRezeptListSeikyu.Checked = True
            rdiRezeptListKokuho.Checked = True
            rdiCoding.Checked = True
            CopyPath = lblSeikyuRezeptFolder.Text
        End If
        RezeptListDisp()
        '選択されたレセプトファイルの削除
        For i = 1 To 10  'lsvRezeptListの列数 -1
            If lsvRezeptList.Items(k).SubItems(i).Text <> "" Then
                DeletePath = CopyPath & lsvRezeptList.Items(k).SubItems(i).Text
                If My.Computer.FileSystem.FileExists(DeletePath) = True Then
                    My.Computer.FileSystem.DeleteFile(DeletePath)
                End If
            End If
        Next

        ' Last rebuild, again limited to 10 file columns for the coding view, filling
        ' TenkenRezeptDK or SeikyuRezeptDK.
        lsvRezeptList.Items(k).Remove()
        If rdiRegistSyubetuTenken.Checked = True Then 'レセプトファイル登録種別欄の状態が点検の時
            ReDim TenkenRezeptDK(lsvRezeptList.Items.Count, 21)
            For i = 0 To lsvRezeptList.Items.Count - 1
                Dim strYM() As String = Split(lsvRezeptList.Items(i).SubItems(0).Text, "/")
                TenkenRezeptDK(i, 0) = ZeroStr(CInt(strYM(0)) - 1988, 2, 0) & ZeroStr(Trim(strYM(1)), 2, 0)
                If CInt(TenkenRezeptDK(i, 0)) >= 3105 Then
                    TenkenRezeptDK(i, 0) = "5" & ZeroStr(CInt(TenkenRezeptDK(i, 0)) - 3000, 4, 0)
                Else
                    TenkenRezeptDK(i, 0) = "4" & TenkenRezeptDK(i, 0)
                End If
                For j = 1 To 10
                    TenkenRezeptDK(i, j) = lsvRezeptList.Items(i).SubItems(j).Text
                Next
            Next
        Else
            ReDim SeikyuRezeptDK(lsvRezeptList.Items.Count, 21)
            For i = 0 To lsvRezeptList.Items.Count - 1
                Dim strYM() As String = Split(lsvRezeptList.Items(i).SubItems(0).Text, "/")
                SeikyuRezeptDK(i, 0) = ZeroStr(CInt(strYM(0)) - 1988, 2, 0) & ZeroStr(Trim(strYM(1)), 2, 0)
                If CInt(SeikyuRezeptDK(i, 0)) >= 3105 Then
                    SeikyuRezeptDK(i, 0) = "5" & ZeroStr(CInt(SeikyuRezeptDK(i, 0)) - 3000, 4, 0)
                Else
                    SeikyuRezeptDK(i, 0) = "4" & SeikyuRezeptDK(i, 0)
                End If
                For j = 1 To 10
                    SeikyuRezeptDK(i, j) = lsvRezeptList.Items(i).SubItems(j).Text
                Next
            Next
        End If

        ' All selection slots are emptied, the saved radio choices are put back, and
        ' RezeptListDisp runs once more so the list returns to the user's original view.
        RezeptFileClear()
        If blnTenken = True Then
            rdiRezeptListTenken.Checked = True
        Else
            rdiRezeptListSeikyu.Checked = True
        End If

        If blnSyaho = True Then
            rdiRezeptListSyaho.Checked = True
        Else
            rdiRezeptListKokuho.Checked = True
        End If

        If blnRezept = True Then
            rdiRezept.Checked = True
        Else
            rdiCoding.Checked = True
        End If

        RezeptListDisp()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Blanks the file names of the selected rows in the social selection list, then packs the
    ''' remaining filled slots upward so they stay contiguous from row 0.
    ''' </summary>
    Private Sub btnSyahoListDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyahoListDelete.Click
        If lsvSyahoList.SelectedItems.Count = 0 Then
            MsgBox("削除するレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "社保レセプトリストから削除")
            Exit Sub
        End If
        Dim i As Integer
        Dim data As Integer
        data = 0
        For i = 0 To lsvSyahoList.SelectedItems.Count - 1
            ' Only selected rows that actually show a file name are counted; if none do, the
            ' handler reports that nothing is selected.
            If lsvSyahoList.Items(lsvSyahoList.SelectedIndices.Item(i)).SubItems(1).Text <> "" Then data += 1
        Next
        If data >= 1 Then
            If MsgBox("社保レセプトファイルリストで選択された " & data & "件をリストから削除します。" & vbCrLf & "よろしいですか？", _
                      MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, "社保レセプトファイルをリストから削除") _
                        = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            MsgBox("削除するレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "社保レセプトリストから削除")
            Exit Sub
        End If

        '選択されているレセプトファイルをリストからクリアする
        For i = lsvSyahoList.SelectedItems.Count - 1 To 0 Step -1
            ' A slot with a SelectSPath entry has only that entry cleared and keeps its
            ' RezeptSBackup value; only a slot without a path has its backup cleared. The shown
            ' name is blanked in both cases.
            If SelectSPath(lsvSyahoList.SelectedIndices.Item(i)) = "" Then
                RezeptSBackup(lsvSyahoList.SelectedIndices.Item(i)) = ""
            Else
                SelectSPath(lsvSyahoList.SelectedIndices.Item(i)) = ""
            End If
            lsvSyahoList.SelectedItems.Item(i).SubItems(1).Text = ""
        Next
        Dim k As Integer
        k = 0
        ' Finds the first empty slot k; since at least one named row was just blanked, this stops
        ' at 19 or earlier and Items(k) stays in range.
        Do Until k > 19 Or lsvSyahoList.Items(k).SubItems(1).Text = ""
            k += 1
        Loop
        ' Moves each later filled slot into the next free one, carrying name, path and backup
        ' together. Example: rows 0 to 4 filled with 1 and 3 removed gives k = 1; row 2 moves to
        ' 1, row 4 moves to 2, leaving three packed slots. When k is 19 nothing can follow, so the
        ' shift is skipped.
        If k < 19 Then
            For i = k + 1 To 19
                If lsvSyahoList.Items(i).SubItems(1).Text <> "" Then
                    lsvSyahoList.Items(k).SubItems(1).Text = lsvSyahoList.Items(i).SubItems(1).Text
                    lsvSyahoList.Items(i).SubItems(1).Text = ""
                    SelectSPath(k) = SelectSPath(i)
                    SelectSPath(i) = ""
                    RezeptSBackup(k) = RezeptSBackup(i)
                    RezeptSBackup(i) = ""
                    k += 1
                End If
            Next
        End If
        ' The selection is cleared on all 20 rows because the selected positions no longer match
        ' the entries after they were moved.
        For i = 0 To 19
            lsvSyahoList.Items(i).Selected = False
        Next
    End Sub
End Class
