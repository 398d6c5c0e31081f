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
            .FileName = ""
            ' Cancelling exits before the clear, so the current settings stay on screen.
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

            FilePath = .FileName
        End With

        If Trim(FilePath) = "" Then Exit Sub

        If OpenMode = 0 Then
            ' The folder part keeps its trailing "\", so SharedFilterFolder must end with "\" and
            ' match exactly. Only then is a personal-mode pick from the shared folder kept out of
            ' UserFilterFolder.
            If Mid(FilePath, 1, InStrRev(FilePath, "\")) = SharedFilterFolder Then
            Else
                UserFilterFolder = Mid(FilePath, 1, InStrRev(FilePath, "\"))
            End If
        End If

        '表示クリア
        FilterContentsClear()

        FileNum = FreeFile()

        Try
            FileOpen(FileNum, FilePath, Microsoft.VisualBasic.OpenMode.Input)
            Do Until EOF(FileNum)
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
                        For Each chkstr In Split(DataStr, ",")
                            ' The file stores 1-based item numbers, while SetItemChecked is
                            ' 0-based. A number outside the list raises an error and ends the
                            ' load.
                            clbKa.SetItemChecked(CInt(chkstr) - 1, True)
                        Next
                    Case "filterka2type"
                        Select Case DataStr
                            Case "0"
                                rdiKa2All.Checked = True
                            Case "1"
                                rdiKa2Main.Checked = True
                            Case "2"
                                rdiKa2Multi.Checked = True
                        End Select
                    Case "filterka2"
                        Dim Cnt As Integer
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
                            If KaChkFlg = True Then Continue Do
                            ' An unknown department code is reported but does not stop the load.
                            ' The remaining lines are still read.
                            MsgBox("読み込み中設定ファイルの診療科「" & MakeKamei(Trim(DataStr)) _
                                   & "」は現在登録されていません。" & vbCrLf _
                                   & "管理者へお問い合わせください。", MsgBoxStyle.Information, "設定ファイル読み込み")
                        Else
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
                        txtKarteIDSt.Text = DataStr
                    Case "filterkarteided"
                        txtKarteIDEd.Text = DataStr
                    Case "filtereditkarteid"
                        If DataStr <> "1" Then Continue Do
                        chkEditKarteID.Checked = True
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
                        If Jiyuu(0) <> "" And IsNumeric(Jiyuu(0)) Then
                            clbJiyuu.SetItemChecked(CInt(Jiyuu(0)) - 1, True)
                        End If
                        If Jiyuu(1) <> "" And IsNumeric(Jiyuu(1)) Then
                            clbJiyuu.SetItemChecked(CInt(Jiyuu(1)) - 1, True)
                        End If
                        If Jiyuu(2) <> "" And IsNumeric(Jiyuu(2)) Then
                            clbJiyuu.SetItemChecked(CInt(Jiyuu(2)) - 1, True)
                        End If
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

            ' Takes the file name after the last "\". For example, "C:\F\外来.fst" becomes "外来.fst",
            ' and the next line gives "外来". A name with no "." makes the length -1, which Mid
            ' rejects.
            FilterNewName = Mid(FilePath, InStrRev(FilePath, "\") + 1, Len(FilePath) - InStrRev(FilePath, "\"))
            FilterNewName = Mid(FilterNewName, 1, InStrRev(FilterNewName, ".") - 1)
        Catch ex As System.Exception
            ' An error part way through leaves the screen holding the values read up to that line.
            ' FilterNewName keeps its previous value.
            FileClose(FileNum)
            MsgBox("設定ファイルを読み込み中にエラーが発生しました。" & vbCrLf & ex.Message, MsgBoxStyle.Critical, "設定読み込み")
        End Try

    End Sub

#End Region

    Private Sub JyokenNavi1()
    End Sub

    Private Sub JyokenNavi2()
    End Sub

    Private Sub JyokenNavi3()
    End Sub

    Private Sub JyokenNavi4()
    End Sub

    Private Sub JyokenNavi5()
    End Sub

End Class
