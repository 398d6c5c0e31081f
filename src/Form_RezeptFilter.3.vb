Partial Public Class Form_RezeptFilter
    Inherits System.Windows.Forms.Form

#Region "フィルタ設定ファイルＯｐｅｎ"
    ''' <summary>
    ''' OpenMode 0 starts in the personal folder and remembers the folder chosen. Any other value
    ''' starts in the shared folder.
    ''' </summary>
    Private Sub FilterSetOpen(ByVal TitleStr As String, ByVal OpenMode As Integer)
        'パラメータ
        'OpenMode :0=個人設定 1=共有設定

        Dim FilePath As String = ""
        Dim FileNum As Integer
        Dim LineDataStr As String
        Dim ParaStr As String
        Dim DataStr As String

        ' The dialog's filter, folder and title are set again on every call, so they depend only
        ' on OpenMode and TitleStr and not on how OpenFileDialog1 was last used.
        With OpenFileDialog1
            .AddExtension = True
            .DefaultExt = "fst"
            .Filter = "フィルタ設定ファイル(*.fst)|*.fst"
            .FilterIndex = 1
            If OpenMode = 0 Then
                .InitialDirectory = UserFilterFolder
            Else
                .InitialDirectory = SharedFilterFolder
            End If
            .Title = TitleStr
            ' Clearing FileName keeps the previous pick from showing as the suggested name.
            .FileName = ""
            ' Cancelling exits before the clear, so the current settings stay on screen.
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

            FilePath = .FileName
        End With

        ' A blank path is treated like a cancel, and it too returns before anything on screen is
        ' cleared.
        If Trim(FilePath) = "" Then Exit Sub

        If OpenMode = 0 Then
            ' The folder part keeps its trailing "\", so SharedFilterFolder must end with "\" and
            ' match exactly. Only then is a personal-mode pick from the shared folder kept out of
            ' UserFilterFolder.
            If Mid(FilePath, 1, InStrRev(FilePath, "\")) = SharedFilterFolder Then
            Else
                ' The folder is stored with its trailing "\" and becomes the start folder of the
                ' next personal open or save. For example, picking "D:\My\a.fst" stores "D:\My\".
                UserFilterFolder = Mid(FilePath, 1, InStrRev(FilePath, "\"))
            End If
        End If

        '表示クリア
        FilterContentsClear()

        ' FreeFile returns a file number not yet in use, and that same number must reach FileOpen,
        ' EOF, LineInput and both FileClose calls.
        FileNum = FreeFile()

        Try
            ' Input mode needs an existing, readable file. A failure here goes straight to the
            ' Catch after the screen has already been cleared.
            FileOpen(FileNum, FilePath, Microsoft.VisualBasic.OpenMode.Input)
            ' Lines are applied in file order. A key that appears twice either adds to the screen
            ' (lists and check boxes) or replaces the earlier value (combo boxes, text boxes and
            ' radio buttons).
            Do Until EOF(FileNum)
                ' LineInput returns the line without its line break, so the value ends at the last
                ' character before it.
                LineDataStr = LineInput(FileNum)
                '行データからパラメータとデータを取り出し
                If InStr(LineDataStr, "=") >= 1 Then
                    ' Keys are trimmed and lower-cased, so their case in the file does not matter.
                    ParaStr = LCase(Trim(Microsoft.VisualBasic.Left(LineDataStr, InStr(LineDataStr, "=") - 1)))
                    ' The character right after "=" is always dropped, so values are expected as
                    ' "key= value". For example, "filtertenst= 100" has "=" at 12 and length 16,
                    ' so Right takes 16-12-1 = 3 characters, giving "100". A line ending right at
                    ' "=" gives length -1, which Right rejects, and the load stops in the Catch.
                    DataStr = Trim(Microsoft.VisualBasic.Right(LineDataStr, Len(LineDataStr) - InStr(LineDataStr, "=") - 1))
                Else
                    'ケツof行データ
                    Continue Do
                End If

                ' Keys not listed here are ignored.
                Select Case ParaStr
                    ' The number is used directly as the combo box position. "-1" is accepted and
                    ' clears the selection, which is how an unselected box is written back.
                    Case "filterseikyu"
                        ' A non-numeric or out-of-range index raises an error and ends the whole
                        ' load, not just this setting.
                        cmbSyahoKokuho.SelectedIndex = CInt(DataStr)
                    Case "filternyugai"
                        cmbNyuGai.SelectedIndex = CInt(DataStr)
                    Case "filterka"
                        ' "0" means no department was chosen.
                        If DataStr = "0" Then Continue Do
                        Dim chkstr As String
                        ' The value is split on commas, so "2,5" checks the second and fifth items
                        ' (indexes 1 and 4).
                        For Each chkstr In Split(DataStr, ",")
                            ' The file stores 1-based item numbers, while SetItemChecked is
                            ' 0-based. A number outside the list raises an error and ends the
                            ' load.
                            clbKa.SetItemChecked(CInt(chkstr) - 1, True)
                        Next
                    ' Values other than 0, 1 or 2 leave the three options untouched by this line.
                    Case "filterka2type"
                        Select Case DataStr
                            Case "0"
                                rdiKa2All.Checked = True
                            Case "1"
                                rdiKa2Main.Checked = True
                            Case "2"
                                rdiKa2Multi.Checked = True
                        End Select
                    ' Each filterka2 line holds one department code, so several lines check
                    ' several items. The code is looked up, so the position of the line in the
                    ' file does not matter.
                    Case "filterka2"
                        Dim Cnt As Integer
                        ' SpecialKaCnt is the number of SpecialKaCode entries searched. When it is
                        ' zero no code can match, so every such line ends in the message.
                        If SpecialKaCnt <> 0 Then
                            Dim chkstr As String = Trim(DataStr)
                            Dim KaChkFlg As Boolean = False
                            For Cnt = 0 To SpecialKaCnt - 1
                                If SpecialKaCode(Cnt) = chkstr Then
                                    ' Cnt indexes both SpecialKaCode and clbKa2, so the list items
                                    ' must be in the same order as the code array. Every matching
                                    ' entry is checked, duplicates included.
                                    clbKa2.SetItemChecked(Cnt, True)
                                    KaChkFlg = True
                                End If
                            Next
                            ' A match skips the message and moves on to the next line.
                            If KaChkFlg = True Then Continue Do
                            ' An unknown department code is reported but does not stop the load.
                            ' The remaining lines are still read.
                            MsgBox("読み込み中設定ファイルの診療科「" & MakeKamei(Trim(DataStr)) _
                                   & "」は現在登録されていません。" & vbCrLf _
                                   & "管理者へお問い合わせください。", MsgBoxStyle.Information, "設定ファイル読み込み")
                        Else
                            ' The same message is shown when no special departments are loaded at
                            ' all.
                            MsgBox("読み込み中設定ファイルの診療科「" & MakeKamei(Trim(DataStr)) _
                                   & "」は現在登録されていません。" & vbCrLf _
                                   & "管理者へお問い合わせください。", MsgBoxStyle.Information, "設定ファイル読み込み")
                        End If
                    Case "filterrojin"
                        ' Only "1" turns the flag on. Anything else leaves it cleared.
                        If DataStr <> "1" Then Continue Do
                        chkRoujin.Checked = True
                    Case "filterkourei"
                        If DataStr <> "1" Then Continue Do
                        chkKourei.Checked = True
                    Case "filtertaisyoku"
                        If DataStr <> "1" Then Continue Do
                        chkTaisyoku.Checked = True
                    Case "filtermisyu"
                        If DataStr <> "1" Then Continue Do
                        chkMisyu.Checked = True
                    Case "filterkarteidst"
                        ' Text values are stored as read, already trimmed. No number or range
                        ' check happens while loading.
                        txtKarteIDSt.Text = DataStr
                    Case "filterkarteided"
                        txtKarteIDEd.Text = DataStr
                    Case "filtereditkarteid"
                        If DataStr <> "1" Then Continue Do
                        chkEditKarteID.Checked = True
                    ' Each filtersei line checks at most one box: "1" checks male and "2" checks
                    ' female. Any other value checks neither.
                    Case "filtersei"
                        Select Case DataStr
                            Case "1"
                                chkMale.Checked = True
                            Case "2"
                                chkFemale.Checked = True
                        End Select
                    Case "filternenreist"
                        txtOldSt.Text = DataStr
                    Case "filternenreied"
                        txtOldEd.Text = DataStr
                    Case "filterhoken"
                        txtHo.Text = DataStr
                    ' Values other than 0 and 1 leave both options as they were.
                    Case "filterhokenjoken"
                        Select Case DataStr
                            Case "0"
                                rdiHoInclude.Checked = True
                            Case "1"
                                rdiHoMatch.Checked = True
                        End Select
                    Case "filterkouhi"
                        ' At least two comma-separated fields are required, or the index raises an
                        ' error.
                        Dim Ko() As String = Split(DataStr, ",")
                        ' For "12, 34" this gives "12" and "34". Trim removes the space after the
                        ' comma, and any fields after the second are ignored.
                        txtKo1.Text = Trim(Ko(0))
                        txtKo2.Text = Trim(Ko(1))
                    Case "filtertenst"
                        txtTenSt.Text = DataStr
                    Case "filtertened"
                        txtTenEd.Text = DataStr
                    Case "filtersyoki"
                        If DataStr <> "1" Then Continue Do
                        chkSyoki.Checked = True
                    Case "filternikkei"
                        If DataStr <> "1" Then Continue Do
                        chkNikkei.Checked = True
                    Case "filtermemo"
                        If DataStr <> "1" Then Continue Do
                        chkMemo.Checked = True
                    Case "filtertenken"
                        ' The same rule as the other combo boxes applies: a non-numeric or
                        ' out-of-range number ends the load in the Catch.
                        cmbTenken.SelectedIndex = CInt(DataStr)
                    Case "filtertenkenkekka"
                        ' Any value other than 1 or 2, including empty, selects the "none" option.
                        Select Case Trim(DataStr)
                            Case "1"
                                rdiTenkenKekka.Checked = True
                            Case "2"
                                rdiTenkenKekkaNo.Checked = True
                            Case Else
                                rdiTenkenKekkaNasi.Checked = True
                        End Select
                    Case "filterjiyuu"
                        ' Exactly three positions are read, so the value needs at least two commas
                        ' (e.g. "3,,"). Empty or non-numeric positions are skipped. Numbers are
                        ' 1-based.
                        Dim Jiyuu() As String = Split(DataStr, ",")
                        ' For "3,,5", position 0 checks item index 2, position 1 is empty and
                        ' skipped, and position 2 checks item index 4. A fourth field, if present,
                        ' is ignored.
                        If Jiyuu(0) <> "" And IsNumeric(Jiyuu(0)) Then
                            clbJiyuu.SetItemChecked(CInt(Jiyuu(0)) - 1, True)
                        End If
                        If Jiyuu(1) <> "" And IsNumeric(Jiyuu(1)) Then
                            clbJiyuu.SetItemChecked(CInt(Jiyuu(1)) - 1, True)
                        End If
                        If Jiyuu(2) <> "" And IsNumeric(Jiyuu(2)) Then
                            clbJiyuu.SetItemChecked(CInt(Jiyuu(2)) - 1, True)
                        End If
                    ' The layout matches filterjiyuu's three positions, but the codes are matched
                    ' against item text rather than used as positions. Each numeric code goes
                    ' through ZeroStr(…, 2, 0), and the result is compared with the first two
                    ' characters of every clbTokki item.
                    Case "filtertokki"
                        Dim MemoCode() As String = Split(DataStr, ",")
                        Dim tokkicode As String
                        Dim i2 As Integer
                        If MemoCode(0) <> "" And IsNumeric(MemoCode(0)) Then
                            tokkicode = ZeroStr(MemoCode(0), 2, 0)
                            For i2 = 0 To clbTokki.Items.Count - 1
                                ' Every item whose first two characters equal the code is checked,
                                ' not only the first match.
                                If tokkicode = Mid(clbTokki.Items(i2), 1, 2) Then
                                    clbTokki.SetItemChecked(i2, True)
                                End If
                            Next
                        End If
                        If MemoCode(1) <> "" And IsNumeric(MemoCode(1)) Then
                            tokkicode = ZeroStr(MemoCode(1), 2, 0)
                            For i2 = 0 To clbTokki.Items.Count - 1
                                If tokkicode = Mid(clbTokki.Items(i2), 1, 2) Then
                                    clbTokki.SetItemChecked(i2, True)
                                End If
                            Next
                        End If
                        ' The third code follows the same steps. Reading MemoCode(2) needs at
                        ' least two commas in the value, as with filterjiyuu.
                        If MemoCode(2) <> "" And IsNumeric(MemoCode(2)) Then
                            tokkicode = ZeroStr(MemoCode(2), 2, 0)
                            For i2 = 0 To clbTokki.Items.Count - 1
                                If tokkicode = Mid(clbTokki.Items(i2), 1, 2) Then
                                    clbTokki.SetItemChecked(i2, True)
                                End If
                            Next
                        End If
                    Case "filterhyojyunhutankubun"
                        ' Each digit is looked for anywhere in the value. For example, "13" checks
                        ' 1 and 3 and clears 2 and 4. Unlike most settings, these lines also set
                        ' False.
                        If InStr(DataStr, "1") = 0 Then chkHyojyunHutan1.Checked = False Else chkHyojyunHutan1.Checked = True
                        If InStr(DataStr, "2") = 0 Then chkHyojyunHutan2.Checked = False Else chkHyojyunHutan2.Checked = True
                        If InStr(DataStr, "3") = 0 Then chkHyojyunHutan3.Checked = False Else chkHyojyunHutan3.Checked = True
                        If InStr(DataStr, "4") = 0 Then chkHyojyunHutan4.Checked = False Else chkHyojyunHutan4.Checked = True
                    ' The three DPC boxes use the same digit search. "2" checks box 2 and clears 1
                    ' and 3, and an empty value clears all three, as it does for the four boxes
                    ' above.
                    Case "filterdpcnyuinkubun"
                        If InStr(DataStr, "1") = 0 Then chkDPCNyuinKubun1.Checked = False Else chkDPCNyuinKubun1.Checked = True
                        If InStr(DataStr, "2") = 0 Then chkDPCNyuinKubun2.Checked = False Else chkDPCNyuinKubun2.Checked = True
                        If InStr(DataStr, "3") = 0 Then chkDPCNyuinKubun3.Checked = False Else chkDPCNyuinKubun3.Checked = True
                    Case "filtertanni"
                        cmbFilterTanni.SelectedIndex = CInt(DataStr)
                    Case "filterjoken"
                        ' Five fields are required. "0" selects Or, and any other value selects
                        ' And.
                        Dim andorstr() As String = Split(DataStr, ",")
                        If andorstr(0) = "0" Then rdiOr1.Checked = True Else rdiAnd1.Checked = True
                        If andorstr(1) = "0" Then rdiOr2.Checked = True Else rdiAnd2.Checked = True
                        If andorstr(2) = "0" Then rdiOr3.Checked = True Else rdiAnd3.Checked = True
                        If andorstr(3) = "0" Then rdiOr4.Checked = True Else rdiAnd4.Checked = True
                        If andorstr(4) = "0" Then rdiOr5.Checked = True Else rdiAnd5.Checked = True
                    Case "filterunmatch"
                        ' Five fields are required. Only "1" checks a box.
                        Dim flgstr() As String = Split(DataStr, ",")
                        If flgstr(0) = "1" Then chkUnMatch1.Checked = True
                        If flgstr(1) = "1" Then chkUnMatch2.Checked = True
                        If flgstr(2) = "1" Then chkUnMatch3.Checked = True
                        If flgstr(3) = "1" Then chkUnMatch4.Checked = True
                        If flgstr(4) = "1" Then chkUnMatch5.Checked = True
                    ' This follows the filterunmatch rule: five fields are required, only "1"
                    ' checks a box, and any other value leaves it untouched.
                    Case "filterexceedday"
                        Dim flgstr() As String = Split(DataStr, ",")
                        If flgstr(0) = "1" Then chkExceedDay1.Checked = True
                        If flgstr(1) = "1" Then chkExceedDay2.Checked = True
                        If flgstr(2) = "1" Then chkExceedDay3.Checked = True
                        If flgstr(3) = "1" Then chkExceedDay4.Checked = True
                        If flgstr(4) = "1" Then chkExceedDay5.Checked = True
                    Case "filtercontents1"
                        ' Ten comma fields are required. A comma inside a value would shift every
                        ' later column. Each line appends one row, so repeated keys build up the
                        ' list.
                        Dim datas() As String = Split(DataStr, ",")
                        With lsvJyokenList1
                            Dim item As New ListViewItem(datas(0))
                            .Items.Add(item)
                            item.SubItems.Add(datas(1))
                            item.SubItems.Add(datas(2))
                            item.SubItems.Add(datas(3))
                            item.SubItems.Add(datas(4))
                            item.SubItems.Add(datas(5))
                            item.SubItems.Add(datas(6))
                            item.SubItems.Add(datas(7))
                            item.SubItems.Add(datas(8))
                            item.SubItems.Add(datas(9))
                        End With
                    ' Rows for the second list use the same ten-field layout as filtercontents1.
                    Case "filtercontents2"
                        Dim datas() As String = Split(DataStr, ",")
                        With lsvJyokenList2
                            Dim item As New ListViewItem(datas(0))
                            .Items.Add(item)
                            item.SubItems.Add(datas(1))
                            item.SubItems.Add(datas(2))
                            item.SubItems.Add(datas(3))
                            item.SubItems.Add(datas(4))
                            item.SubItems.Add(datas(5))
                            item.SubItems.Add(datas(6))
                            item.SubItems.Add(datas(7))
                            item.SubItems.Add(datas(8))
                            item.SubItems.Add(datas(9))
                        End With
                    Case "filtercontents3"
                        Dim datas() As String = Split(DataStr, ",")
                        With lsvJyokenList3
                            Dim item As New ListViewItem(datas(0))
                            .Items.Add(item)
                            item.SubItems.Add(datas(1))
                            item.SubItems.Add(datas(2))
                            item.SubItems.Add(datas(3))
                            item.SubItems.Add(datas(4))
                            item.SubItems.Add(datas(5))
                            item.SubItems.Add(datas(6))
                            item.SubItems.Add(datas(7))
                            item.SubItems.Add(datas(8))
                            item.SubItems.Add(datas(9))
                        End With
                    Case "filtercontents4"
                        Dim datas() As String = Split(DataStr, ",")
                        With lsvJyokenList4
                            Dim item As New ListViewItem(datas(0))
                            .Items.Add(item)
                            item.SubItems.Add(datas(1))
                            item.SubItems.Add(datas(2))
                            item.SubItems.Add(datas(3))
                            item.SubItems.Add(datas(4))
                            item.SubItems.Add(datas(5))
                            item.SubItems.Add(datas(6))
                            item.SubItems.Add(datas(7))
                            item.SubItems.Add(datas(8))
                            item.SubItems.Add(datas(9))
                        End With
                    ' This is the fifth and last list. FilterFileWrite writes rows of all five
                    ' lists back in this key-per-row form.
                    Case "filtercontents5"
                        Dim datas() As String = Split(DataStr, ",")
                        With lsvJyokenList5
                            Dim item As New ListViewItem(datas(0))
                            .Items.Add(item)
                            item.SubItems.Add(datas(1))
                            item.SubItems.Add(datas(2))
                            item.SubItems.Add(datas(3))
                            item.SubItems.Add(datas(4))
                            item.SubItems.Add(datas(5))
                            item.SubItems.Add(datas(6))
                            item.SubItems.Add(datas(7))
                            item.SubItems.Add(datas(8))
                            item.SubItems.Add(datas(9))
                        End With
                End Select

            Loop

            ' The file is closed before the lists are refreshed, so the refresh runs only after
            ' every row is loaded.
            FileClose(FileNum)

            ' The five hint labels are rebuilt here from the loaded And/Or and mismatch states
            ' rather than left to JyokenNavi_Click, which is wired only to Click events.
            JyokenNavi1()
            JyokenNavi2()
            JyokenNavi3()
            JyokenNavi4()
            JyokenNavi5()
            ' ListAjust is called once per condition list, with keys "JL1" to "JL5", after every
            ' row is in place.
            ListAjust("JL1")
            ListAjust("JL2")
            ListAjust("JL3")
            ListAjust("JL4")
            ListAjust("JL5")

            ' Takes the file name after the last "\". For example, "C:\F\外来.fst" becomes "外来.fst",
            ' and the next line gives "外来". A name with no "." makes the length -1, which Mid
            ' rejects.
            FilterNewName = Mid(FilePath, InStrRev(FilePath, "\") + 1, Len(FilePath) - InStrRev(FilePath, "\"))
            FilterNewName = Mid(FilterNewName, 1, InStrRev(FilterNewName, ".") - 1)
        Catch ex As System.Exception
            ' An error part way through leaves the screen holding the values read up to that line.
            ' FilterNewName keeps its previous value.
            FileClose(FileNum)
            ' ex.Message is shown to the user and the Sub then returns normally, so the calling
            ' button handler sees no error.
            MsgBox("設定ファイルを読み込み中にエラーが発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "設定読み込み")
        End Try

    End Sub

#End Region

#Region "フィルタ設定ファイルＳａｖｅ"
    ''' <summary>
    ''' Writes the screen's settings as a .fst in the layout FilterSetOpen reads, one "Key = value"
    ''' line each. OpenMode 0 starts in the personal folder and remembers the folder chosen; any
    ''' other value starts in the shared folder.
    ''' </summary>
    Private Sub FilterSetSave(ByVal TitleStr As String, ByVal OpenMode As Integer)
        Dim FilePath As String

        ' When FilterInputCheck returns False, no dialog opens and no file is touched.
        If Not FilterInputCheck() Then Exit Sub

        With SaveFileDialog1
            .AddExtension = True
            .DefaultExt = "fst"
            .Filter = "フィルタ設定ファイル(*.fst)|*.fst"
            .FilterIndex = 1
            If OpenMode = 0 Then
                .InitialDirectory = UserFilterFolder
            Else
                .InitialDirectory = SharedFilterFolder
            End If
            ' The user is asked before an existing file is replaced, because FilterFileWrite
            ' recreates the file from scratch.
            .OverwritePrompt = True
            .Title = TitleStr
            ' The dialog suggests the name last loaded or saved, without its extension.
            ' AddExtension adds ".fst" back when the user keeps that name.
            .FileName = FilterNewName
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

            FilePath = .FileName
        End With

        If Trim(FilePath) = "" Then Exit Sub

        ' Save uses the same folder rule as FilterSetOpen. In personal mode, a folder other than
        ' SharedFilterFolder (compared with its trailing "\") becomes the next start folder.
        If OpenMode = 0 And Mid(FilePath, 1, InStrRev(FilePath, "\")) <> SharedFilterFolder Then
            UserFilterFolder = Mid(FilePath, 1, InStrRev(FilePath, "\"))
        End If

        Try
            ' Any exception from FilterFileWrite, including a failed FileOpen, lands in the Catch
            ' below, and FilterNewName then keeps its previous value.
            FilterFileWrite(FilePath)
            ' For "C:\F\外来.fst" this gives "外来", the same name FilterSetOpen derives with Mid.
            FilterNewName = System.IO.Path.GetFileNameWithoutExtension(FilePath)
        Catch ex As System.Exception
            MsgBox("設定ファイルを保存中にエラーが発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "設定保存")
        End Try

    End Sub

    ''' <summary>画面の設定を .fst に書き込む</summary>
    Private Sub FilterFileWrite(ByVal FilePath As String)
        ' Each write gets its own file number, which the Finally below releases.
        Dim FileNum As Integer = FreeFile()
        Dim i As Integer
        Dim s As String

        ' Output mode creates the file or empties an existing one. FileOpen is outside the Try, so
        ' if it fails there is nothing to close and the error passes straight to the caller.
        FileOpen(FileNum, FilePath, Microsoft.VisualBasic.OpenMode.Output)
        Try
            ' Every line is written as "Key = value", and the space after "=" matters because
            ' FilterSetOpen drops the one character after "=". "FilterSeikyu = 2" reads back as
            ' key "filterseikyu" and value "2". An unselected combo box is written as "-1".
            PrintLine(FileNum, "FilterSeikyu = " & cmbSyahoKokuho.SelectedIndex)
            PrintLine(FileNum, "FilterNyuGai = " & cmbNyuGai.SelectedIndex)
            ' The reader expects FilterKa as comma-separated 1-based item numbers or "0", and
            ' FilterKa2Type as 0, 1 or 2.
            PrintLine(FileNum, "FilterKa = " & KaStr())
            PrintLine(FileNum, "FilterKa2Type = " & Ka2Type())
            ' One FilterKa2 line is written per checked item, using the code at the same index of
            ' SpecialKaCode. The reader maps those codes back to items through the same index.
            For Each i In clbKa2.CheckedIndices
                PrintLine(FileNum, "FilterKa2 = " & SpecialKaCode(i))
            Next
            ' Check boxes are written as 1 or 0. The reader acts only on "1", so a 0 line sets
            ' nothing when read.
            PrintLine(FileNum, "FilterRojin = " & If(chkRoujin.Checked, 1, 0))
            PrintLine(FileNum, "FilterKourei = " & If(chkKourei.Checked, 1, 0))
            PrintLine(FileNum, "FilterTaisyoku = " & If(chkTaisyoku.Checked, 1, 0))
            PrintLine(FileNum, "FilterMisyu = " & If(chkMisyu.Checked, 1, 0))
            ' Text boxes are written as typed. The reader trims each value, so leading or trailing
            ' spaces do not come back.
            PrintLine(FileNum, "FilterKarteIDSt = " & txtKarteIDSt.Text)
            PrintLine(FileNum, "FilterKarteIDEd = " & txtKarteIDEd.Text)
            PrintLine(FileNum, "FilterEditKarteID = " & If(chkEditKarteID.Checked, 1, 0))
            ' The reader accepts "1" or "2" here, and any other value checks neither box.
            PrintLine(FileNum, "FilterSei = " & Sei())
            PrintLine(FileNum, "FilterNenreiSt = " & txtOldSt.Text)
            PrintLine(FileNum, "FilterNenreiEd = " & txtOldEd.Text)
            PrintLine(FileNum, "FilterHoken = " & txtHo.Text)
            ' 1 stands for a full match and 0 for anything else, the two values the reader maps to
            ' rdiHoMatch and rdiHoInclude.
            PrintLine(FileNum, "FilterHokenJoken = " & If(rdiHoMatch.Checked, 1, 0))
            ' Two fields are joined by one comma, the field count the reader's filterkouhi branch
            ' needs.
            PrintLine(FileNum, "FilterKouhi = " & txtKo1.Text & "," & txtKo2.Text)
            PrintLine(FileNum, "FilterTenSt = " & txtTenSt.Text)
            PrintLine(FileNum, "FilterTenEd = " & txtTenEd.Text)
            PrintLine(FileNum, "FilterSyoki = " & If(chkSyoki.Checked, 1, 0))
            PrintLine(FileNum, "FilterNikkei = " & If(chkNikkei.Checked, 1, 0))
            PrintLine(FileNum, "FilterMemo = " & If(chkMemo.Checked, 1, 0))
            PrintLine(FileNum, "FilterTenken = " & cmbTenken.SelectedIndex)
            ' The reader maps "1" and "2" to two options and every other value to
            ' rdiTenkenKekkaNasi.
            PrintLine(FileNum, "FilterTenkenKekka = " & TenkenKekka())
            ' The reader uses only the first three comma fields of FilterJiyuu and FilterTokki,
            ' and each line needs at least two commas to load.
            PrintLine(FileNum, "FilterJiyuu = " & Join(CheckedCodes(clbJiyuu), ","))
            PrintLine(FileNum, "FilterTokki = " & Join(CheckedCodes(clbTokki), ","))
            ' The reader looks for each digit anywhere in these values, so both "13" and "1,3"
            ' check boxes 1 and 3.
            PrintLine(FileNum, "FilterHyojyunHutanKubun = " & CheckedNos(chkHyojyunHutan1, chkHyojyunHutan2, chkHyojyunHutan3, chkHyojyunHutan4))
            PrintLine(FileNum, "FilterDPCNyuinKubun = " & CheckedNos(chkDPCNyuinKubun1, chkDPCNyuinKubun2, chkDPCNyuinKubun3))
            PrintLine(FileNum, "FilterTanni = " & cmbFilterTanni.SelectedIndex)
            ' Groups are written in order 1 to 5, the same order in which the reader assigns the
            ' five comma fields to each group's controls.
            PrintLine(FileNum, "FilterJoken = " & Join(Flags(rdiAnd1, rdiAnd2, rdiAnd3, rdiAnd4, rdiAnd5), ","))
            PrintLine(FileNum, "FilterUnMatch = " & Join(Flags(chkUnMatch1, chkUnMatch2, chkUnMatch3, chkUnMatch4, chkUnMatch5), ","))
            PrintLine(FileNum, "FilterExceedDay = " & Join(Flags(chkExceedDay1, chkExceedDay2, chkExceedDay3, chkExceedDay4, chkExceedDay5), ","))
            ' One line per condition row, its ten columns joined by commas.
            Dim lsv() As ListView = {lsvJyokenList1, lsvJyokenList2, lsvJyokenList3, lsvJyokenList4, lsvJyokenList5}
            ' i runs over the five lists, and i + 1 gives the key number, so rows of
            ' lsvJyokenList3 become FilterContents3 lines.
            For i = 0 To 4
                For Each item As ListViewItem In lsv(i).Items
                    s = item.Text
                    ' SubItems(0) is the item text already in s, so columns 1 to 9 follow it. Each
                    ' row needs ten columns in all, matching the ten fields the reader splits. A
                    ' row "A" with subitems "B" to "J" is written as "FilterContents1 =
                    ' A,B,C,D,E,F,G,H,I,J".
                    For j As Integer = 1 To 9
                        s = s & "," & item.SubItems(j).Text
                    Next
                    PrintLine(FileNum, "FilterContents" & (i + 1) & " = " & s)
                Next
            Next
        Finally
            ' The file is closed even when a write fails. The exception still reaches
            ' FilterSetSave, and the lines written so far stay in the file.
            FileClose(FileNum)
        End Try
    End Sub
#End Region

    ''' <summary>
    ''' A personal load starts in UserFilterFolder and updates it from the file chosen.
    ''' </summary>
    Private Sub btnSetRead_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetRead.Click
        FilterSetOpen("フィルタ設定ファイル（ユーザー）を指定してください。", 0)
    End Sub

    ''' <summary>
    ''' A shared load starts in SharedFilterFolder and leaves UserFilterFolder as it is.
    ''' </summary>
    Private Sub btnSetReadAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetReadAdmin.Click
        FilterSetOpen("フィルタ設定ファイル（共有）を指定してください。", 1)
    End Sub

    ''' <summary>
    ''' A personal save starts in UserFilterFolder and updates it from the path chosen.
    ''' </summary>
    Private Sub btnSetSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetSave.Click
        FilterSetSave("フィルタ設定ファイル（ユーザー）の保存先を指定してください。", 0)
    End Sub

    ''' <summary>
    ''' A shared save starts in SharedFilterFolder and leaves UserFilterFolder unchanged.
    ''' </summary>
    Private Sub btnSetSaveAdmin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetSaveAdmin.Click
        FilterSetSave("フィルタ設定ファイル（共有）の保存先を指定してください。", 1)
    End Sub

    ''' <summary>共有フィルタフォルダの指定（管理者のみ表示）</summary>
    Private Sub btnSetSaveAdminFolder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetSaveAdminFolder.Click
        ' The browser opens at the current shared folder. Cancelling or an empty selection keeps
        ' the old value.
        With FolderBrowserDialog1
            .Description = "共有フィルタ設定ファイルのフォルダを指定してください。"
            .SelectedPath = SharedFilterFolder
            If .ShowDialog() = Windows.Forms.DialogResult.Cancel OrElse .SelectedPath = "" Then Exit Sub
            ' Kept with a trailing "\", the form the folder comparisons expect.
            SharedFilterFolder = .SelectedPath & "\"
        End With
    End Sub

    ''' <summary>条件の抽出方法の説明文（フィルタ実行の「いずれか／すべて」「一致／不一致」に合わせる）</summary>
    Private Function NaviStr(ByVal AndFlg As Boolean, ByVal UnMatchFlg As Boolean) As String
        ' AndFlg True with UnMatchFlg False returns "※条件リストのすべて一致で抽出。", and False with True
        ' returns "※条件リストのどれか不一致で抽出。".
        Return "※条件リストの" & If(AndFlg, "すべて", "どれか") & If(UnMatchFlg, "不一致", "一致") & "で抽出。"
    End Function

    ''' <summary>
    ''' Each JyokenNaviN pairs lblNaviN with rdiAndN and chkUnMatchN of the same group. rdiOrN is
    ''' not read, because the label follows rdiAndN alone.
    ''' </summary>
    Private Sub JyokenNavi1()
        lblNavi1.Text = NaviStr(rdiAnd1.Checked, chkUnMatch1.Checked)
    End Sub

    Private Sub JyokenNavi2()
        lblNavi2.Text = NaviStr(rdiAnd2.Checked, chkUnMatch2.Checked)
    End Sub

    Private Sub JyokenNavi3()
        lblNavi3.Text = NaviStr(rdiAnd3.Checked, chkUnMatch3.Checked)
    End Sub

    Private Sub JyokenNavi4()
        lblNavi4.Text = NaviStr(rdiAnd4.Checked, chkUnMatch4.Checked)
    End Sub

    Private Sub JyokenNavi5()
        lblNavi5.Text = NaviStr(rdiAnd5.Checked, chkUnMatch5.Checked)
    End Sub

    ''' <summary>
    ''' All fifteen controls share this handler. The group comes from the last character of the
    ''' sender's Name, so a click on chkUnMatch3 refreshes lblNavi3, and a name not ending in 1 to 5
    ''' is ignored.
    ''' </summary>
    Private Sub JyokenNavi_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdiOr1.Click, rdiAnd1.Click, chkUnMatch1.Click, rdiOr2.Click, rdiAnd2.Click, chkUnMatch2.Click, rdiOr3.Click, rdiAnd3.Click, chkUnMatch3.Click, rdiOr4.Click, rdiAnd4.Click, chkUnMatch4.Click, rdiOr5.Click, rdiAnd5.Click, chkUnMatch5.Click
        ' sender is typed as Object, so Name is resolved at run time.
        Select Case Strings.Right(sender.Name, 1)
            Case "1" : JyokenNavi1()
            Case "2" : JyokenNavi2()
            Case "3" : JyokenNavi3()
            Case "4" : JyokenNavi4()
            Case "5" : JyokenNavi5()
        End Select
    End Sub

End Class
