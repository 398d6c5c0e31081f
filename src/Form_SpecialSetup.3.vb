' Handles part of a settings form: it imports check-result CSV files into one output file whose
' path is shown in lblTenkenKekkaERPath, creates or deletes an Admin.key file next to ProcPath,
' fills a user ID box, and maintains list views of colon-separated codes built from five combo-box
' indexes. The import path runs from btnTenkenKekkaSelect_Click, through a file dialog and a
' Yes/No prompt that sets the shared IkaDPC field, into GetTenkenKekka1_RezeptHakase, which
' rewrites each row and writes it through a VB file number. The code lists keep each code in
' SubItems(1) and check it there for duplicates before adding. Codes come from the combos, from
' RezeptInfo rows gathered into lsvReKaList, or from checked lsvReKaList items copied into
' lsvKaList.
Partial Public Class Form_SpecialSetup
    Inherits System.Windows.Forms.Form

    '------------------------------------------------------------------------------------------
    '　点検結果取得処理
    '------------------------------------------------------------------------------------------

    '　対象の点検結果を選択する
    Private Sub btnTenkenKekkaSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTenkenKekkaSelect.Click

        ' RefVal receives every file picked in the dialog; only element 0 is checked for existence
        ' below, but all of them are passed to the import.
        Dim RefVal() As String

        ' Index 0 means no system is chosen; only index 1 has handling below, so any other index
        ' shows the dialog without a title or filter and ends without importing.
        If cmbTenkenSystem.SelectedIndex = 0 Then
            Microsoft.VisualBasic.MsgBox("点検システムが選択されていません。", MsgBoxStyle.Exclamation, "結果ファイル選択と取り込み")
            Exit Sub
        End If

        ' The output path must be set first because it gives the folder the dialog opens in and is
        ' the file the import writes to.
        If lblTenkenKekkaERPath.Text = "" Then
            Microsoft.VisualBasic.MsgBox("点検結果取り込みファイルが指定されていません。", MsgBoxStyle.Exclamation, "結果ファイル選択と取り込み")
            Exit Sub
        End If

        With OpenFileDialog1
            '初期表示するフォルダ名を指定する
            If lblTenkenKekkaERPath.Text <> "" Then
                ' Keeps the text up to and including the last backslash, e.g. "C:\data\out.csv"
                ' gives "C:\data\"; with no backslash InStrRev returns 0 and the folder is empty.
                .InitialDirectory = Mid(lblTenkenKekkaERPath.Text, 1, InStrRev(lblTenkenKekkaERPath.Text, "\"))
            End If
            '存在しないファイルが指定されたとき警告を表示する
            '指定されたファイルが存在しないときにエラーメッセージを表示します。
            '規定値はTrueです
            .CheckFileExists = True
            '[ファイルの種類]に表示する選択肢を指定する
            Select Case cmbTenkenSystem.SelectedIndex()
                Case 1      '　レセプトハカセ
                    .Title = "CSV形式へ変換した点検結果ファイルを指定してください。"
                    .Filter = "点検結果ファイル (*.csv)|*.csv"
                    '初期Filterの指定番号
            End Select
            .FilterIndex = 1
            '複数選択を可能にする場合
            .Multiselect = True
            'デフォルトで表示するファイル名を指定する
            .FileName = ""
            'ダイアログボックスを表示する
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                ' Cancel leaves RefVal unassigned, so the method must leave before it is read.
                Exit Sub
            End If
            ' With Multiselect on, FileNames holds every picked path, and CheckFileExists has the
            ' dialog reject missing names.
            RefVal = .FileNames
        End With

        '　ファイルの存在確認
        If System.IO.File.Exists(RefVal(0)) = False Then
            Microsoft.VisualBasic.MsgBox("指定されたファイルは見つかりません。", MsgBoxStyle.Critical, "結果ファイル選択と取り込み")
            Exit Sub
        End If

        Select Case cmbTenkenSystem.SelectedIndex
            Case 1
                ' The answer sets the label written into every data row: Yes gives 医科 and No gives
                ' ＤＰＣ; Cancel ends, and any other result leaves IkaDPC as a previous import left
                ' it.
                Select Case Microsoft.VisualBasic.MsgBox("選択された点検結果ファイルは医科・出来高ですか？" & vbCrLf & _
                                       "は　　　い → 医科・出来高" & vbCrLf & _
                                       "い　い　え → ＤＰＣ" & vbCrLf & _
                                       "キャンセル → 選択をやり直す", MsgBoxStyle.Information + MsgBoxStyle.AbortRetryIgnore + MsgBoxStyle.OkCancel, "点検結果ファイル選択")
                    Case MsgBoxResult.Yes
                        IkaDPC = "医科"
                    Case MsgBoxResult.No
                        IkaDPC = "ＤＰＣ"
                    Case MsgBoxResult.Cancel
                        Exit Sub
                End Select
                GetTenkenKekka1_RezeptHakase(RefVal)

        End Select

    End Sub

    '　点検結果情報CSVファイルを作成する（レセプトハカセ用）
    Private Sub GetTenkenKekka1_RezeptHakase(ByVal FPath() As String)

        Dim GF1 As Integer = FreeFile()
        Dim Mct As Integer
        Dim n1, n2 As Integer
        Dim FileCt As Integer = 0
        Dim FLine As String
        Dim LineCt As Integer
        Dim DPCGFlg As Boolean = False
        Dim DPCEncording As System.Text.Encoding = System.Text.Encoding.GetEncoding(0)

        '読み込みのための変数
        Dim Code As String = ""

        Try
            Me.Cursor = Windows.Forms.Cursors.WaitCursor

            ' New mode clears the counts and repaints before the long import; LineCt 0 marks the
            ' next non-blank line as the header.
            If rdiKekkaModeNew.Checked = True Then
                '　既存内容は消す
                KekkaCountClear()
                Me.Refresh()

                FileOpen(GF1, lblTenkenKekkaERPath.Text, OpenMode.Output)
                LineCt = 0
            Else
                FileOpen(GF1, lblTenkenKekkaERPath.Text, OpenMode.Append)
                LineCt = 1
            End If

            For Mct = 0 To FPath.Length - 1

                ' Grp is reset for each file, so a group name never carries over from the previous
                ' file.
                Dim Input = System.IO.File.ReadAllLines(FPath(Mct), DPCEncording)
                Dim Grp As String = ""

                ' n1 may be advanced inside the body when a quoted field spans lines; the For then
                ' resumes after the joined lines.
                For n1 = LineCt To UBound(Input, 1)

                    Code = Input(n1)
                    ' Blank lines are skipped without clearing LineCt, so in new mode the header
                    ' is the first non-blank line.
                    If Trim(Code) = "" Then Continue For

                    Dim Buttai() As String

                    ' Only data rows that contain a quote are repaired; the header row is split as
                    ' it stands.
                    If LineCt <> 0 And InStr(Input(n1), """") <> 0 Then
                        Dim aaa As String

                        Do Until False
                            Dim t As Integer = 0
                            For n2 = 1 To Len(Code)
                                If Mid(Code, n2, 1) = """" Then
                                    t += 1
                                End If
                            Next
                            If t Mod 2 = 0 Then
                                Exit Do
                            End If

                            '　文末まできてもペア解除されない場合
                            If n1 >= UBound(Input, 1) Then
                                Exit Do
                            End If

                            n1 += 1
                            Code &= "　" & Input(n1)
                        Loop
                        '　改行を　（全角スペース）に変換する
                        Code = Replace(Code, vbLf, "　")
                        ' Single pass, so three full-width spaces become two; the space after 、
                        ' added by a join is dropped.
                        Code = Replace(Code, "　　", "　")
                        Code = Replace(Code, "、　", "、")

                        ' Walks from the first quote and toggles PairFlg on each quote. Each comma
                        ' inside quotes becomes "，" so Split keeps the field whole. The length is
                        ' unchanged, so n2 stays aligned; e.g. `a,"b,c",d` ends as `a,b，c,d` after
                        ' the quotes are removed.
                        Dim PairFlg As Boolean = False
                        n2 = InStr(Code, """")
                        Do While n2 < Len(Code)
                            aaa = Mid(Code, n2, 1)
                            If aaa = """" Then
                                If PairFlg = False Then
                                    PairFlg = True
                                Else
                                    PairFlg = False
                                End If
                                n2 += 1
                                Continue Do
                            End If

                            If aaa = "," Then
                                If PairFlg = True Then
                                    Code = Mid(Code, 1, n2 - 1) & "，" & Mid(Code, n2 + 1, Len(Code) - n2)
                                End If
                            End If
                            n2 += 1
                        Loop
                        Code = Replace(Code, """", "")
                    End If

                    Buttai = Split(Code, ",")

                    If LineCt = 0 Then
                        ' The header row gets the fixed column name 医科･DPC in third place instead
                        ' of a label.
                        FLine = Buttai(1) & "," & Buttai(0) & "," & "医科･DPC" & "," & Buttai(2) & "," & Buttai(7) & "," & Buttai(8)
                    Else

                        '　グループ名時
                        If Buttai(0) <> "" Then
                            Grp = Buttai(0)
                        End If
                        '　項目番号に対応
                        If InStr(Grp, "R") >= 1 Then    'ＤＰＣ
                            Buttai(0) = Replace(Replace(Grp, "R", "5"), ".", "")
                        Else    '　医科点検
                            Buttai(0) = Replace(Replace(Grp, "H", "4"), ".", "")
                        End If

                        '　数値が存在する場合
                        If IsNumeric(Buttai(7)) Then
                            Buttai(7) = CLng(Buttai(7))
                        End If

                        FLine = Buttai(1) & "," & Buttai(0) & "," & IkaDPC & "," & Buttai(2) & "," & Trim(Buttai(7)) & "," & Buttai(8)

                        ' Only raises a warning after the import; such rows are still written.
                        If IkaDPC = "ＤＰＣ" And Buttai(2) = "外来" Then DPCGFlg = True
                    End If
                    For n2 = 3 To 6
                        FLine &= "," & Buttai(n2)
                    Next
                    For n2 = 9 To UBound(Buttai, 1)
                        FLine &= "," & Buttai(n2)
                    Next
                    PrintLine(GF1, FLine)

                    LineCt = 1
                Next
                FileCt += 1
            Next

            FileClose(GF1)

            ' TenkenKekkaInfo runs only after the output file is closed.
            TenkenKekkaInfo()

            Me.Cursor = Windows.Forms.Cursors.Default

            If DPCGFlg = True Then
                Microsoft.VisualBasic.MsgBox("ＤＰＣと外来の組み合わせで登録された内容があります。" & vbCrLf & _
                                             "指定誤りの可能性がありますのでご確認下さい。", MsgBoxStyle.Exclamation, "点検結果取り込み")
            End If

            Microsoft.VisualBasic.MsgBox("取り込みが完了しました！", MsgBoxStyle.Information, "点検結果取り込み")

        Catch ex As Exception
            ' The message shows Code, the row being processed, so the failing input can be found.
            FileClose(GF1)
            Me.Cursor = Windows.Forms.Cursors.Default
            Microsoft.VisualBasic.MsgBox("点検結果取り込み中にエラーが発生しました。" & vbCrLf & ex.Message & vbCrLf & Code & vbCrLf & "処理を中止します。", MsgBoxStyle.Critical, "点検結果取り込み")
        End Try

    End Sub



    '------------------------------------------------------------------------------------------
    '　その他
    '------------------------------------------------------------------------------------------

    '　管理者権限を設定する
    Private Sub chkAdminKey_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkAdminKey.Click

        ' Checking asks before creating an empty Admin.key, and unchecking asks before deleting
        ' it; answering No leaves the file as it was while the check box keeps its new state.
        Dim ADMIN_FileNo As Integer
        If chkAdminKey.Checked = True Then
            If My.Computer.FileSystem.FileExists(ProcPath & "Admin.key") = False Then
                If Microsoft.VisualBasic.MsgBox("Admin.key ファイルが見つかりません。" & vbCrLf & _
                                                "作成してもよろしいですか？", _
                                                MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                                "特殊設定") = MsgBoxResult.Yes Then
                    ADMIN_FileNo = FreeFile
                    FileOpen(ADMIN_FileNo, ProcPath & "Admin.key", OpenMode.Output)
                    FileClose(ADMIN_FileNo)
                End If
            End If
        Else
            If My.Computer.FileSystem.FileExists(ProcPath & "Admin.key") = True Then
                If Microsoft.VisualBasic.MsgBox("Admin.key ファイルを削除してもよろしいですか？", _
                                                MsgBoxStyle.Question + MsgBoxStyle.YesNo, _
                                                "特殊設定") = MsgBoxResult.Yes Then
                    My.Computer.FileSystem.DeleteFile(ProcPath & "Admin.key")
                End If
            End If
        End If

    End Sub

    ''' <summary>
    ''' Checking enables the box and fills it with the trimmed Windows user name; unchecking clears
    ''' and disables it.
    ''' </summary>
    Private Sub chkUserID_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkUserID.CheckedChanged

        '　医療機関の運用にあわせてUserIDを登録する
        If chkUserID.Checked = True Then
            txtUserID.Enabled = True
            txtUserID.Text = Trim(Environment.UserName)
        Else
            txtUserID.Enabled = False
            txtUserID.Text = ""
        End If

    End Sub
    '　診療科リスト作成処理
    Private Sub KameiChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles _
        cmbKamei.SelectedIndexChanged, _
        cmbBui.SelectedIndexChanged, _
        cmbSeibetu.SelectedIndexChanged, _
        cmbSyochi.SelectedIndexChanged, _
        cmbSippei.SelectedIndexChanged

        ' Joins the raw indexes with colons and no padding, e.g. 3,0,1,0,0 gives "3:0:1:0:0"; an
        ' unselected combo contributes "-1". The label is filled only when some combo has index 1
        ' or higher.
        Dim Kamei As String = ""

        Kamei = Kamei & CStr(cmbKamei.SelectedIndex)
        Kamei = Kamei & ":" & CStr(cmbBui.SelectedIndex)
        Kamei = Kamei & ":" & CStr(cmbSeibetu.SelectedIndex)
        Kamei = Kamei & ":" & CStr(cmbSyochi.SelectedIndex)
        Kamei = Kamei & ":" & CStr(cmbSippei.SelectedIndex)

        If cmbKamei.SelectedIndex >= 1 Or _
           cmbBui.SelectedIndex >= 1 Or _
           cmbSeibetu.SelectedIndex >= 1 Or _
           cmbSyochi.SelectedIndex >= 1 Or _
           cmbSippei.SelectedIndex >= 1 Then
            lblKamei.Text = MakeKamei(Kamei)
        Else
            lblKamei.Text = ""
        End If
    End Sub

    '　新しい診療科を診療科登録リストに登録する
    Private Sub btnNewKaRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewKaRegist.Click

        ' The code is built with ZeroStr at widths 2,3,3,3,3 joined by colons and compared exactly
        ' against SubItems(1) of every row.
        Dim KaCode As String = ""
        Dim KaName As String = ""
        Dim DoubleCheck As Boolean = True
        Dim Item1 As ListViewItem

        If cmbKamei.SelectedIndex = 0 Then
            MsgBox("診療科が選択されていません。", MsgBoxStyle.Information, "診療科登録")
            Exit Sub
        End If

        KaCode = ZeroStr(CStr(cmbKamei.SelectedIndex), 2, 0) & ":"
        KaCode &= ZeroStr(CStr(cmbBui.SelectedIndex), 3, 0) & ":"
        KaCode &= ZeroStr(CStr(cmbSeibetu.SelectedIndex), 3, 0) & ":"
        KaCode &= ZeroStr(CStr(cmbSyochi.SelectedIndex), 3, 0) & ":"
        KaCode &= ZeroStr(CStr(cmbSippei.SelectedIndex), 3, 0)

        KaName = MakeKamei(KaCode)

        ' Here DoubleCheck True means "not yet listed", the opposite of its meaning in the two
        ' handlers below; the loop does not stop at a match.
        If lsvKaList.Items.Count <> 0 Then
            For n1 As Integer = 0 To lsvKaList.Items.Count - 1
                If KaCode = lsvKaList.Items(n1).SubItems(1).Text Then
                    DoubleCheck = False
                End If
            Next
        End If

        If DoubleCheck = True Then
            Item1 = New ListViewItem(KaName)
            lsvKaList.Items.Add(Item1)
            Item1.SubItems.Add(KaCode)
        Else
            MsgBox("指定された「 " & KaName & " 」はすでに登録されています。", MsgBoxStyle.Information, "診療科登録")
            Exit Sub
        End If


    End Sub

    '　レセプトファイルに存在する診療科を取得する
    Private Sub btnReKaGet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReKaGet.Click

        ' Scans RezeptInfo rows 0 to RezeptMax-1 whose column 13 is at least 42204. Each of
        ' columns 36–38 that is not "::::" is added to lsvReKaList once. A non-numeric column 13
        ' makes CInt throw.
        Dim Item1 As ListViewItem
        Dim KaName As String
        Dim DoubleCheck As Boolean = False
        Dim n, n1 As Integer

        If RezeptMax = 0 Then
            MsgBox("レセプトファイルが読み込まれていません。", MsgBoxStyle.Information, "診療科取得")
            Exit Sub
        End If

        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        For n = 0 To RezeptMax - 1
            If CInt(RezeptInfo(n, 13)) >= 42204 Then
                For c As Integer = 0 To 2
                    If RezeptInfo(n, 36 + c) <> "::::" Then
                        If lsvReKaList.Items.Count >= 1 Then
                            DoubleCheck = False
                            n1 = 0
                            ' Stops at the first row whose SubItems(1) equals the code;
                            ' DoubleCheck True here means already listed.
                            Do While DoubleCheck = False And n1 <= lsvReKaList.Items.Count - 1
                                If RezeptInfo(n, 36 + c) = lsvReKaList.Items(n1).SubItems(1).Text Then
                                    DoubleCheck = True
                                End If
                                n1 += 1
                            Loop
                            If DoubleCheck = False Then
                                KaName = MakeKamei(RezeptInfo(n, 36 + c))
                                Item1 = New ListViewItem(KaName)
                                lsvReKaList.Items.Add(Item1)
                                Item1.SubItems.Add(RezeptInfo(n, 36 + c))
                            End If
                        Else
                            KaName = MakeKamei(RezeptInfo(n, 36 + c))
                            Item1 = New ListViewItem(KaName)
                            lsvReKaList.Items.Add(Item1)
                            Item1.SubItems.Add(RezeptInfo(n, 36 + c))
                        End If
                    End If
                Next
            End If
        Next

        ' Every gathered row is checked, so btnReKaRegist_Click registers all of them unless the
        ' user unchecks some.
        If lsvReKaList.Items.Count <> 0 Then
            For n = 0 To lsvReKaList.Items.Count - 1
                lsvReKaList.Items(n).Checked = True
            Next
        End If

        Me.Cursor = Windows.Forms.Cursors.Default

    End Sub

    '　レセプトから取得した診療科を登録する
    Private Sub btnReKaRegist_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReKaRegist.Click

        ' Each checked code not already in lsvKaList's SubItems(1) is added there. Items added in
        ' this loop count for later checks, so two equal checked codes are added only once.
        Dim KaName As String
        Dim DoubleCheck As Boolean
        Dim Item1 As ListViewItem
        Dim n, n1 As Integer

        If lsvReKaList.Items.Count = 0 Then
            MsgBox("レセプトから取得した診療科がありません。", MsgBoxStyle.Information, "診療科登録")
            Exit Sub
        End If

        If lsvReKaList.CheckedItems.Count = 0 Then
            MsgBox("レセプトから取得した診療科が選択されていません。" & vbCrLf & _
                   "登録する診療科をチェックしてください。", MsgBoxStyle.Information, "診療科登録")
            Exit Sub
        End If

        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        For n = 0 To lsvReKaList.CheckedItems.Count - 1
            If lsvKaList.Items.Count >= 1 Then
                DoubleCheck = False
                n1 = 0
                Do While DoubleCheck = False And n1 <= lsvKaList.Items.Count - 1
                    If lsvReKaList.CheckedItems(n).SubItems(1).Text = lsvKaList.Items(n1).SubItems(1).Text Then
                        DoubleCheck = True
                    End If
                    n1 += 1
                Loop
                If DoubleCheck = False Then
                    KaName = MakeKamei(lsvReKaList.CheckedItems(n).SubItems(1).Text)
                    Item1 = New ListViewItem(KaName)
                    lsvKaList.Items.Add(Item1)
                    Item1.SubItems.Add(lsvReKaList.CheckedItems(n).SubItems(1).Text)
                End If
            Else
                KaName = MakeKamei(lsvReKaList.CheckedItems(n).SubItems(1).Text)
                Item1 = New ListViewItem(KaName)
                lsvKaList.Items.Add(Item1)
                Item1.SubItems.Add(lsvReKaList.CheckedItems(n).SubItems(1).Text)
            End If
        Next

        ' Unchecking removes an item from CheckedItems, so clearing index 0 until the count is
        ' zero reaches every item; a For over the shrinking collection would skip some.
        Do While lsvReKaList.CheckedItems.Count <> 0
            lsvReKaList.CheckedItems(0).Checked = False
        Loop

        Me.Cursor = Windows.Forms.Cursors.Default

    End Sub

    '　診療科リストから診療科を削除する
    Private Sub btnKaDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaDelete.Click

        If lsvKaList.Items.Count = 0 Then
            MsgBox("削除する診療科がありません。", MsgBoxStyle.Information, "診療科削除")
            Exit Sub
        End If

        If lsvKaList.CheckedItems.Count = 0 Then
            MsgBox("削除する診療科が選択されていません。" & vbCrLf & _
                   "削除する診療科をチェックしてください。", MsgBoxStyle.Information, "診療科削除")
            Exit Sub
        End If

        Me.Cursor = Windows.Forms.Cursors.WaitCursor

        ' Remove shrinks CheckedItems, so index 0 is removed until none remain.
        Do While lsvKaList.CheckedItems.Count <> 0
            lsvKaList.CheckedItems(0).Remove()
        Loop

        Me.Cursor = Windows.Forms.Cursors.Default

    End Sub

End Class
