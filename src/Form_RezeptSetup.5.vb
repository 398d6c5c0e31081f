Imports ERezept2.ModuleMain

Partial Public Class Form_RezeptSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Registers the selected medical claim files and DPC coding files for the chosen month into
    ''' the review or billed folder. Existing registrations of the month are kept through temporary
    ''' copies, and the four per-month histories are then rebuilt.
    ''' </summary>
    Private Sub btnRezeptFileRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRezeptFileRegist.Click
        '点検用(請求済)レセプトファイルの処理
        If rdiRegistSyubetuTenken.Checked Then
            ' The folder label text is used directly as the path prefix HozonPlace for every file
            ' written below, so registration cannot go on without it.
            If lblTenkenRezeptFolder.Text = "" Then
                MsgBox("点検用レセプトファイルの格納フォルダが選択されていません。", MsgBoxStyle.Exclamation, "点検用レセプトファイル登録・更新")
                Exit Sub
            End If
        Else
            ' The same check for the billed kind, whose files go to the folder shown in
            ' lblSeikyuRezeptFolder.
            If lblSeikyuRezeptFolder.Text = "" Then
                MsgBox("請求済レセプトファイルの格納フォルダが選択されていません。", MsgBoxStyle.Exclamation, "請求済レセプトファイル登録・更新")
                Exit Sub
            End If
        End If
        ' Only the first slot of each list is looked at. If slot 1 is empty for both insurers, the
        ' registration stops even when later slots hold files.
        If lsvSyahoList.Items(0).SubItems(1).Text = "" And lsvKokuhoList.Items(0).SubItems(1).Text = "" Then
            ' The message box blocks until closed, and Exit Sub then leaves every folder, list and
            ' history array as it was.
            MsgBox("登録するレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "請求済レセプトファイル登録・更新")
            Exit Sub
        End If

        'レセプトファイル登録の確認
        If rdiRegistSyubetuTenken.Checked Then
            ' Any answer other than Yes cancels here, before any cursor change or file operation.
            If MsgBox("選択されたレセプトファイルを " & nudYear.Value & "年 " & nudMonth.Value & "月診療分の点検用で登録します。" & vbCrLf & _
                      "よろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "点検用レセプトファイル登録・更新") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        Else
            ' The billed confirmation differs from the review one only in its wording and title.
            ' The year and month shown come straight from nudYear and nudMonth.
            If MsgBox("選択されたレセプトファイルを " & nudYear.Value & "年 " & nudMonth.Value & "月診療分の請求済で登録します。" & vbCrLf & _
                      "よろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "請求済レセプトファイル登録・更新") <> MsgBoxResult.Yes Then
                Exit Sub
            End If
        End If
        ' Reispos is the index for every loop in this method. The claim-file loops run 0 to 19 or
        ' 1 to 20, and the DPC loops run 0 to 9 or 1 to 10, so each loop sets its own range.
        Dim Reispos As Integer
        ' The year minus 1988 and the month, each padded to two digits, are turned into the
        ' five-character key the history arrays hold in column 0.
        Dim YyyyMm As String = ZeroStr(CStr(nudYear.Value - 1988), 2, 0) & ZeroStr(CStr(nudMonth.Value), 2, 0)
        ' Example: 2019/05 gives 31 and 05, so "3105", which is at least 3105, so 105 is padded to
        ' "0105" and gives "50105". 2018/12 gives "3012", which gives "43012". The history keys in
        ' column 0 use this same form, so both conversions must stay identical.
        If CInt(YyyyMm) >= 3105 Then YyyyMm = "5" & ZeroStr(CStr(CInt(YyyyMm) - 3000), 4, 0) Else YyyyMm = "4" & YyyyMm
        ' ReIsExist only decides whether the overwrite question is asked. The registration below
        ' runs the same way whether or not the month was already in the history.
        Dim ReIsExist As Boolean = False
        If rdiRegistSyubetuTenken.Checked Then
            '入力年月のレセプトファイル（点検用）が登録されているか？
            If TenkenRezeptS(0, 0) <> "" Then
                ' Each row's column 0 is compared with the key built above, so a month counts as
                ' registered only when the two key strings match exactly.
                For Reispos = 0 To TenkenRezeptS.GetUpperBound(0) - 1
                    ' The loop does not exit on a match. It keeps scanning, which changes nothing
                    ' because the flag is only ever set to True.
                    If YyyyMm = TenkenRezeptS(Reispos, 0) Then ReIsExist = True
                Next Reispos
            End If
        Else
            ' The same search is made over the billed history. The test on row 0 skips it when the
            ' first row holds no key, which means no billed month has been stored yet.
            If SeikyuRezeptS(0, 0) <> "" Then
                For Reispos = 0 To SeikyuRezeptS.GetUpperBound(0) - 1
                    If YyyyMm = SeikyuRezeptS(Reispos, 0) Then ReIsExist = True
                Next Reispos
            End If
        End If
        ' When the month is already registered, the user must agree once more before its files are
        ' replaced.
        If ReIsExist Then
            If rdiRegistSyubetuTenken.Checked Then
                ' DefaultButton2 makes No the default, so pressing Enter does not overwrite a
                ' registered month.
                If MsgBox("選択された " & nudYear.Value & "年 " & nudMonth.Value & "月の点検用レセプトファイルはすでに登録されています。" & vbCrLf & _
                          "上書きしてもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                          "レセプトファイル登録・更新") = MsgBoxResult.No Then
                    ' The dialog offers only Yes and No, so testing for No here gives the same
                    ' result as testing for anything but Yes.
                    Exit Sub
                End If
            Else
                If MsgBox("選択された " & nudYear.Value & "年 " & nudMonth.Value & "月の請求済レセプトファイルはすでに登録されています。" & vbCrLf & _
                          "上書きしてもよろしいですか？", MsgBoxStyle.Question + MsgBoxStyle.YesNo + MsgBoxStyle.DefaultButton2, _
                          "レセプトファイル登録・更新") = MsgBoxResult.No Then
                    Exit Sub
                End If
            End If
        End If
        ' From here on, every early exit must restore the cursor itself, as the two checks below
        ' do.
        Me.Cursor = Cursors.WaitCursor
        '元々のレセプトファイル一覧の区分を保存
        Dim xListTenken As Boolean
        ' The list view's three filter groups are switched four times below, once per history.
        ' Their current state is saved here so that the end of the method can put the view back as
        ' the user left it.
        If rdiRezeptListTenken.Checked = True Then
            xListTenken = True
        Else
            xListTenken = False
        End If
        Dim xListSyaho As Boolean
        ' xListSyaho records whether the Syaho list was shown. False stands for the Kokuho radio.
        If rdiRezeptListSyaho.Checked = True Then
            xListSyaho = True
        Else
            xListSyaho = False
        End If
        Dim xRezept As Boolean
        ' xRezept records whether claim files were shown rather than DPC coding files, which
        ' rdiCoding selects.
        If rdiRezept.Checked = True Then
            xRezept = True
        Else
            xRezept = False
        End If

        ' IsExist and ListPos are shared by all four list passes and are reset at the start of
        ' each one.
        Dim IsExist As Boolean = False
        ' ListPos ends each pass as the index of the row for the registered month in
        ' lsvRezeptList, and the copy loops write the file names into that row.
        Dim ListPos As Integer = 0 'レセプト一覧のどの位置か
        Dim VbItemText As String
        Dim HozonPlace As String
        ' TenkenKubun is part of every stored file name, e.g. "201905_C_S01.uke" for review and
        ' "201905_S_S01.uke" for billed. This lets both kinds be told apart by name.
        Dim TenkenKubun As String
        '保存先フォルダと区分
        If rdiRegistSyubetuTenken.Checked Then
            ' HozonPlace is joined to file names with no separator, so it must already end with
            ' the path separator.
            HozonPlace = lblTenkenRezeptFolder.Text
            ' Review files get "_C_" in their stored name, and billed files get "_S_" below. The
            ' month's delete and copy steps only touch names with the current kind's marker.
            TenkenKubun = "_C_"
        Else
            HozonPlace = lblSeikyuRezeptFolder.Text
            TenkenKubun = "_S_"
        End If
        '追加中の一時ファイル削除
        For Reispos = 0 To 19
            ' Each slot has a fixed temporary name, for example index 0 gives "TMP_S_01.uke" and
            ' index 19 gives "TMP_S_20.uke". Leftover copies are removed before any new ones are
            ' made.
            If My.Computer.FileSystem.FileExists(HozonPlace & "TMP_S_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".uke") Then _
                My.Computer.FileSystem.DeleteFile(HozonPlace & "TMP_S_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".uke")
            If My.Computer.FileSystem.FileExists(HozonPlace & "TMP_K_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".uke") Then _
                My.Computer.FileSystem.DeleteFile(HozonPlace & "TMP_K_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".uke")
        Next Reispos
        ' The DPC temporary files use ten slots and the ".dpc" extension, for example index 9
        ' gives "TMP_DK_10.dpc".
        For Reispos = 0 To 9
            If My.Computer.FileSystem.FileExists(HozonPlace & "TMP_DS_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".dpc") Then _
                My.Computer.FileSystem.DeleteFile(HozonPlace & "TMP_DS_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".dpc")
            If My.Computer.FileSystem.FileExists(HozonPlace & "TMP_DK_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".dpc") Then _
                My.Computer.FileSystem.DeleteFile(HozonPlace & "TMP_DK_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".dpc")
        Next Reispos
        '登録済ファイルの年月・区分のチェック用フラグ
        Dim FlgOk As Boolean = True
        ' FlgOkHoka turns False when a registered file sits in the folder of the other kind. FlgOk
        ' turns False when a file already in the target folder belongs to another month.
        Dim FlgOkHoka As Boolean = True
        Dim xYyyyMm As String
        ' Nothing has been deleted or copied yet, so every rejection here leaves the folders
        ' untouched. The loop stops at the first slot that fails either check.
        For Reispos = 0 To 19
            '社保レセプトファイルの処理
            If RezeptSBackup(Reispos) <> "" Then
                ' The value is cleared for each slot so that a month read from an earlier slot
                ' cannot be compared again.
                xYyyyMm = ""
                ' Only files already stored in the target folder are date-checked. Their name
                ' starts with yyyymm, e.g. "201905_C_S01.uke" gives "201905", which must equal the
                ' selected year and month. This folder comparison also requires the folder labels
                ' to end with "\".
                If HozonPlace = Mid(RezeptSBackup(Reispos), 1, InStrRev(RezeptSBackup(Reispos), "\")) Then
                    ' Mid takes the six characters after the last backslash, which is the yyyymm
                    ' part of a stored name.
                    xYyyyMm = Mid(RezeptSBackup(Reispos), InStrRev(RezeptSBackup(Reispos), "\") + 1, 6)
                    ' The selected year and month are joined the same way as in stored names, for
                    ' example 2019 and 5 give "201905". A name shorter than six characters after
                    ' the backslash cannot match and is rejected.
                    If xYyyyMm <> "" And (nudYear.Value & ZeroStr(CStr(nudMonth.Value), 2, 0)) <> xYyyyMm Then FlgOk = False
                End If
                ' A file stored in the other kind's folder may not be re-registered under this
                ' kind, so review and billed files never mix.
                If rdiRegistSyubetuTenken.Checked Then
                    ' When registering as review, a file whose folder equals the billed folder
                    ' label is rejected.
                    If Mid(RezeptSBackup(Reispos), 1, InStrRev(RezeptSBackup(Reispos), "\")) = lblSeikyuRezeptFolder.Text Then FlgOkHoka = False
                ElseIf Mid(RezeptSBackup(Reispos), 1, InStrRev(RezeptSBackup(Reispos), "\")) = lblTenkenRezeptFolder.Text Then
                    FlgOkHoka = False
                End If
            End If
            '国保レセプトファイルの処理
            If RezeptKBackup(Reispos) <> "" Then
                ' The Kokuho slot at the same index goes through both checks too, so one bad file
                ' in either list stops the registration.
                xYyyyMm = ""
                If HozonPlace = Mid(RezeptKBackup(Reispos), 1, InStrRev(RezeptKBackup(Reispos), "\")) Then
                    xYyyyMm = Mid(RezeptKBackup(Reispos), InStrRev(RezeptKBackup(Reispos), "\") + 1, 6)
                    If xYyyyMm <> "" And (nudYear.Value & ZeroStr(CStr(nudMonth.Value), 2, 0)) <> xYyyyMm Then FlgOk = False
                End If
                If rdiRegistSyubetuTenken.Checked Then
                    If Mid(RezeptKBackup(Reispos), 1, InStrRev(RezeptKBackup(Reispos), "\")) = lblSeikyuRezeptFolder.Text Then FlgOkHoka = False
                ElseIf Mid(RezeptKBackup(Reispos), 1, InStrRev(RezeptKBackup(Reispos), "\")) = lblTenkenRezeptFolder.Text Then
                    FlgOkHoka = False
                End If
            End If
            ' Both flags are tested after each slot. The first failing slot ends the method before
            ' any copy or delete, with the wait cursor cleared.
            If FlgOk = False Then
                Me.Cursor = Cursors.Default
                MsgBox("指定された診療年月と登録済のレセプトファイルの年月が違います。" & vbCrLf & _
                       "すでに登録されたレセプトファイルを違う年月で再登録することは出来ません。", _
                       MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "レセプトファイル登録・更新")
                Exit Sub
            End If
            ' A file of the other kind can only be moved to this kind after its slot is cleared
            ' and a file is chosen again.
            If FlgOkHoka = False Then
                Me.Cursor = Cursors.Default
                MsgBox("登録済のレセプトファイルは、点検用・請求済の指定を変更することは出来ません。" & vbCrLf & _
                       "区分を変更する場合は、再登録してください。", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, _
                       "レセプトファイル登録・更新")
                Exit Sub
            End If
        Next Reispos
        '現在のレセプトを一時待避
        Dim RezeptSTemp(20) As String
        ' Both temp arrays have 21 elements, but only indexes 0 to 19 are filled and read.
        Dim RezeptKTemp(20) As String
        ' Registered files of this month and kind have the same names that the delete loop below
        ' removes. Each registered file is copied to its temp name first so its content survives
        ' that delete and can be copied back.
        For Reispos = 0 To 19
            '社保
            If RezeptSBackup(Reispos) <> "" Then
                ' A registered path whose file is gone leaves its temp entry empty. Its stored
                ' path and list cell are cleared, so in the copy loop the slot can only be filled
                ' from a newly selected file.
                If My.Computer.FileSystem.FileExists(RezeptSBackup(Reispos)) Then
                    RezeptSTemp(Reispos) = HozonPlace & "TMP_S_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".uke"
                    ' The third argument lets the copy overwrite an existing temp file of the same
                    ' name.
                    My.Computer.FileSystem.CopyFile(RezeptSBackup(Reispos), RezeptSTemp(Reispos), True)
                Else
                    RezeptSTemp(Reispos) = ""
                    MsgBox("登録されていたレセプトファイル " & RezeptSBackup(Reispos) & " が見つかりませんでした。" & vbCrLf & _
                           "すでに移動されたか削除された可能性があります。" & vbCrLf & _
                           "自動更新できませんので、このファイルは登録し直してください。", _
                           MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "レセプトファイル登録・更新")
                    ' Clearing the stored path makes the slot count as unregistered from here on.
                    RezeptSBackup(Reispos) = ""
                    lsvSyahoList.Items(Reispos).SubItems(1).Text = ""
                End If
            Else
                RezeptSTemp(Reispos) = ""
            End If
            '国保
            If RezeptKBackup(Reispos) <> "" Then
                ' Kokuho slots are backed up the same way, with "TMP_K_" temp names.
                If My.Computer.FileSystem.FileExists(RezeptKBackup(Reispos)) Then
                    RezeptKTemp(Reispos) = HozonPlace & "TMP_K_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".uke"
                    My.Computer.FileSystem.CopyFile(RezeptKBackup(Reispos), RezeptKTemp(Reispos), True)
                Else
                    RezeptKTemp(Reispos) = ""
                    MsgBox("登録されていたレセプトファイル " & RezeptKBackup(Reispos) & " が見つかりませんでした。" & vbCrLf & _
                           "すでに移動されたか削除された可能性があります。" & vbCrLf & _
                           "自動更新できませんので、このファイルは登録し直してください。", _
                           MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "レセプトファイル登録・更新")
                    RezeptKBackup(Reispos) = ""
                    lsvKokuhoList.Items(Reispos).SubItems(1).Text = ""
                End If
            Else
                RezeptKTemp(Reispos) = ""
            End If
        Next Reispos
        ' The DPC temp arrays have 11 elements, and indexes 0 to 9 are used.
        Dim RezeptDSTemp(10) As String
        Dim RezeptDKTemp(10) As String
        For Reispos = 0 To 9
            '社保ＤＰＣ
            If RezeptDSBackup(Reispos) <> "" Then
                ' Syaho DPC files are copied to "TMP_DS_" names. A missing file clears its slot in
                ' lsvSyahoDPCList in the same way as above.
                If My.Computer.FileSystem.FileExists(RezeptDSBackup(Reispos)) Then
                    RezeptDSTemp(Reispos) = HozonPlace & "TMP_DS_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".dpc"
                    My.Computer.FileSystem.CopyFile(RezeptDSBackup(Reispos), RezeptDSTemp(Reispos), True)
                Else
                    RezeptDSTemp(Reispos) = ""
                    MsgBox("登録されていたＤＰＣコーディングファイル " & RezeptDSBackup(Reispos) & " が見つかりませんでした。" & vbCrLf & _
                           "すでに移動されたか削除された可能性があります。" & vbCrLf & _
                           "自動更新できませんので、このファイルは登録し直してください。", _
                           MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "レセプトファイル登録・更新")
                    RezeptDSBackup(Reispos) = ""
                    lsvSyahoDPCList.Items(Reispos).SubItems(1).Text = ""
                End If
            Else
                RezeptDSTemp(Reispos) = ""
            End If
            '国保ＤＰＣ
            If RezeptDKBackup(Reispos) <> "" Then
                ' Kokuho DPC files use "TMP_DK_" names, and lsvKokuhoDPCList is cleared for a
                ' missing one.
                If My.Computer.FileSystem.FileExists(RezeptDKBackup(Reispos)) Then
                    RezeptDKTemp(Reispos) = HozonPlace & "TMP_DK_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".dpc"
                    My.Computer.FileSystem.CopyFile(RezeptDKBackup(Reispos), RezeptDKTemp(Reispos), True)
                Else
                    RezeptDKTemp(Reispos) = ""
                    MsgBox("登録されていたＤＰＣコーディングファイル " & RezeptDKBackup(Reispos) & " が見つかりませんでした。" & vbCrLf & _
                           "すでに移動されたか削除された可能性があります。" & vbCrLf & _
                           "自動更新できませんので、このファイルは登録し直してください。", _
                           MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly, "レセプトファイル登録・更新")
                    RezeptDKBackup(Reispos) = ""
                    lsvKokuhoDPCList.Items(Reispos).SubItems(1).Text = ""
                End If
            Else
                RezeptDKTemp(Reispos) = ""
            End If
        Next Reispos
        '全てのレセプトファイルをいったん削除
        For Reispos = 1 To 20
            '社保レセプトファイル
            VbItemText = HozonPlace & CStr(nudYear.Value) & ZeroStr(CStr(nudMonth.Value), 2, 0) & TenkenKubun & "S" & ZeroStr(CStr(Reispos), 2, 0) & ".uke"
            ' Names are built from year, month, kind marker, list letter and slot, for example
            ' 2019, 5, "_C_", "S", 1 give "201905_C_S01.uke". Every slot of the month is removed,
            ' so a slot that stays empty leaves no old file behind.
            If My.Computer.FileSystem.FileExists(VbItemText) Then My.Computer.FileSystem.DeleteFile(VbItemText)
            '国保レセプトファイル
            VbItemText = HozonPlace & CStr(nudYear.Value) & ZeroStr(CStr(nudMonth.Value), 2, 0) & TenkenKubun & "K" & ZeroStr(CStr(Reispos), 2, 0) & ".uke"
            ' Kokuho claim files differ only by the letter "K", for example "201905_C_K01.uke".
            If My.Computer.FileSystem.FileExists(VbItemText) Then My.Computer.FileSystem.DeleteFile(VbItemText)
        Next Reispos
        ' DPC files follow the same pattern with ten slots and ".dpc", for example
        ' "201905_S_K10.dpc" for billed Kokuho slot 10.
        For Reispos = 1 To 10
            '社保DPCレセプトファイル
            VbItemText = HozonPlace & CStr(nudYear.Value) & ZeroStr(CStr(nudMonth.Value), 2, 0) & TenkenKubun & "S" & ZeroStr(CStr(Reispos), 2, 0) & ".dpc"
            If My.Computer.FileSystem.FileExists(VbItemText) Then My.Computer.FileSystem.DeleteFile(VbItemText)
            '国保DPCレセプトファイル
            VbItemText = HozonPlace & CStr(nudYear.Value) & ZeroStr(CStr(nudMonth.Value), 2, 0) & TenkenKubun & "K" & ZeroStr(CStr(Reispos), 2, 0) & ".dpc"
            If My.Computer.FileSystem.FileExists(VbItemText) Then My.Computer.FileSystem.DeleteFile(VbItemText)
        Next Reispos

        '追加登録する年月
        Dim HozonNengetu As String = CStr(nudYear.Value) & "/" & SpaceStr(CStr(nudMonth.Value), 2, 0, False)

        'レセプトファイル（社保）の処理
        If rdiRegistSyubetuTenken.Checked Then
            '区分を合わせるためレセプト一覧画面を先頭にする
            rdiRezeptListTenken.Checked = True
            ' Together with the kind radio set just above, these radios pick the Syaho claim-file
            ' history for the first pass.
            rdiRezeptListSyaho.Checked = True
            rdiRezept.Checked = True
        Else
            rdiRezeptListSeikyu.Checked = True
            rdiRezeptListSyaho.Checked = True
            rdiRezept.Checked = True
        End If
        ' The history is rebuilt below from the rows in lsvRezeptList after this call, so the
        ' radios must be set before it runs.
        RezeptListDisp()
        ListPos = 0
        ' A row is found only by exact equality of its first column with HozonNengetu, so rows
        ' must use the same year/month format.
        IsExist = False
        ' Each row must hold the year-month plus 20 empty sub-items. The copy loop writes
        ' SubItems(Reispos + 1) and would fail on a shorter row.
        If lsvRezeptList.Items.Count = 0 Then '0件の時
            ' On an empty list the new row is the only one, at index 0.
            Dim Item As New ListViewItem(HozonNengetu)
            lsvRezeptList.Items.Add(Item)
            For Reispos = 1 To 20
                Item.SubItems.Add("")
            Next Reispos
            ListPos = 0
        Else '通常
            '登録する年月が登録されているか？
            While ListPos <= lsvRezeptList.Items.Count - 1
                ' The search stops at the first matching row. If two rows held the same month,
                ' only the first would be updated.
                If HozonNengetu = lsvRezeptList.Items(ListPos).SubItems(0).Text Then
                    IsExist = True
                    Exit While
                End If
                ListPos += 1
            End While
            If IsExist = False Then '年月が登録されていない時(追加）
                ' A new month is appended at the end of the list, not placed in date order.
                Dim Item As New ListViewItem(HozonNengetu)
                lsvRezeptList.Items.Add(Item)
                For Reispos = 1 To 20
                    Item.SubItems.Add("")
                Next Reispos
            End If
            ' The list is scanned again from the start so that ListPos points at the month's row,
            ' whether it already existed or was just added.
            ListPos = 0
            While ListPos <= lsvRezeptList.Items.Count - 1
                If HozonNengetu = lsvRezeptList.Items(ListPos).SubItems(0).Text Then
                    IsExist = True
                    Exit While
                End If
                ListPos += 1
            End While
        End If
        ' Slot index 0 to 19 maps to file number 01 to 20 and to list columns 1 to 20.
        For Reispos = 0 To 19
            '社保レセプトファイルコピー
            VbItemText = CStr(nudYear.Value) & ZeroStr(CStr(nudMonth.Value), 2, 0) & TenkenKubun & "S" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".uke"
            ' A slot's existing registered file takes priority over a newly selected path. A
            ' selected file is only used for a slot that had no registered file still on disk.
            If RezeptSTemp(Reispos) <> "" Then
                ' Copying back from the temp file restores the slot's previous content under the
                ' month's name.
                My.Computer.FileSystem.CopyFile(RezeptSTemp(Reispos), HozonPlace & VbItemText, True)
            ElseIf SelectSPath(Reispos) <> "" Then
                ' A newly selected file for a slot that had no surviving registration is copied
                ' under the month's name. If the copy throws, the method stops here with temp
                ' files and the wait cursor still in place.
                My.Computer.FileSystem.CopyFile(SelectSPath(Reispos), HozonPlace & VbItemText, True)
            Else
                ' An empty name marks the slot as empty. The list cell and the stored path are
                ' then cleared instead of set.
                VbItemText = ""
            End If
            'コピー成功なら一覧表示を設定、レセプトファイルパス設定
            If VbItemText <> "" Then
                ' The Syaho list shows only the file name, while RezeptSBackup keeps the full path
                ' that the checks above compare by folder.
                lsvSyahoList.Items(Reispos).SubItems(1).Text = VbItemText
                RezeptSBackup(Reispos) = HozonPlace & VbItemText
                ' The selected path is cleared in both branches, so a selection is used for one
                ' registration only.
                SelectSPath(Reispos) = ""
                ' The month's row gets the same file name in this slot's column, which the history
                ' rebuild reads next.
                lsvRezeptList.Items(ListPos).SubItems(Reispos + 1).Text = VbItemText
            Else
                lsvSyahoList.Items(Reispos).SubItems(1).Text = ""
                RezeptSBackup(Reispos) = ""
                SelectSPath(Reispos) = ""
                ' An empty slot clears its column in the month's row, so the rebuilt history shows
                ' no file there.
                lsvRezeptList.Items(ListPos).SubItems(Reispos + 1).Text = ""
            End If
        Next Reispos
        '社保レセプトファイル履歴確定
        If rdiRegistSyubetuTenken.Checked Then
            ' The history is rebuilt from the whole list. ReDim with Count gives one more row than
            ' the list has, and the search loops above stop one row before that upper bound.
            ' Column 0 holds the key, and columns 1 to 20 hold the file names.
            ReDim TenkenRezeptS(lsvRezeptList.Items.Count, 21)
            ' Every row in the list is converted, not only the registered month, so the whole
            ' Syaho review history is replaced.
            For Reispos = 0 To lsvRezeptList.Items.Count - 1
                '年月　"1971/10"から
                Dim Dates() As String = Split(lsvRezeptList.Items(Reispos).SubItems(0).Text, "/")
                ' Trim strips the padding of the month text written with SpaceStr, so the key
                ' matches the one built from nudYear and nudMonth.
                TenkenRezeptS(Reispos, 0) = ZeroStr(CStr(CInt(Dates(0)) - 1988), 2, 0) & ZeroStr(Trim(Dates(1)), 2, 0)
                If CInt(TenkenRezeptS(Reispos, 0)) >= 3105 Then
                    TenkenRezeptS(Reispos, 0) = "5" & ZeroStr(CStr(CInt(TenkenRezeptS(Reispos, 0)) - 3000), 4, 0)
                Else
                    TenkenRezeptS(Reispos, 0) = "4" & TenkenRezeptS(Reispos, 0)
                End If
                ' Columns 1 to 20 are copied as plain file names, and empty strings mark empty
                ' slots.
                For Dates0 = 1 To 20
                    TenkenRezeptS(Reispos, Dates0) = lsvRezeptList.Items(Reispos).SubItems(Dates0).Text
                Next Dates0
            Next Reispos
        Else
            ' The billed Syaho history is rebuilt in the same way from the billed list rows.
            ReDim SeikyuRezeptS(lsvRezeptList.Items.Count, 21)
            For Reispos = 0 To lsvRezeptList.Items.Count - 1
                '年月　"1971/10"から
                Dim Dates() As String = Split(lsvRezeptList.Items(Reispos).SubItems(0).Text, "/")
                SeikyuRezeptS(Reispos, 0) = ZeroStr(CStr(CInt(Dates(0)) - 1988), 2, 0) & ZeroStr(Trim(Dates(1)), 2, 0)
                If CInt(SeikyuRezeptS(Reispos, 0)) >= 3105 Then
                    SeikyuRezeptS(Reispos, 0) = "5" & ZeroStr(CStr(CInt(SeikyuRezeptS(Reispos, 0)) - 3000), 4, 0)
                Else
                    SeikyuRezeptS(Reispos, 0) = "4" & SeikyuRezeptS(Reispos, 0)
                End If
                For Dates0 = 1 To 20
                    SeikyuRezeptS(Reispos, Dates0) = lsvRezeptList.Items(Reispos).SubItems(Dates0).Text
                Next Dates0
            Next Reispos
        End If
        'レセプトファイル（社保）のＤＰＣの処理
        If rdiRegistSyubetuTenken.Checked Then
            '区分を合わせるためレセプト一覧画面を先頭にする
            rdiRezeptListTenken.Checked = True
            rdiRezeptListSyaho.Checked = True
            ' The second pass switches the list to DPC coding files for Syaho, of the same kind.
            rdiCoding.Checked = True
        Else
            rdiRezeptListSeikyu.Checked = True
            rdiRezeptListSyaho.Checked = True
            rdiCoding.Checked = True
        End If
        ' The list is redisplayed for the new filter, so the row search below runs over the DPC
        ' rows.
        RezeptListDisp()
        ListPos = 0
        IsExist = False
        ' Empty-list handling and row search repeat the first pass, so ListPos again points at the
        ' month's row.
        If lsvRezeptList.Items.Count = 0 Then '0件の時
            Dim Item As New ListViewItem(HozonNengetu)
            lsvRezeptList.Items.Add(Item)
            For Reispos = 1 To 20
                Item.SubItems.Add("")
            Next Reispos
            ListPos = 0
        Else '通常
            '登録する年月が登録されているか？
            While ListPos <= lsvRezeptList.Items.Count - 1
                If HozonNengetu = lsvRezeptList.Items(ListPos).SubItems(0).Text Then
                    IsExist = True
                    Exit While
                End If
                ListPos += 1
            End While
            If IsExist = False Then '年月が登録されていない時(追加）
                Dim Item As New ListViewItem(HozonNengetu)
                lsvRezeptList.Items.Add(Item)
                For Reispos = 1 To 20
                    Item.SubItems.Add("")
                Next Reispos
            End If
            ListPos = 0
            While ListPos <= lsvRezeptList.Items.Count - 1
                If HozonNengetu = lsvRezeptList.Items(ListPos).SubItems(0).Text Then
                    IsExist = True
                    Exit While
                End If
                ListPos += 1
            End While
        End If
        ' DPC coding files use only 10 slots, which are columns 1 to 10 of the row. The other
        ' columns stay as the empty sub-items added with the row.
        For Reispos = 0 To 9
            'レセプトファイルコピー
            VbItemText = CStr(nudYear.Value) & ZeroStr(CStr(nudMonth.Value), 2, 0) & TenkenKubun & "S" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".dpc"
            ' DPC slots use the same rule as claim files: a backed-up file has priority, then a
            ' new selection, else the slot is cleared.
            If RezeptDSTemp(Reispos) <> "" Then
                My.Computer.FileSystem.CopyFile(RezeptDSTemp(Reispos), HozonPlace & VbItemText, True)
            ElseIf SelectDSPath(Reispos) <> "" Then
                My.Computer.FileSystem.CopyFile(SelectDSPath(Reispos), HozonPlace & VbItemText, True)
            Else
                VbItemText = ""
            End If
            'コピー成功なら一覧表示を設定、レセプトファイルパス設定
            If VbItemText <> "" Then
                ' The slot's DPC file name is stored in lsvSyahoDPCList and RezeptDSBackup. Its
                ' selection is then cleared.
                lsvSyahoDPCList.Items(Reispos).SubItems(1).Text = VbItemText
                RezeptDSBackup(Reispos) = HozonPlace & VbItemText
                SelectDSPath(Reispos) = ""
                lsvRezeptList.Items(ListPos).SubItems(Reispos + 1).Text = VbItemText
            Else
                lsvSyahoDPCList.Items(Reispos).SubItems(1).Text = ""
                RezeptDSBackup(Reispos) = ""
                SelectDSPath(Reispos) = ""
                lsvRezeptList.Items(ListPos).SubItems(Reispos + 1).Text = ""
            End If
        Next Reispos
        '社保レセプトファイルＤＰＣ履歴確定
        If rdiRegistSyubetuTenken.Checked Then  ' 点検用　社保
            ' There are 11 columns: the key plus 10 DPC slots.
            ReDim TenkenRezeptDS(lsvRezeptList.Items.Count, 11)
            ' Columns 1 to 10 of each row are copied, matching the ten DPC slots.
            For Reispos = 0 To lsvRezeptList.Items.Count - 1
                '年月　"1971/10"から
                Dim Dates() As String = Split(lsvRezeptList.Items(Reispos).SubItems(0).Text, "/")
                TenkenRezeptDS(Reispos, 0) = ZeroStr(CStr(CInt(Dates(0)) - 1988), 2, 0) & ZeroStr(Trim(Dates(1)), 2, 0)
                If CInt(TenkenRezeptDS(Reispos, 0)) >= 3105 Then
                    TenkenRezeptDS(Reispos, 0) = "5" & ZeroStr(CStr(CInt(TenkenRezeptDS(Reispos, 0)) - 3000), 4, 0)
                Else
                    TenkenRezeptDS(Reispos, 0) = "4" & TenkenRezeptDS(Reispos, 0)
                End If
                For Dates0 = 1 To 10
                    TenkenRezeptDS(Reispos, Dates0) = lsvRezeptList.Items(Reispos).SubItems(Dates0).Text
                Next Dates0
            Next Reispos
        Else                                    ' 請求済　社保
            ' The billed Syaho DPC history is rebuilt from the same rows. Only columns 0 to 10 are
            ' filled.
            ReDim SeikyuRezeptDS(lsvRezeptList.Items.Count, 21)
            For Reispos = 0 To lsvRezeptList.Items.Count - 1
                '年月　"1971/10"から
                Dim Dates() As String = Split(lsvRezeptList.Items(Reispos).SubItems(0).Text, "/")
                SeikyuRezeptDS(Reispos, 0) = ZeroStr(CStr(CInt(Dates(0)) - 1988), 2, 0) & ZeroStr(Trim(Dates(1)), 2, 0)
                If CInt(SeikyuRezeptDS(Reispos, 0)) >= 3105 Then
                    SeikyuRezeptDS(Reispos, 0) = "5" & ZeroStr(CStr(CInt(SeikyuRezeptDS(Reispos, 0)) - 3000), 4, 0)
                Else
                    SeikyuRezeptDS(Reispos, 0) = "4" & SeikyuRezeptDS(Reispos, 0)
                End If
                For Dates0 = 1 To 10
                    SeikyuRezeptDS(Reispos, Dates0) = lsvRezeptList.Items(Reispos).SubItems(Dates0).Text
                Next Dates0
            Next Reispos
        End If
        'レセプトファイル（国保）の処理
        If rdiRegistSyubetuTenken.Checked Then
            '区分を合わせるためレセプト一覧画面を先頭にする
            rdiRezeptListTenken.Checked = True
            rdiRezeptListKokuho.Checked = True
            ' The third pass covers Kokuho claim files of the chosen kind.
            rdiRezept.Checked = True
        Else
            rdiRezeptListSeikyu.Checked = True
            rdiRezeptListKokuho.Checked = True
            rdiRezept.Checked = True
        End If
        ' After this call, the row search finds or adds the month in the Kokuho claim-file list.
        RezeptListDisp()
        ListPos = 0
        IsExist = False
        If lsvRezeptList.Items.Count = 0 Then '0件の時
            Dim Item As New ListViewItem(HozonNengetu)
            lsvRezeptList.Items.Add(Item)
            For Reispos = 1 To 20
                Item.SubItems.Add("")
            Next Reispos
            ListPos = 0
        Else '通常
            '登録する年月が登録されているか？
            While ListPos <= lsvRezeptList.Items.Count - 1
                If HozonNengetu = lsvRezeptList.Items(ListPos).SubItems(0).Text Then
                    IsExist = True
                    Exit While
                End If
                ListPos += 1
            End While
            If IsExist = False Then '年月が登録されていない時(追加）
                Dim Item As New ListViewItem(HozonNengetu)
                lsvRezeptList.Items.Add(Item)
                For Reispos = 1 To 20
                    Item.SubItems.Add("")
                Next Reispos
            End If
            ListPos = 0
            While ListPos <= lsvRezeptList.Items.Count - 1
                If HozonNengetu = lsvRezeptList.Items(ListPos).SubItems(0).Text Then
                    IsExist = True
                    Exit While
                End If
                ListPos += 1
            End While
        End If
        ' Kokuho claim files follow the Syaho pass exactly, with "K" in the name and RezeptKTemp
        ' and SelectKPath as sources.
        For Reispos = 0 To 19
            '国保レセプトファイルコピー
            VbItemText = CStr(nudYear.Value) & ZeroStr(CStr(nudMonth.Value), 2, 0) & TenkenKubun & "K" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".uke"
            If RezeptKTemp(Reispos) <> "" Then
                My.Computer.FileSystem.CopyFile(RezeptKTemp(Reispos), HozonPlace & VbItemText, True)
            ElseIf SelectKPath(Reispos) <> "" Then
                My.Computer.FileSystem.CopyFile(SelectKPath(Reispos), HozonPlace & VbItemText, True)
            Else
                VbItemText = ""
            End If
            If VbItemText <> "" Then
                ' The slot's name is stored in lsvKokuhoList and RezeptKBackup, which the next
                ' registration's folder and month checks read.
                lsvKokuhoList.Items(Reispos).SubItems(1).Text = VbItemText
                RezeptKBackup(Reispos) = HozonPlace & VbItemText
                SelectKPath(Reispos) = ""
                lsvRezeptList.Items(ListPos).SubItems(Reispos + 1).Text = VbItemText
            Else
                lsvKokuhoList.Items(Reispos).SubItems(1).Text = ""
                RezeptKBackup(Reispos) = ""
                SelectKPath(Reispos) = ""
                lsvRezeptList.Items(ListPos).SubItems(Reispos + 1).Text = ""
            End If
        Next Reispos
        '国保レセプトファイル履歴確定
        If rdiRegistSyubetuTenken.Checked Then
            ' The Kokuho review history is replaced by one key-plus-20-slot row for each list row.
            ReDim TenkenRezeptK(lsvRezeptList.Items.Count, 21)
            For Reispos = 0 To lsvRezeptList.Items.Count - 1
                '年月　"1971/10"から
                Dim Dates() As String = Split(lsvRezeptList.Items(Reispos).SubItems(0).Text, "/")
                TenkenRezeptK(Reispos, 0) = ZeroStr(CStr(CInt(Dates(0)) - 1988), 2, 0) & ZeroStr(Trim(Dates(1)), 2, 0)
                If CInt(TenkenRezeptK(Reispos, 0)) >= 3105 Then
                    TenkenRezeptK(Reispos, 0) = "5" & ZeroStr(CStr(CInt(TenkenRezeptK(Reispos, 0)) - 3000), 4, 0)
                Else
                    TenkenRezeptK(Reispos, 0) = "4" & TenkenRezeptK(Reispos, 0)
                End If
                For Dates0 = 1 To 20
                    TenkenRezeptK(Reispos, Dates0) = lsvRezeptList.Items(Reispos).SubItems(Dates0).Text
                Next Dates0
            Next Reispos
        Else
            ' The billed Kokuho history is rebuilt in the same way.
            ReDim SeikyuRezeptK(lsvRezeptList.Items.Count, 21)
            For Reispos = 0 To lsvRezeptList.Items.Count - 1
                '年月　"1971/10"から
                Dim Dates() As String = Split(lsvRezeptList.Items(Reispos).SubItems(0).Text, "/")
                SeikyuRezeptK(Reispos, 0) = ZeroStr(CStr(CInt(Dates(0)) - 1988), 2, 0) & ZeroStr(Trim(Dates(1)), 2, 0)
                If CInt(SeikyuRezeptK(Reispos, 0)) >= 3105 Then
                    SeikyuRezeptK(Reispos, 0) = "5" & ZeroStr(CStr(CInt(SeikyuRezeptK(Reispos, 0)) - 3000), 4, 0)
                Else
                    SeikyuRezeptK(Reispos, 0) = "4" & SeikyuRezeptK(Reispos, 0)
                End If
                For Dates0 = 1 To 20
                    SeikyuRezeptK(Reispos, Dates0) = lsvRezeptList.Items(Reispos).SubItems(Dates0).Text
                Next Dates0
            Next Reispos
        End If
        'レセプトファイル（国保）のＤＰＣの処理
        If rdiRegistSyubetuTenken.Checked Then
            '区分を合わせるためレセプト一覧画面を先頭にする
            rdiRezeptListTenken.Checked = True
            rdiRezeptListKokuho.Checked = True
            ' The fourth pass covers Kokuho DPC coding files.
            rdiCoding.Checked = True
        Else
            rdiRezeptListSeikyu.Checked = True
            rdiRezeptListKokuho.Checked = True
            rdiCoding.Checked = True
        End If
        ' This is the last list refresh before the user's filter is restored. The row search that
        ' follows mirrors the earlier passes.
        RezeptListDisp()
        ListPos = 0
        IsExist = False
        If lsvRezeptList.Items.Count = 0 Then '0件の時
            Dim Item As New ListViewItem(HozonNengetu)
            lsvRezeptList.Items.Add(Item)
            For Reispos = 1 To 20
                Item.SubItems.Add("")
            Next Reispos
            ListPos = 0
        Else '通常
            '登録する年月が登録されているか？
            While ListPos <= lsvRezeptList.Items.Count - 1
                If HozonNengetu = lsvRezeptList.Items(ListPos).SubItems(0).Text Then
                    IsExist = True
                    Exit While
                End If
                ListPos += 1
            End While
            If IsExist = False Then '年月が登録されていない時(追加）
                Dim Item As New ListViewItem(HozonNengetu)
                lsvRezeptList.Items.Add(Item)
                For Reispos = 1 To 20
                    Item.SubItems.Add("")
                Next Reispos
            End If
            ListPos = 0
            While ListPos <= lsvRezeptList.Items.Count - 1
                If HozonNengetu = lsvRezeptList.Items(ListPos).SubItems(0).Text Then
                    IsExist = True
                    Exit While
                End If
                ListPos += 1
            End While
        End If
        ' Kokuho DPC slots take RezeptDKTemp first, then SelectDKPath.
        For Reispos = 0 To 9
            'レセプトファイルコピー
            VbItemText = CStr(nudYear.Value) & ZeroStr(CStr(nudMonth.Value), 2, 0) & TenkenKubun & "K" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".dpc"
            If RezeptDKTemp(Reispos) <> "" Then
                My.Computer.FileSystem.CopyFile(RezeptDKTemp(Reispos), HozonPlace & VbItemText, True)
            ElseIf SelectDKPath(Reispos) <> "" Then
                My.Computer.FileSystem.CopyFile(SelectDKPath(Reispos), HozonPlace & VbItemText, True)
            Else
                VbItemText = ""
            End If
            'コピー成功なら一覧表示を設定、レセプトファイルパス設定
            If VbItemText <> "" Then
                ' lsvKokuhoDPCList and RezeptDKBackup receive the new name for the slot.
                lsvKokuhoDPCList.Items(Reispos).SubItems(1).Text = VbItemText
                RezeptDKBackup(Reispos) = HozonPlace & VbItemText
                SelectDKPath(Reispos) = ""
                lsvRezeptList.Items(ListPos).SubItems(Reispos + 1).Text = VbItemText
            Else
                lsvKokuhoDPCList.Items(Reispos).SubItems(1).Text = ""
                RezeptDKBackup(Reispos) = ""
                SelectDKPath(Reispos) = ""
                lsvRezeptList.Items(ListPos).SubItems(Reispos + 1).Text = ""
            End If
        Next Reispos
        '国保レセプトファイルＤＰＣ履歴確定
        If rdiRegistSyubetuTenken.Checked Then
            ' The Kokuho DPC review history gets 11 columns: the key plus ten slots.
            ReDim TenkenRezeptDK(lsvRezeptList.Items.Count, 11)
            For Reispos = 0 To lsvRezeptList.Items.Count - 1
                '年月　"1971/10"から
                Dim Dates() As String = Split(lsvRezeptList.Items(Reispos).SubItems(0).Text, "/")
                TenkenRezeptDK(Reispos, 0) = ZeroStr(CStr(CInt(Dates(0)) - 1988), 2, 0) & ZeroStr(Trim(Dates(1)), 2, 0)
                If CInt(TenkenRezeptDK(Reispos, 0)) >= 3105 Then
                    TenkenRezeptDK(Reispos, 0) = "5" & ZeroStr(CStr(CInt(TenkenRezeptDK(Reispos, 0)) - 3000), 4, 0)
                Else
                    TenkenRezeptDK(Reispos, 0) = "4" & TenkenRezeptDK(Reispos, 0)
                End If
                For Dates0 = 1 To 10
                    TenkenRezeptDK(Reispos, Dates0) = lsvRezeptList.Items(Reispos).SubItems(Dates0).Text
                Next Dates0
            Next Reispos
        Else
            ' The billed Kokuho DPC history is rebuilt the same way.
            ReDim SeikyuRezeptDK(lsvRezeptList.Items.Count, 11)
            For Reispos = 0 To lsvRezeptList.Items.Count - 1
                '年月　"1971/10"から
                Dim Dates() As String = Split(lsvRezeptList.Items(Reispos).SubItems(0).Text, "/")
                SeikyuRezeptDK(Reispos, 0) = ZeroStr(CStr(CInt(Dates(0)) - 1988), 2, 0) & ZeroStr(Trim(Dates(1)), 2, 0)
                If CInt(SeikyuRezeptDK(Reispos, 0)) >= 3105 Then
                    SeikyuRezeptDK(Reispos, 0) = "5" & ZeroStr(CStr(CInt(SeikyuRezeptDK(Reispos, 0)) - 3000), 4, 0)
                Else
                    SeikyuRezeptDK(Reispos, 0) = "4" & SeikyuRezeptDK(Reispos, 0)
                End If
                For Dates0 = 1 To 10
                    SeikyuRezeptDK(Reispos, Dates0) = lsvRezeptList.Items(Reispos).SubItems(Dates0).Text
                Next Dates0
            Next Reispos
        End If
        '一時ファイル削除 社保レセプトファイル　国保レセプトファイル
        For Reispos = 0 To 19
            ' The temp copies were only needed until all four copy loops finished. Removing them
            ' leaves only the month's stored files in the folder.
            If My.Computer.FileSystem.FileExists(HozonPlace & "TMP_S_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".uke") Then _
                My.Computer.FileSystem.DeleteFile(HozonPlace & "TMP_S_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".uke")
            If My.Computer.FileSystem.FileExists(HozonPlace & "TMP_K_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".uke") Then _
                My.Computer.FileSystem.DeleteFile(HozonPlace & "TMP_K_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".uke")
        Next Reispos
        '一時ファイル削除 社保DＰＣレセプトファイル　国保ＤＰＣレセプトファイル
        For Reispos = 0 To 9
            ' The DPC temp copies are removed the same way, ten slots each for "TMP_DS_" and
            ' "TMP_DK_".
            If My.Computer.FileSystem.FileExists(HozonPlace & "TMP_DS_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".dpc") Then _
                My.Computer.FileSystem.DeleteFile(HozonPlace & "TMP_DS_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".dpc")
            If My.Computer.FileSystem.FileExists(HozonPlace & "TMP_DK_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".dpc") Then _
                My.Computer.FileSystem.DeleteFile(HozonPlace & "TMP_DK_" & ZeroStr(CStr(Reispos + 1), 2, 0) & ".dpc")
        Next Reispos
        '一覧表示区分を元に戻す
        If xListTenken Then rdiRezeptListTenken.Checked = True Else rdiRezeptListSeikyu.Checked = True
        If xListSyaho Then rdiRezeptListSyaho.Checked = True Else rdiRezeptListKokuho.Checked = True
        If xRezept Then rdiRezept.Checked = True Else rdiCoding.Checked = True
        ' The list is redisplayed so it shows the user's original filter, not the last pass's
        ' Kokuho DPC rows.
        RezeptListDisp()
        ' The cursor is reset only on this normal path. An exception from a copy or delete above
        ' would leave the wait cursor showing.
        Me.Cursor = Cursors.Default
    End Sub
End Class
