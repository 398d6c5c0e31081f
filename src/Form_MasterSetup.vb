''' <summary>
''' Keeps a dated list of master files and saves it to the shared settings. Each row of
''' lsvMasterFileList is a yyyy/MM key plus seven file names in the S, Y, T, C, B, Z and K columns,
''' all stored in one master folder. Source files can be chosen per type, several at once, by drag
''' and drop, or by selecting a row; FileCheck reads each file's first line to find its type, and
''' SelectFileSet records the path in the matching Select*Path field and label. Registering runs
''' each chosen file through GetMaster, which loads it into MasterData and IntArray, sorts both with
''' QuickSort, writes a yyyyMM_&lt;type&gt; copy into the folder, and then adds or updates the row
''' for the spinner month. Closing fills blank cells, converts the keys, and writes MasterFile,
''' MasterFolder and MasterUseType before setting SetupFlag.
''' </summary>
Public Class Form_MasterSetup

    ''' <summary>
    ''' Full path of the source file currently chosen for each of the seven types; an empty string
    ''' means none. These are set only through SelectFileSet and reset by Form_MasterSetup_Load and
    ''' the clear button, and registration reads them as the files to copy.
    ''' </summary>
    Private SelectSPath As String
    Private SelectYPath As String
    Private SelectTPath As String
    Private SelectCPath As String
    Private SelectBPath As String
    Private SelectZPath As String
    Private SelectKPath As String

    ''' <summary>
    ''' Destination path inside the master folder, built during registration for each type, e.g.
    ''' folder + "202406_S.csv". It is passed to GetMaster as the write target and then to
    ''' SelectFileSet, so the selection points at the stored copy.
    ''' </summary>
    Private NewFileSPath As String
    Private NewFileYPath As String
    Private NewFileTPath As String
    Private NewFileCPath As String
    Private NewFileBPath As String
    Private NewFileZPath As String
    Private NewFileKPath As String

    ''' <summary>
    ''' Parallel working arrays for one master load: MasterData holds each raw line and IntArray its
    ''' integer sort key at the same index. GetMasterData resizes and fills both, QuickSort reorders
    ''' them together and WriteSortMaster writes MasterData out, so GetMaster must call the three in
    ''' that order.
    ''' </summary>
    Private MasterData(1) As String             'マスタデータ
    Private IntArray(1) As Integer              'ソート用

    ''' <summary>
    ''' Rebuilds the list from the shared MasterFile table, resets the registration inputs, then
    ''' makes sure rows exist up to the current month.
    ''' </summary>
    Private Sub Form_MasterSetup_Load(sender As Object, e As EventArgs) Handles Me.Load
        Dim i As Integer, l As String
        Dim d As Date
        'フォームを初期化する
        lblMasterFolder.Text = MasterFolder
        ' MasterUseType 1 selects the match option and any other value the latest option;
        ' btnClose_Click writes back 1 or 2.
        If MasterUseType = 1 Then
            rdiMasterUseMatch.Checked = True
        Else
            rdiMasterUseLatest.Checked = True
        End If
        'すでに設定されている基本マスタファイル名を表示する
        lsvMasterFileList.Items.Clear()
        ' A blank MasterFile(0, 0) marks an empty table, which is how btnClose_Click stores a
        ' close with no rows. UBound gives the first dimension's upper bound, and btnClose_Click
        ' sizes that one row past the list, so stopping at UBound - 1 reads exactly the saved
        ' rows.
        If MasterFile(0, 0) <> "" Then
            For i = 0 To UBound(MasterFile) - 1
                ' MasterFile(i, 0) holds a five-character code: an era digit, two year digits and
                ' two month digits. A leading 5 adds 2018 to the year digits and anything else
                ' adds 1988, the reverse of the encoding in btnClose_Click; "50305" gives 3 + 2018
                ' = "2021/05" and "43104" gives 31 + 1988 = "2019/04".
                If Mid(MasterFile(i, 0), 1, 1) = "5" Then
                    l = CStr(CInt(Mid(MasterFile(i, 0), 2, 2)) + 2018) + "/" + Mid(MasterFile(i, 0), 4, 2)
                Else
                    l = CStr(CInt(Mid(MasterFile(i, 0), 2, 2)) + 1988) + "/" + Mid(MasterFile(i, 0), 4, 2)
                End If
                ' The "2000/01" test compares text, which orders correctly only because keys are
                ' fixed-width yyyy/MM; rows dated 2000/01 or earlier are dropped along with month
                ' values above 12.
                If CInt(Split(l, "/")(1)) <= 12 AndAlso l > "2000/01" Then      '月が13～15のマスタがある為
                    ' Column order is fixed: subitem 0 is the key and subitems 1 to 7 are S, Y, T,
                    ' C, B, Z, K, and every other method indexes SubItems by these positions.
                    Dim ls As New ListViewItem(l)                               '一覧へ表示（診療年月）
                    lsvMasterFileList.Items.Add(ls)
                    ls.SubItems.Add(MasterFile(i, 1))                           '一覧へ表示（S）
                    ls.SubItems.Add(MasterFile(i, 2))                           '一覧へ表示（Y）
                    ls.SubItems.Add(MasterFile(i, 3))                           '一覧へ表示（T）
                    ls.SubItems.Add(MasterFile(i, 4))                           '一覧へ表示（C）
                    ls.SubItems.Add(MasterFile(i, 5))                           '一覧へ表示（B）
                    ls.SubItems.Add(MasterFile(i, 6))                           '一覧へ表示（Z）
                    ls.SubItems.Add(MasterFile(i, 7))                           '一覧へ表示（K）
                End If
            Next i
        End If
        '基本マスタファイルの登録ファイル指定を初期化する
        nudYear.Value = Year(Now())
        nudMonth.Value = Month(Now())
        lblGetMasterNameS.Text = ""
        lblGetMasterNameY.Text = ""
        lblGetMasterNameT.Text = ""
        lblGetMasterNameC.Text = ""
        lblGetMasterNameB.Text = ""
        lblGetMasterNameZ.Text = ""
        lblGetMasterNameK.Text = ""
        SelectSPath = ""
        SelectYPath = ""
        SelectTPath = ""
        SelectCPath = ""
        SelectBPath = ""
        SelectZPath = ""
        SelectKPath = ""
        '登録リストが空の場合（設定されている基本マスタファイルがない初回起動時）は現在の診療月を表示する
        '登録リストの中で月がスキップされていたらスキップされている月を補完する
        d = Date.Now                                                        '現在時刻を取得（年月日時分秒）
        ' With no saved rows, a single empty row for the current month is added, so the list
        ' always has at least one row after loading.
        If lsvMasterFileList.Items.Count = 0 Then
            l = CStr(d.Year) + "/" + ZeroStr(d.Month, 2, 0)                 '表示する年月（初期）
            Dim ls As New ListViewItem(l)                                   '一覧へ表示（診療年月）
            lsvMasterFileList.Items.Add(ls)
            ls.SubItems.Add("")                                             '一覧へ表示（S）
            ls.SubItems.Add("")                                             '一覧へ表示（Y）
            ls.SubItems.Add("")                                             '一覧へ表示（T）
            ls.SubItems.Add("")                                             '一覧へ表示（C）
            ls.SubItems.Add("")                                             '一覧へ表示（B）
            ls.SubItems.Add("")                                             '一覧へ表示（Z）
            ls.SubItems.Add("")                                             '一覧へ表示（K）
        Else
            Dim rx As Integer = d.Year                                      'システム時刻の年
            Dim rm As Integer = d.Month                                     'システム時刻の月
            ' The first row is taken as the newest month, and its key is split on the slash into
            ' year and month numbers.
            Dim sary As String() = Split(lsvMasterFileList.Items(0).SubItems(0).Text, "/")
            '先頭が一番最新の診療年月
            Dim fx As Integer = CInt(sary(0))                               '登録リスト上の年
            Dim fm As Integer = CInt(sary(1))                               '登録リスト上の月
            fm += 1
            ' Starting one month after the newest row, each pass appends an empty row until the
            ' current month is reached. With newest 2024/03 and now 2024/06 it adds 2024/04,
            ' 2024/05 and 2024/06; then fm becomes 7 and 202406 >= 202407 fails. If the newest row
            ' is the current month or later, nothing is added.
            While rx * 100 + rm >= fx * 100 + fm
                ' fm is compared as 13 before it wraps; fx * 100 + 13 is still below (fx + 1) *
                ' 100 + 1. So a December newest row against a January date, e.g. 2023/12 against
                ' 2024/01, still enters the loop and becomes 2024/01.
                If fm >= 13 Then
                    fx += 1
                    fm = 1
                End If
                l = CStr(fx) + "/" + ZeroStr(fm, 2, 0)                      '一覧へ表示するキー
                Dim ls As New ListViewItem(l)                               '一覧へ表示（診療年月）
                lsvMasterFileList.Items.Add(ls)
                ls.SubItems.Add("")                                         '一覧へ表示（S）
                ls.SubItems.Add("")                                         '一覧へ表示（Y）
                ls.SubItems.Add("")                                         '一覧へ表示（T）
                ls.SubItems.Add("")                                         '一覧へ表示（C）
                ls.SubItems.Add("")                                         '一覧へ表示（B）
                ls.SubItems.Add("")                                         '一覧へ表示（Z）
                ls.SubItems.Add("")                                         '一覧へ表示（K）
                fm += 1
            End While
        End If
    End Sub

    ''' <summary>
    ''' ShellOpen opens the web address in the default browser; both link labels share
    ''' this handler.
    ''' </summary>
    Private Sub lnkIryohoken_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkIryohoken.LinkClicked, lnkIryohoken2.LinkClicked
        Dim hp As String = "https://shinryohoshu.mhlw.go.jp/"
        ShellOpen(hp)
    End Sub

    ''' <summary>
    ''' Keeps the spinner pair inside 2006/04 through 2028/05 and turns a month of 0 or 13 into the
    ''' previous December or next January. Each assignment to nudMonth.Value raises this handler
    ''' again, and changing nudYear.Value raises nudYear_ValueChanged, but the nested pass finds the
    ''' values in range and changes nothing.
    ''' </summary>
    Private Sub nudMonth_ValueChanged(sender As Object, e As EventArgs) Handles nudMonth.ValueChanged
        If nudYear.Value = 2006 And nudMonth.Value < 4 Then
            nudMonth.Value = 4
            Beep()
        End If
        If nudYear.Value = 2028 And nudMonth.Value > 5 Then
            nudMonth.Value = 5
            Beep()
        End If
        ' At the year limits the wrap is refused, with a beep: month 0 in the minimum year becomes
        ' 1, and month 13 in the maximum year becomes 12.
        If nudMonth.Value = 0 Then
            If nudYear.Value = nudYear.Minimum Then
                nudMonth.Value = 1
                Beep()
            Else
                nudYear.Value -= 1
                nudMonth.Value = 12
            End If
        ElseIf nudMonth.Value = 13 Then
            If nudYear.Value = nudYear.Maximum Then
                nudMonth.Value = 12
                Beep()
            Else
                nudYear.Value += 1
                nudMonth.Value = 1
            End If
        End If
    End Sub

    ''' <summary>
    ''' Discards the pending selection for all seven types. A registration right after this copies
    ''' nothing and writes empty names into the row for the spinner month.
    ''' </summary>
    Private Sub btnMasterFileSelectClear_Click(sender As Object, e As EventArgs) Handles btnMasterFileSelectClear.Click
        lblGetMasterNameS.Text = ""
        lblGetMasterNameY.Text = ""
        lblGetMasterNameT.Text = ""
        lblGetMasterNameC.Text = ""
        lblGetMasterNameB.Text = ""
        lblGetMasterNameZ.Text = ""
        lblGetMasterNameK.Text = ""
        SelectSPath = ""
        SelectYPath = ""
        SelectTPath = ""
        SelectCPath = ""
        SelectBPath = ""
        SelectZPath = ""
        SelectKPath = ""
    End Sub

    ''' <summary>
    ''' Picks a new master folder and stores its path with a trailing backslash, because every
    ''' stored file name is appended to lblMasterFolder.Text without a separator. The shared
    ''' MasterFolder changes only in btnClose_Click.
    ''' </summary>
    Private Sub btnMasterFolderSelect_Click(sender As Object, e As EventArgs) Handles btnMasterFolderSelect.Click
        Dim p0 As String = lblMasterFolder.Text
        Dim p1 As String = ""
        With FolderBrowserDialog1
            .SelectedPath = lblMasterFolder.Text
            .Description = "基本マスタを格納するフォルダを選択してください。"
            .ShowNewFolderButton = True
            If .ShowDialog <> DialogResult.Cancel Then
                p1 = .SelectedPath                          '選択したフォルダのパス
                If Strings.Right(p1, 1) <> "\" Then p1 &= "\"
            Else
                Exit Sub
            End If
        End With
        If p1 = "" Then Exit Sub
        ' The move question is asked only when an earlier folder was set, the new one differs and
        ' the list has rows; otherwise the label simply takes the new path.
        If p0 <> "" And p0 <> p1 And lsvMasterFileList.Items.Count <> 0 Then
            Dim ans As MsgBoxResult
            ' vbOKCancel Or vbAbortRetryIgnore is 1 Or 2 = 3, the Yes/No/Cancel button set. That
            ' is why the answer is tested against vbYes and vbCancel, and a No answer takes the
            ' branch that passes both folders to ShellOpen.
            ans = MsgBox("基本マスタファイルの格納フォルダが変更されました。" + vbCrLf +
                "既存の基本マスタファイルを新しい格納フォルダに移動しますか？" + vbCrLf +
                vbCrLf +
                "はい　　　→移動実行。" + vbCrLf +
                "いいえ　　→手動でファイル操作する。（フォルダ表示）" + vbCrLf +
                "キャンセル→格納フォルダの変更を中止する。",
                vbOKCancel Or vbAbortRetryIgnore Or vbQuestion,
                "基本マスタファイル格納フォルダ選択")
            ' Cancel returns with lblMasterFolder unchanged; both Yes and No fall through to store
            ' p1 at the end.
            If ans = vbCancel Then Exit Sub
            If ans = vbYes Then
                'ファイルの移動を実行する
                For i As Integer = 0 To lsvMasterFileList.Items.Count - 1
                    For j As Integer = 1 To 7
                        If lsvMasterFileList.Items(i).SubItems(j).Text <> "－" Then
                            Dim f0 As String = p0 + lsvMasterFileList.Items(i).SubItems(j).Text     '移動元ファイルパス
                            Dim f1 As String = p1 + lsvMasterFileList.Items(i).SubItems(j).Text     '移動先ファイルパス
                            If My.Computer.FileSystem.FileExists(f0) Then
                                My.Computer.FileSystem.MoveFile(f0, f1, FileIO.UIOption.AllDialogs, FileIO.UICancelOption.DoNothing)
                            End If
                        End If
                    Next j
                Next i
                ' The old folder is deleted only when nothing is left in it, so leftover files,
                ' folders or cancelled moves keep it in place and an information message is shown
                ' instead.
                If IO.Directory.GetFileSystemEntries(p0).Length = 0 Then
                    My.Computer.FileSystem.DeleteDirectory(p0, FileIO.DeleteDirectoryOption.DeleteAllContents)
                Else
                    MsgBox("移動元のフォルダに残ったファイルまたはフォルダがあるため、移動元フォルダを削除できませんでした。",
                        vbInformation, "基本マスタファイル移動")
                End If
            Else
                ' For No, both folder paths are passed to ShellOpen so the files can be handled by
                ' hand; the label still switches to the new folder afterwards.
                ShellOpen(p0)
                ShellOpen(p1)
            End If
        End If
        lblMasterFolder.Text = p1
    End Sub

    ''' <summary>
    ''' Each single-type button runs the same two steps. GetFilePath returns an empty string on
    ''' cancel or on a type mismatch, and passing that to SelectFileSet clears the earlier choice,
    ''' so a cancelled pick also drops the previous selection for that type.
    ''' </summary>
    Private Sub btnGetMasterSelectS_Click(sender As Object, e As EventArgs) Handles btnGetMasterSelectS.Click
        Dim path As String = GetFilePath("S")
        SelectFileSet(path, "S")
    End Sub

    Private Sub btnGetMasterSelectY_Click(sender As Object, e As EventArgs) Handles btnGetMasterSelectY.Click
        Dim path As String = GetFilePath("Y")
        SelectFileSet(path, "Y")
    End Sub

    Private Sub btnGetMasterSelectT_Click(sender As Object, e As EventArgs) Handles btnGetMasterSelectT.Click
        Dim path As String = GetFilePath("T")
        SelectFileSet(path, "T")
    End Sub

    Private Sub btnGetMasterSelectC_Click(sender As Object, e As EventArgs) Handles btnGetMasterSelectC.Click
        Dim path As String = GetFilePath("C")
        SelectFileSet(path, "C")
    End Sub

    Private Sub btnGetMasterSelectB_Click(sender As Object, e As EventArgs) Handles btnGetMasterSelectB.Click
        Dim path As String = GetFilePath("B")
        SelectFileSet(path, "B")
    End Sub

    Private Sub btnGetMasterSelectZ_Click(sender As Object, e As EventArgs) Handles btnGetMasterSelectZ.Click
        Dim path As String = GetFilePath("Z")
        SelectFileSet(path, "Z")
    End Sub
    Private Sub btnGetMasterSelectK_Click(sender As Object, e As EventArgs) Handles btnGetMasterSelectK.Click
        Dim path As String = GetFilePath("K")
        SelectFileSet(path, "K")
    End Sub
    ''' <summary>
    ''' Sorts each chosen file into its type by content, not by button or extension, so selection
    ''' order does not matter; a later file of the same type replaces an earlier one. An empty
    ''' result from FileCheck, which has already shown its own error, also reaches Case Else.
    ''' </summary>
    Private Sub btnGetMasterSelectMulti_Click(sender As Object, e As EventArgs) Handles btnGetMasterSelectMulti.Click
        Dim ft As String                                                                '選択されたファイルの種類
        With OpenFileDialog1
            .Title = "基本マスタを選択してください。（複数選択可）"
            .Filter = "マスタファイル (*.csv;*.txt)|*.csv;*.txt"
            .Multiselect = True
            .FileName = ""
            .FilterIndex = 1
            If .ShowDialog() <> DialogResult.Cancel Then
                For Each SelectPath As String In .FileNames                     '選択されたパスは複数をサポート
                    ft = CStr(FileCheck(SelectPath))
                    Select Case ft
                        Case "S" : SelectFileSet(SelectPath, "S")
                        Case "Y" : SelectFileSet(SelectPath, "Y")
                        Case "T" : SelectFileSet(SelectPath, "T")
                        Case "C" : SelectFileSet(SelectPath, "C")
                        Case "B" : SelectFileSet(SelectPath, "B")
                        Case "Z" : SelectFileSet(SelectPath, "Z")
                        Case "K" : SelectFileSet(SelectPath, "K")
                        Case Else
                            MsgBox("File : " + SelectPath + vbCrLf +
                                "選択されたファイルは基本マスタではありません。" + vbCrLf +
                                "選択しなおしてください。",
                                vbInformation, "基本マスタファイル設定")
                    End Select
                Next
            End If
        End With
    End Sub

    ''' <summary>
    ''' Records FPath as the current choice for one type, shows only the file name and puts the full
    ''' path in the tooltip. For "C:\m\202404_S.csv", InStrRev gives 5 and the length of 17 leaves
    ''' 12 characters, "202404_S.csv". With no backslash the whole string is shown. An empty FPath,
    ''' or a path ending in a backslash, yields an empty label, which registration treats as nothing
    ''' selected. Unknown FileType values change nothing.
    ''' </summary>
    Private Sub SelectFileSet(FPath As String, FileType As String)
        Select Case FileType
            Case "S"
                SelectSPath = FPath
                ToolTip1.SetToolTip(lblGetMasterNameS, SelectSPath)
                lblGetMasterNameS.Text = Mid(SelectSPath, InStrRev(SelectSPath, "\") + 1, Len(SelectSPath) - InStrRev(SelectSPath, "\"))
                ' Refresh repaints the label at once, which matters when this runs inside
                ' btnMasterFileRegist_Click while the wait cursor is shown.
                lblGetMasterNameS.Refresh()
            Case "Y"
                SelectYPath = FPath
                ToolTip1.SetToolTip(lblGetMasterNameY, SelectYPath)
                lblGetMasterNameY.Text = Mid(SelectYPath, InStrRev(SelectYPath, "\") + 1, Len(SelectYPath) - InStrRev(SelectYPath, "\"))
                lblGetMasterNameY.Refresh()
            Case "T"
                SelectTPath = FPath
                ToolTip1.SetToolTip(lblGetMasterNameT, SelectTPath)
                lblGetMasterNameT.Text = Mid(SelectTPath, InStrRev(SelectTPath, "\") + 1, Len(SelectTPath) - InStrRev(SelectTPath, "\"))
                lblGetMasterNameT.Refresh()
            Case "C"
                SelectCPath = FPath
                ToolTip1.SetToolTip(lblGetMasterNameC, SelectCPath)
                lblGetMasterNameC.Text = Mid(SelectCPath, InStrRev(SelectCPath, "\") + 1, Len(SelectCPath) - InStrRev(SelectCPath, "\"))
                lblGetMasterNameC.Refresh()
            Case "B"
                SelectBPath = FPath
                ToolTip1.SetToolTip(lblGetMasterNameB, SelectBPath)
                lblGetMasterNameB.Text = Mid(SelectBPath, InStrRev(SelectBPath, "\") + 1, Len(SelectBPath) - InStrRev(SelectBPath, "\"))
                lblGetMasterNameB.Refresh()
            Case "Z"
                SelectZPath = FPath
                ToolTip1.SetToolTip(lblGetMasterNameZ, SelectZPath)
                lblGetMasterNameZ.Text = Mid(SelectZPath, InStrRev(SelectZPath, "\") + 1, Len(SelectZPath) - InStrRev(SelectZPath, "\"))
                lblGetMasterNameZ.Refresh()
            Case "K"
                SelectKPath = FPath
                ToolTip1.SetToolTip(lblGetMasterNameK, SelectKPath)
                lblGetMasterNameK.Text = Mid(SelectKPath, InStrRev(SelectKPath, "\") + 1, Len(SelectKPath) - InStrRev(SelectKPath, "\"))
                lblGetMasterNameK.Refresh()
        End Select
    End Sub

    ''' <summary>
    ''' Shows a single-file dialog titled and filtered for one type (B and Z look for .txt, the rest
    ''' for .csv). It returns the path only when FileCheck reports that same type, and an empty
    ''' string otherwise.
    ''' </summary>
    Private Function GetFilePath(MasterType As String)
        Dim SelectPath As String                                        '選択されたパス
        Dim ft As String                                                '選択されたファイルの種類
        With OpenFileDialog1
            Select Case MasterType
                Case "S"
                    .Title = "診療行為マスタ(S)を選択してください。"
                    .Filter = "マスタファイル (*.csv)|*.csv"
                Case "Y"
                    .Title = "医薬品マスタ(Y)を選択してください。"
                    .Filter = "マスタファイル (*.csv)|*.csv"
                Case "T"
                    .Title = "特定器材マスタ(T)を選択してください。"
                    .Filter = "マスタファイル (*.csv)|*.csv"
                Case "C"
                    .Title = "コメントマスタ(C)を選択してください。"
                    .Filter = "マスタファイル (*.csv)|*.csv"
                Case "B"
                    .Title = "傷病名マスタ(B)を選択してください。"
                    .Filter = "マスタファイル (*.txt)|*.txt"
                Case "Z"
                    .Title = "修飾語マスタ(Z)を選択してください。"
                    .Filter = "マスタファイル (*.txt)|*.txt"
                Case "K"
                    .Title = "病棟コードマスタ(K)を選択してください。"
                    .Filter = "マスタファイル (*.csv)|*.csv"
            End Select
            .Multiselect = False
            .FileName = ""
            .FilterIndex = 1
            If .ShowDialog() <> DialogResult.Cancel Then
                SelectPath = .FileName
                ft = CStr(FileCheck(SelectPath))
                If MasterType = ft Then
                    Return SelectPath
                Else
                    ' The mismatch message is skipped when FileCheck returned an empty string,
                    ' because FileCheck has already reported its read error.
                    If ft <> "" Then
                        MsgBox("選択したファイルの種類が一致しませんでした。" + vbCrLf +
                            "選択しなおしてください。",
                            vbExclamation, "基本マスタファイル設定")
                    End If
                    Return ""
                End If
            Else
                Return ""
            End If
        End With
    End Function

    ''' <summary>
    ''' Classifies a file by its first line only: double quotes are removed, the line is split on
    ''' commas, and the second field is returned as the type letter. A second field of "S" whose
    ''' third field begins with "1906" is reported as K instead. The value is returned unchecked, so
    ''' the callers' Select Case statements decide what counts as a master.
    ''' </summary>
    Private Function FileCheck(FilePath As String)
        '指定されたPathのファイルが診療行為マスタ（S）か医薬品マスタ（Y）か特定器材マスタ（T）
        'コメントマスタ（C）か傷病名マスタ（B）か修飾語マスタ（Z）か病棟コードマスタ（K）かを判別
        Dim fn As Integer = FreeFile()
        Try
            FileOpen(fn, FilePath, OpenMode.Input)
            ' LineInput raises an error on an empty file, and sary(1), or sary(2) when the second
            ' field is S, raise one for lines with too few fields. All of these land in Catch,
            ' which closes the file, shows the message and returns an empty string.
            Dim sary() As String = Split(Replace(LineInput(fn), """", ""), ",")        '最初の行をカンマ区切りで配列へ格納
            FileClose(fn)
            If sary(1) = "S" AndAlso Strings.Left(sary(2), 4) = "1906" Then
                FileCheck = "K"
            Else
                FileCheck = sary(1)                                                     'S,Y,T,C,B,Z,Kのいずれかが帰る
            End If
        Catch ex As Exception
            FileClose(fn)
            MsgBox("Error:" + ex.Message + vbCrLf + "選択されたファイルのチェック中にエラーが発生しました。",
                vbCritical, "基本マスタファイル設定")
            FileCheck = ""
        End Try
    End Function

    ''' <summary>
    ''' Only file drops are accepted, with the copy cursor; any other data gets the no-drop effect.
    ''' </summary>
    Private Sub Form_MasterSetup_DragEnter(sender As Object, e As DragEventArgs) Handles Me.DragEnter
        If e.Data.GetDataPresent(DataFormats.FileDrop) Then
            e.Effect = DragDropEffects.Copy
        Else
            e.Effect = DragDropEffects.None
        End If
    End Sub

    ''' <summary>
    ''' Each dropped path is classified by FileCheck and routed like the multi-select dialog, except
    ''' that files of no known type are skipped without a message. A file that cannot be read still
    ''' shows FileCheck's error.
    ''' </summary>
    Private Sub Form_MasterSetup_DragDrop(sender As Object, e As DragEventArgs) Handles Me.DragDrop
        Dim fname As String() = CType(e.Data.GetData(DataFormats.FileDrop, False), String())
        Dim ft As String
        For Each tmp As String In fname
            ft = CStr(FileCheck(tmp))
            Select Case ft
                Case "S"
                    SelectFileSet(tmp, "S")
                Case "Y"
                    SelectFileSet(tmp, "Y")
                Case "T"
                    SelectFileSet(tmp, "T")
                Case "C"
                    SelectFileSet(tmp, "C")
                Case "B"
                    SelectFileSet(tmp, "B")
                Case "Z"
                    SelectFileSet(tmp, "Z")
                Case "K"
                    SelectFileSet(tmp, "K")
            End Select
        Next
    End Sub

    ''' <summary>
    ''' Loads the selected row into the editing controls. The key sets the spinners, year first, and
    ''' each name column, prefixed with the folder, becomes the current selection. A blank column
    ''' gives only the folder path, whose label is empty, so registration skips that type.
    ''' GetMasterData reads the whole source before WriteSortMaster reopens the target, so
    ''' re-registering stored files under the same name still works.
    ''' </summary>
    Private Sub lsvMasterFileList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles lsvMasterFileList.SelectedIndexChanged
        If lsvMasterFileList.SelectedItems.Count <> 0 Then
            Dim ary As String() = Split(lsvMasterFileList.SelectedItems(0).SubItems(0).Text, "/")
            nudYear.Value = CInt(ary(0))
            nudMonth.Value = CInt(ary(1))
            SelectFileSet(lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(1).Text, "S")    '一覧へ表示（S）
            SelectFileSet(lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(2).Text, "Y")    '一覧へ表示（Y）
            SelectFileSet(lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(3).Text, "T")    '一覧へ表示（T）
            SelectFileSet(lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(4).Text, "C")    '一覧へ表示（C）
            SelectFileSet(lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(5).Text, "B")    '一覧へ表示（B）
            SelectFileSet(lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(6).Text, "Z")    '一覧へ表示（Z）
            SelectFileSet(lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(7).Text, "K")    '一覧へ表示（K）
        End If
    End Sub

    ''' <summary>
    ''' Removes the registration for the spinner month. The search leaves i on the matching row,
    ''' which is then selected; this raises lsvMasterFileList_SelectedIndexChanged, so the spinners
    ''' and selection labels reload from that row before the question is asked. vbDefaultButton2
    ''' makes No the default.
    ''' </summary>
    Private Sub btnMasterFileDelete_Click(sender As Object, e As EventArgs) Handles btnMasterFileDelete.Click
        Dim i As Integer
        Dim del_key As String = CStr(nudYear.Value) + "/" + ZeroStr(nudMonth.Value, 2, 0)  '削除する診療年月
        Dim flg As Boolean = False
        If lsvMasterFileList.Items.Count = 0 Then
            MsgBox("削除する診療年月が登録されていません。", vbExclamation, "指定年月削除")
            Exit Sub
        End If
        For i = 0 To lsvMasterFileList.Items.Count - 1
            If lsvMasterFileList.Items(i).SubItems(0).Text = del_key Then   '削除する診療年月を検索（特定）
                flg = True
                Exit For
            End If
        Next i
        If flg = False Then
            MsgBox("削除する診療年月が登録されていません。", vbExclamation, "指定年月削除")
            Exit Sub
        End If
        lsvMasterFileList.Items(i).Selected = True                          '削除する診療年月の行を選択
        Dim ans As MsgBoxResult
        ans = MsgBox(CStr(nudYear.Value) + "年 " + CStr(nudMonth.Value) + "月の登録内容を削除しますか？",
                vbQuestion Or vbYesNo Or vbDefaultButton2, "指定年月削除")
        ' Each non-blank name in the row becomes a deletion candidate, built as folder plus file
        ' name.
        If ans <> MsgBoxResult.No Then
            Dim f_s As String = ""          '削除候補の診療行為マスタ
            Dim f_y As String = ""          '削除候補の医薬品マスタ
            Dim f_t As String = ""          '削除候補の特定器材マスタ
            Dim f_c As String = ""          '削除候補のコメントマスタ
            Dim f_b As String = ""          '削除候補の傷病名マスタ
            Dim f_z As String = ""          '削除候補の修飾語マスタ
            Dim f_k As String = ""          '削除候補の病棟コードマスタ
            '削除候補をセットする
            If lsvMasterFileList.SelectedItems(0).SubItems(1).Text <> "" Then   '診療行為マスタ
                f_s = lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(1).Text
            End If
            If lsvMasterFileList.SelectedItems(0).SubItems(2).Text <> "" Then   '医薬品マスタ
                f_y = lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(2).Text
            End If
            If lsvMasterFileList.SelectedItems(0).SubItems(3).Text <> "" Then   '特定器材マスタ
                f_t = lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(3).Text
            End If
            If lsvMasterFileList.SelectedItems(0).SubItems(4).Text <> "" Then   'コメントマスタ
                f_c = lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(4).Text
            End If
            If lsvMasterFileList.SelectedItems(0).SubItems(5).Text <> "" Then   '傷病名マスタ
                f_b = lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(5).Text
            End If
            If lsvMasterFileList.SelectedItems(0).SubItems(6).Text <> "" Then   '修飾語マスタ
                f_z = lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(6).Text
            End If
            If lsvMasterFileList.SelectedItems(0).SubItems(7).Text <> "" Then   '病棟コードマスタ
                f_k = lblMasterFolder.Text + lsvMasterFileList.SelectedItems(0).SubItems(7).Text
            End If
            '削除しようとしているマスタファイルが他の診療月にも登録されている場合は削除しない
            For i = 0 To lsvMasterFileList.Items.Count - 1
                If i <> lsvMasterFileList.SelectedIndices(0) Then
                    If lsvMasterFileList.SelectedItems(0).SubItems(1).Text = lsvMasterFileList.Items(i).SubItems(1).Text Then
                        f_s = ""                                            '他の診療月でも使用されている
                    End If
                    If lsvMasterFileList.SelectedItems(0).SubItems(2).Text = lsvMasterFileList.Items(i).SubItems(2).Text Then
                        f_y = ""                                            '他の診療月でも使用されている
                    End If
                    If lsvMasterFileList.SelectedItems(0).SubItems(3).Text = lsvMasterFileList.Items(i).SubItems(3).Text Then
                        f_t = ""                                            '他の診療月でも使用されている
                    End If
                    If lsvMasterFileList.SelectedItems(0).SubItems(4).Text = lsvMasterFileList.Items(i).SubItems(4).Text Then
                        f_c = ""                                            '他の診療月でも使用されている
                    End If
                    If lsvMasterFileList.SelectedItems(0).SubItems(5).Text = lsvMasterFileList.Items(i).SubItems(5).Text Then
                        f_b = ""                                            '他の診療月でも使用されている
                    End If
                    If lsvMasterFileList.SelectedItems(0).SubItems(6).Text = lsvMasterFileList.Items(i).SubItems(6).Text Then
                        f_z = ""                                            '他の診療月でも使用されている
                    End If
                    If lsvMasterFileList.SelectedItems(0).SubItems(7).Text = lsvMasterFileList.Items(i).SubItems(7).Text Then
                        f_k = ""                                            '他の診療月でも使用されている
                    End If
                End If
            Next i
            '外部ファイルの削除確認
            If f_s <> "" Then
                If My.Computer.FileSystem.FileExists(f_s) = False Then      '当該ファイルが存在しない場合
                    f_s = ""
                ElseIf MsgBox(CStr(nudYear.Value) + "年 " + CStr(nudMonth.Value) + "月の診療行為マスタは" _
                            + "他の診療月には使用されていません。" + vbCrLf _
                            + "ファイルも削除しますか？", vbQuestion Or vbYesNo Or vbDefaultButton2, "指定年月削除") = MsgBoxResult.No Then
                    f_s = ""                                             '削除候補除外
                End If
            End If
            If f_y <> "" Then
                If My.Computer.FileSystem.FileExists(f_y) = False Then      '当該ファイルが存在しない場合
                    f_y = ""
                ElseIf MsgBox(CStr(nudYear.Value) + "年 " + CStr(nudMonth.Value) + "月の医薬品マスタは" _
                            + "他の診療月には使用されていません。" + vbCrLf _
                            + "ファイルも削除しますか？", vbQuestion Or vbYesNo Or vbDefaultButton2, "指定年月削除") = MsgBoxResult.No Then
                    f_y = ""                                             '削除候補除外
                End If
            End If
            If f_t <> "" Then
                If My.Computer.FileSystem.FileExists(f_t) = False Then      '当該ファイルが存在しない場合
                    f_t = ""
                ElseIf MsgBox(CStr(nudYear.Value) + "年 " + CStr(nudMonth.Value) + "月の特定器材マスタは" _
                            + "他の診療月には使用されていません。" + vbCrLf _
                            + "ファイルも削除しますか？", vbQuestion Or vbYesNo Or vbDefaultButton2, "指定年月削除") = MsgBoxResult.No Then
                    f_t = ""                                             '削除候補除外
                End If
            End If
            If f_c <> "" Then
                If My.Computer.FileSystem.FileExists(f_c) = False Then      '当該ファイルが存在しない場合
                    f_c = ""
                ElseIf MsgBox(CStr(nudYear.Value) + "年 " + CStr(nudMonth.Value) + "月のコメントマスタは" _
                            + "他の診療月には使用されていません。" + vbCrLf _
                            + "ファイルも削除しますか？", vbQuestion Or vbYesNo Or vbDefaultButton2, "指定年月削除") = MsgBoxResult.No Then
                    f_c = ""                                             '削除候補除外
                End If
            End If
            If f_b <> "" Then
                If My.Computer.FileSystem.FileExists(f_b) = False Then      '当該ファイルが存在しない場合
                    f_b = ""
                ElseIf MsgBox(CStr(nudYear.Value) + "年 " + CStr(nudMonth.Value) + "月の傷病名マスタは" _
                            + "他の診療月には使用されていません。" + vbCrLf _
                            + "ファイルも削除しますか？", vbQuestion Or vbYesNo Or vbDefaultButton2, "指定年月削除") = MsgBoxResult.No Then
                    f_b = ""                                             '削除候補除外
                End If
            End If
            If f_z <> "" Then
                If My.Computer.FileSystem.FileExists(f_z) = False Then      '当該ファイルが存在しない場合
                    f_z = ""
                ElseIf MsgBox(CStr(nudYear.Value) + "年 " + CStr(nudMonth.Value) + "月の修飾語マスタは" _
                            + "他の診療月には使用されていません。" + vbCrLf _
                            + "ファイルも削除しますか？", vbQuestion Or vbYesNo Or vbDefaultButton2, "指定年月削除") = MsgBoxResult.No Then
                    f_z = ""                                             '削除候補除外
                End If
            End If
            If f_k <> "" Then
                If My.Computer.FileSystem.FileExists(f_k) = False Then      '当該ファイルが存在しない場合
                    f_k = ""
                ElseIf MsgBox(CStr(nudYear.Value) + "年 " + CStr(nudMonth.Value) + "月の病棟コードマスタは" _
                            + "他の診療月には使用されていません。" + vbCrLf _
                            + "ファイルも削除しますか？", vbQuestion Or vbYesNo Or vbDefaultButton2, "指定年月削除") = MsgBoxResult.No Then
                    f_k = ""                                             '削除候補除外
                End If
            End If
            '削除対象のマスタファイルリストからマスタを外す
            If lsvMasterFileList.Items(0).Selected = True Then
                lsvMasterFileList.Items.RemoveAt(lsvMasterFileList.SelectedIndices(0))       '最新ならば診療年月行ごと削除する
            Else
                For i = 1 To 7
                    lsvMasterFileList.Items(lsvMasterFileList.SelectedIndices(0)).SubItems(i).Text = ""
                Next i
            End If
            '登録されているマスタファイル（実ファイル）を削除する
            If f_s <> "" Then My.Computer.FileSystem.DeleteFile(f_s)    '診療行為マスタの削除を実行
            If f_y <> "" Then My.Computer.FileSystem.DeleteFile(f_y)    '医薬品マスタの削除を実行
            If f_t <> "" Then My.Computer.FileSystem.DeleteFile(f_t)    '特定器材マスタの削除を実行
            If f_c <> "" Then My.Computer.FileSystem.DeleteFile(f_c)    'コメントマスタの削除を実行
            If f_b <> "" Then My.Computer.FileSystem.DeleteFile(f_b)    '傷病名マスタの削除を実行
            If f_z <> "" Then My.Computer.FileSystem.DeleteFile(f_z)    '修飾語マスタの削除を実行
            If f_k <> "" Then My.Computer.FileSystem.DeleteFile(f_k)    '病棟コードマスタの削除を実行
            MsgBox("削除しました。", vbInformation, "指定年月削除")
        End If
    End Sub

    ''' <summary>
    ''' Commits the list to the shared settings and closes the form. An empty list is committed only
    ''' after confirmation and is saved as one blank MasterFile row, which Form_MasterSetup_Load
    ''' reads as no entries; answering No keeps the form open.
    ''' </summary>
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Dim i As Integer
        If lsvMasterFileList.Items.Count = 0 Then
            Dim ans As MsgBoxResult
            ans = MsgBox("基本マスタが１つも登録されていませんが、設定を終了しますか？",
                vbQuestion Or vbYesNo, "基本マスタファイル設定")
            If ans = vbYes Then
                MasterFolder = lblMasterFolder.Text
                ReDim MasterFile(1, 8)
                For i = 0 To 7
                    MasterFile(0, i) = ""
                Next i
                If rdiMasterUseMatch.Checked = True Then
                    MasterUseType = 1
                Else
                    MasterUseType = 2
                End If
                SetupFlag = True
                Me.Close()
            End If
            Exit Sub
        End If
        ' The last row is the earliest month. Its key is read at fixed positions of yyyy/MM
        ' (characters 1-4 and 6-7) for the message.
        Dim y1 As Integer = CInt(Mid(lsvMasterFileList.Items(lsvMasterFileList.Items.Count - 1).SubItems(0).Text, 1, 4))
        Dim m1 As Integer = CInt(Mid(lsvMasterFileList.Items(lsvMasterFileList.Items.Count - 1).SubItems(0).Text, 6, 2))
        ' In the earliest row, columns 1 to 6 (S, Y, T, C, B, Z) must be filled; column 7 (K) may
        ' be blank. Failing the check returns before any shared value is written, so the form
        ' stays open with nothing saved.
        If lsvMasterFileList.Items(lsvMasterFileList.Items.Count - 1).SubItems(1).Text = "" _
            Or lsvMasterFileList.Items(lsvMasterFileList.Items.Count - 1).SubItems(2).Text = "" _
            Or lsvMasterFileList.Items(lsvMasterFileList.Items.Count - 1).SubItems(3).Text = "" _
            Or lsvMasterFileList.Items(lsvMasterFileList.Items.Count - 1).SubItems(4).Text = "" _
            Or lsvMasterFileList.Items(lsvMasterFileList.Items.Count - 1).SubItems(5).Text = "" _
            Or lsvMasterFileList.Items(lsvMasterFileList.Items.Count - 1).SubItems(6).Text = "" Then
            MsgBox("一番最初の診療月（ " + CStr(y1) + "年 " + CStr(m1) + "月 ）はすべての基本マスタが設定されていなければなりません。",
                    vbExclamation, "基本マスタファイル設定")
            Exit Sub
        End If
        MasterFolder = lblMasterFolder.Text
        If rdiMasterUseMatch.Checked = True Then
            MasterUseType = 1
        Else
            MasterUseType = 2
        End If
        i = 0
        ' Walks from the second-to-last row up to the first, copying each blank cell from the row
        ' after it. Because that row has already been filled, a value carries through any run of
        ' blanks. With rows 2024/06, 2024/05 and 2024/04, and S set only in 2024/04, both newer
        ' rows end up with that S name. A K column that is blank in the last row stays blank
        ' upward until some row sets it.
        For i = lsvMasterFileList.Items.Count - 2 To 0 Step -1      '末尾は全て登録されているはず、末尾の手前からチェック開始
            Dim k As Integer
            For k = 1 To 7
                If lsvMasterFileList.Items(i).SubItems(k).Text = "" Then
                    lsvMasterFileList.Items(i).SubItems(k).Text = lsvMasterFileList.Items(i + 1).SubItems(k).Text
                End If
            Next k
        Next i
        ' One row per list item plus one spare row beyond them, and Form_MasterSetup_Load stops
        ' before it.
        ReDim MasterFile(lsvMasterFileList.Items.Count, 8)
        For i = 0 To lsvMasterFileList.Items.Count - 1
            Dim ary As String() = Split(lsvMasterFileList.Items(i).SubItems(0).Text, "/")
            ' Each key is converted back to the five-character code that Form_MasterSetup_Load
            ' decodes. From 201905 on, the code is 5 plus (year - 2018); before that, 4 plus (year
            ' - 1988); the month follows. "2019/05" should give "50105" and "2019/04" "43104".
            ' Load reads characters 2-3 and 4-5, so both parts must come out of ZeroStr two digits
            ' wide.
            If CInt(Replace(lsvMasterFileList.Items(i).SubItems(0).Text, "/", "")) >= 201905 Then
                MasterFile(i, 0) = "5" + ZeroStr(CStr(CInt(ary(0)) - 2018), 2, 0) + ZeroStr(ary(1), 2, 0)
            Else
                MasterFile(i, 0) = "4" + ZeroStr(CStr(CInt(ary(0)) - 1988), 2, 0) + ZeroStr(ary(1), 2, 0)
            End If
            MasterFile(i, 1) = lsvMasterFileList.Items(i).SubItems(1).Text
            MasterFile(i, 2) = lsvMasterFileList.Items(i).SubItems(2).Text
            MasterFile(i, 3) = lsvMasterFileList.Items(i).SubItems(3).Text
            MasterFile(i, 4) = lsvMasterFileList.Items(i).SubItems(4).Text
            MasterFile(i, 5) = lsvMasterFileList.Items(i).SubItems(5).Text
            MasterFile(i, 6) = lsvMasterFileList.Items(i).SubItems(6).Text
            MasterFile(i, 7) = lsvMasterFileList.Items(i).SubItems(7).Text
        Next i
        ' SetupFlag is set only on the two paths that store settings, just before the form closes.
        SetupFlag = True
        Me.Close()
    End Sub

    ''' <summary>
    ''' Copies every selected source into the master folder under a name derived from the spinner
    ''' month and records the names in that month's row. On Yes to the overwrite question, fl marks
    ''' an existing row and i keeps its index for the update at the end.
    ''' </summary>
    Private Sub btnMasterFileRegist_Click(sender As Object, e As EventArgs) Handles btnMasterFileRegist.Click
        Dim i As Integer
        Dim p As String
        If lblMasterFolder.Text = "" Then                                       '格納フォルダチェック
            MsgBox("基本マスタの格納フォルダが選択されていません。", vbExclamation, "基本マスタファイル登録・更新")
            Exit Sub
        End If
        p = CStr(nudYear.Value) + "/" + ZeroStr(nudMonth.Value, 2, 0)           '登録する診療年月
        Dim fl As Integer = 0                                                   '既存フラグ
        If lsvMasterFileList.Items.Count <> 0 Then
            For i = 0 To lsvMasterFileList.Items.Count - 1                      '新規か上書きかチェック
                If lsvMasterFileList.Items(i).SubItems(0).Text = p Then         '当月が一致する場合（上書き）
                    If MsgBox("選択された " + CStr(nudYear.Value) + "年 " + CStr(nudMonth.Value) + "月の基本マスタはすでに登録されています。" _
                        + vbCrLf + "上書きしてもよろしいですか？", vbQuestion Or vbYesNo Or vbDefaultButton2, "基本マスタファイル登録・更新") _
                        <> vbYes Then
                        Exit Sub
                    End If
                    fl = 1                                                      '既存
                    Exit For
                End If
            Next
        End If
        Me.Cursor = Cursors.WaitCursor
        ' Each name starts as the label text, i.e. the file name last given to SelectFileSet. A
        ' type whose label is blank stays blank, so re-registering an existing month writes an
        ' empty name for that type.
        Dim fn_s As String = lblGetMasterNameS.Text
        Dim fn_y As String = lblGetMasterNameY.Text
        Dim fn_t As String = lblGetMasterNameT.Text
        Dim fn_c As String = lblGetMasterNameC.Text
        Dim fn_b As String = lblGetMasterNameB.Text
        Dim fn_z As String = lblGetMasterNameZ.Text
        Dim fn_k As String = lblGetMasterNameK.Text
        ' For an existing source, the stored name is yyyyMM plus the type suffix; the key
        ' "2024/06" gives "202406_S.csv". GetMaster writes the sorted copy there, and
        ' SelectFileSet then points the selection at that copy. A source that has vanished clears
        ' the label and stores no name.
        If lblGetMasterNameS.Text <> "" Then
            If My.Computer.FileSystem.FileExists(SelectSPath) Then          '存在チェック
                fn_s = Replace(p, "/", "") + "_S.csv"
                NewFileSPath = lblMasterFolder.Text + fn_s                  '新たに登録するマスタファイルパス設定
                GetMaster(SelectSPath, "S", NewFileSPath)                   '選択された診療行為マスタを登録
                SelectFileSet(NewFileSPath, "S")                            '新たに登録したマスタファイルパスを設定
            Else
                MsgBox("選択された診療行為マスタが見つかりません。" + vbCrLf +
                    "削除されたか移動された可能性があります。" + vbCrLf +
                    "指定し直してください。", vbExclamation, "基本マスタファイル登録・更新")
                lblGetMasterNameS.Text = ""
                fn_s = ""
            End If
        End If
        ' Y, T, C and K follow the same steps with .csv names, while B and Z use .txt, matching
        ' the extensions GetFilePath filters for.
        If lblGetMasterNameY.Text <> "" Then
            If My.Computer.FileSystem.FileExists(SelectYPath) Then
                fn_y = Replace(p, "/", "") + "_Y.csv"
                NewFileYPath = lblMasterFolder.Text + fn_y
                GetMaster(SelectYPath, "Y", NewFileYPath)
                SelectFileSet(NewFileYPath, "Y")
            Else
                MsgBox("選択された医薬品マスタが見つかりません。" + vbCrLf +
                    "削除されたか移動された可能性があります。" + vbCrLf +
                    "指定し直してください。", vbExclamation, "基本マスタファイル登録・更新")
                lblGetMasterNameY.Text = ""
                fn_y = ""
            End If
        End If
        If lblGetMasterNameT.Text <> "" Then
            If My.Computer.FileSystem.FileExists(SelectTPath) Then
                fn_t = Replace(p, "/", "") + "_T.csv"
                NewFileTPath = lblMasterFolder.Text + fn_t
                GetMaster(SelectTPath, "T", NewFileTPath)
                SelectFileSet(NewFileTPath, "T")
            Else
                MsgBox("選択された特定器材マスタが見つかりません。" + vbCrLf +
                    "削除されたか移動された可能性があります。" + vbCrLf +
                    "指定し直してください。", vbExclamation, "基本マスタファイル登録・更新")
                lblGetMasterNameT.Text = ""
                fn_t = ""
            End If
        End If
        If lblGetMasterNameC.Text <> "" Then
            If My.Computer.FileSystem.FileExists(SelectCPath) Then
                fn_c = Replace(p, "/", "") + "_C.csv"
                NewFileCPath = lblMasterFolder.Text + fn_c
                GetMaster(SelectCPath, "C", NewFileCPath)
                SelectFileSet(NewFileCPath, "C")
            Else
                MsgBox("選択されたコメントマスタが見つかりません。" + vbCrLf +
                    "削除されたか移動された可能性があります。" + vbCrLf +
                    "指定し直してください。", vbExclamation, "基本マスタファイル登録・更新")
                lblGetMasterNameC.Text = ""
                fn_c = ""
            End If
        End If
        If lblGetMasterNameB.Text <> "" Then
            If My.Computer.FileSystem.FileExists(SelectBPath) Then
                fn_b = Replace(p, "/", "") + "_B.txt"
                NewFileBPath = lblMasterFolder.Text + fn_b
                GetMaster(SelectBPath, "B", NewFileBPath)
                SelectFileSet(NewFileBPath, "B")
            Else
                MsgBox("選択された傷病名マスタが見つかりません。" + vbCrLf +
                    "削除されたか移動された可能性があります。" + vbCrLf +
                    "指定し直してください。", vbExclamation, "基本マスタファイル登録・更新")
                lblGetMasterNameB.Text = ""
                fn_b = ""
            End If
        End If
        If lblGetMasterNameZ.Text <> "" Then
            If My.Computer.FileSystem.FileExists(SelectZPath) Then
                fn_z = Replace(p, "/", "") + "_Z.txt"
                NewFileZPath = lblMasterFolder.Text + fn_z
                GetMaster(SelectZPath, "Z", NewFileZPath)
                SelectFileSet(NewFileZPath, "Z")
            Else
                MsgBox("選択された修飾語マスタが見つかりません。" + vbCrLf +
                    "削除されたか移動された可能性があります。" + vbCrLf +
                    "指定し直してください。", vbExclamation, "基本マスタファイル登録・更新")
                lblGetMasterNameZ.Text = ""
                fn_z = ""
            End If
        End If
        If lblGetMasterNameK.Text <> "" Then
            If My.Computer.FileSystem.FileExists(SelectKPath) Then
                fn_k = Replace(p, "/", "") + "_K.csv"
                NewFileKPath = lblMasterFolder.Text + fn_k
                GetMaster(SelectKPath, "K", NewFileKPath)
                SelectFileSet(NewFileKPath, "K")
            Else
                MsgBox("選択された病棟コードマスタが見つかりません。" + vbCrLf +
                    "削除されたか移動された可能性があります。" + vbCrLf +
                    "指定し直してください。", vbExclamation, "基本マスタファイル登録・更新")
                lblGetMasterNameK.Text = ""
                fn_k = ""
            End If
        End If
        '基本マスタファイル一覧を更新
        If fl = 0 Then          '新規
            Dim ls As New ListViewItem(p)                                       '一覧へ表示する内容（診療年月）
            lsvMasterFileList.Items.Add(ls)
            ls.SubItems.Add(fn_s)                                               '一覧へ表示する内容（S）
            ls.SubItems.Add(fn_y)                                               '一覧へ表示する内容（Y）
            ls.SubItems.Add(fn_t)                                               '一覧へ表示する内容（T）
            ls.SubItems.Add(fn_c)                                               '一覧へ表示する内容（C）
            ls.SubItems.Add(fn_b)                                               '一覧へ表示する内容（B）
            ls.SubItems.Add(fn_z)                                               '一覧へ表示する内容（Z）
            ls.SubItems.Add(fn_k)                                               '一覧へ表示する内容（K）
        Else                    '既存
            lsvMasterFileList.Items(i).SubItems(1).Text = fn_s
            lsvMasterFileList.Items(i).SubItems(2).Text = fn_y
            lsvMasterFileList.Items(i).SubItems(3).Text = fn_t
            lsvMasterFileList.Items(i).SubItems(4).Text = fn_c
            lsvMasterFileList.Items(i).SubItems(5).Text = fn_b
            lsvMasterFileList.Items(i).SubItems(6).Text = fn_z
            lsvMasterFileList.Items(i).SubItems(7).Text = fn_k
        End If
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Sorts one master file by its integer key and writes the result to TargetPath. GetMasterData
    ''' returns the upper bound of the lines read, so QuickSort covers indexes 0 through that bound
    ''' and leaves the arrays' extra last slot, which stays empty, out of the sort.
    ''' </summary>
    Private Sub GetMaster(GetPath As String, FileType As String, TargetPath As String)
        Dim i As Integer
        If My.Computer.FileSystem.FileExists(GetPath) Then
            i = GetMasterData(GetPath, FileType)
            QuickSort(0, i)                                                             'ソート
            WriteSortMaster(TargetPath, FileType)
        Else
            MsgBox(GetPath + " が見つかりません。" + vbCrLf +
                "移動または削除された可能性があります。再度設定し直してください。",
                vbCritical, "基本マスタファイル登録・更新")
        End If
    End Sub

    ''' <summary>
    ''' Sorts IntArray from IntStart to IntEnd inclusive, moving each MasterData line with its key.
    ''' The middle element is the pivot: it is saved, and its slot takes the start element. Every
    ''' later key below the pivot is swapped into the low block ending at IntBef. Finally the start
    ''' slot takes the IntBef element and the pivot goes to IntBef. Lines with equal keys may change
    ''' order.
    ''' </summary>
    Private Sub QuickSort(IntStart As Integer, IntEnd As Integer)
        If IntStart < IntEnd Then
            Dim IntRseat As Integer = (IntStart + IntEnd) \ 2 'ソートするための基準とする。
            Dim IntBef As Integer
            Dim IntAft As Integer
            ' Example with keys 5, 2, 8, 1 over indexes 0-3. The pivot at index 1 is 2, giving 5,
            ' 5, 8, 1. Only the 1 at index 3 is below 2, so IntBef becomes 1 and the swap gives 5,
            ' 1, 8, 5. Closing moves 1 to index 0 and 2 to index 1, giving 1, 2, 8, 5, and then
            ' the ranges 0-0 and 2-3 recurse.
            Dim IntReserve As Integer = IntArray(IntRseat) 'ソートの基準をリザーブ
            Dim StrReserve As String = MasterData(IntRseat)
            IntArray(IntRseat) = IntArray(IntStart)
            MasterData(IntRseat) = MasterData(IntStart)
            IntBef = IntStart '基準よりも小さい値のデータの末尾インデックス
            For IntAft = IntStart + 1 To IntEnd
                If IntArray(IntAft) < IntReserve Then
                    '基準よりも小さいとき
                    IntBef += 1
                    'データを交換
                    Dim IntWork As Integer
                    Dim StrWork As String
                    IntWork = IntArray(IntBef)
                    StrWork = MasterData(IntBef)
                    IntArray(IntBef) = IntArray(IntAft)
                    MasterData(IntBef) = MasterData(IntAft)
                    IntArray(IntAft) = IntWork
                    MasterData(IntAft) = StrWork
                End If
            Next IntAft
            IntArray(IntStart) = IntArray(IntBef)
            MasterData(IntStart) = MasterData(IntBef)
            IntArray(IntBef) = IntReserve
            MasterData(IntBef) = StrReserve
            QuickSort(IntStart, IntBef - 1) '基準よりも小さいデータで同じ事をする
            QuickSort(IntBef + 1, IntEnd) '基準よりも大きいデータで同じ事をする
        End If
    End Sub

    ''' <summary>
    ''' Reads all lines of GetPath and fills MasterData and IntArray index for index, both one slot
    ''' larger than the line count. Quotes are stripped only for splitting; MasterData keeps the
    ''' original line. A line whose first field is empty leaves its slot empty with key 0, so it
    ''' sorts among the lowest keys and WriteSortMaster skips it. The return value is the last index
    ''' QuickSort should touch.
    ''' </summary>
    Private Function GetMasterData(GetPath As String, FileType As String)
        Dim ii As Integer
        Dim sar As String()
        Dim Bunkatu As String()                                                     '行をカンマ区切りで分割した際の項目単位の配列
        'S or Y or T or C or B or Z or Kマスタを読込み
        Dim etxt As System.Text.Encoding = System.Text.Encoding.GetEncoding(0)      '文字コード指定
        sar = System.IO.File.ReadAllLines(GetPath, etxt)
        ReDim MasterData(UBound(sar) + 1)                                           'マスタ読込み開始
        ReDim IntArray(UBound(sar) + 1)
        For ii = 0 To UBound(sar)   '読込んだマスタの行数分繰り返し
            Bunkatu = Split(Replace(sar(ii), """", ""), ",")                        'カンマで区切る
            If Bunkatu(0) <> "" Then                                                'データが存在する場合
                Select Case FileType
                    Case "S"
                        MasterData(ii) = sar(ii)                                    '診療行為マスタ（内容）
                        IntArray(ii) = CInt(Bunkatu(2))                             '診療行為マスタ（ソート用）
                    Case "Y"
                        MasterData(ii) = sar(ii)                                    '医薬品マスタ（内容）
                        IntArray(ii) = CInt(Bunkatu(2))                             '医薬品マスタ（ソート用）
                    Case "T"
                        MasterData(ii) = sar(ii)                                    '特定器材マスタ（内容）
                        IntArray(ii) = CInt(Bunkatu(2))                             '特定器材マスタ（ソート用）
                    Case "C"
                        MasterData(ii) = sar(ii)                                    'コメントマスタ（内容）
                        ' The comment master key packs three fields into one integer: field 2
                        ' times 100000000, plus field 3 times 1000000, plus field 4. For example,
                        ' 8, 10 and 123 give 810000123. This ordering holds only while field 3
                        ' stays below 100 and field 4 below 1000000.
                        IntArray(ii) = CInt(Bunkatu(2)) * 100000000 +
                                       CInt(Bunkatu(3)) * 1000000 +
                                       CInt(Bunkatu(4))                             'コメントマスタ（ソート用）
                    Case "B"
                        MasterData(ii) = sar(ii)                                    '傷病名マスタ（内容）
                        IntArray(ii) = CInt(Bunkatu(2))                             '傷病名マスタ（ソート用）
                    Case "Z"
                        MasterData(ii) = sar(ii)                                    '修飾語マスタ（内容）
                        IntArray(ii) = CInt(Bunkatu(2))                             '修飾語マスタ（ソート用）
                    Case "K"
                        MasterData(ii) = sar(ii)                                    '病棟コードマスタ（内容）
                        IntArray(ii) = CInt(Bunkatu(2))                             '病棟コードマスタ（ソート用）
                End Select
            End If
        Next
        Return UBound(sar)
    End Function

    ''' <summary>
    ''' FileOpen in Output mode creates or truncates TargetPath, and PrintLine writes each non-empty
    ''' line in sorted order, each on its own line. On an error the file number is closed and a
    ''' message is shown; nothing is reported back to GetMaster.
    ''' </summary>
    Private Sub WriteSortMaster(TargetPath, FileType)
        Dim FileNumber As Integer = FreeFile()
        Try
            FileOpen(FileNumber, TargetPath, OpenMode.Output)
            Dim i As Integer
            For i = 0 To UBound(MasterData)
                If MasterData(i) <> "" Then
                    PrintLine(FileNumber, MasterData(i))
                End If
            Next
            FileClose(FileNumber)
        Catch ex As Exception
            FileClose(FileNumber)
            MsgBox("Error:" + ex.Message + vbCrLf + "基本マスタファイルを格納フォルダに書き込み中にエラーが発生しました。",
                vbCritical, "基本マスタファイル登録・更新")
        End Try
    End Sub

    ''' <summary>
    ''' Applies the same 2006/04 to 2028/05 limits when only the year changes; moving to 2028 while
    ''' the month is 9 pulls the month back to 5. Month wrapping is handled only in
    ''' nudMonth_ValueChanged.
    ''' </summary>
    Private Sub nudYear_ValueChanged(sender As Object, e As EventArgs) Handles nudYear.ValueChanged
        If nudYear.Value = 2006 And nudMonth.Value < 4 Then
            nudMonth.Value = 4
            Beep()
        End If
        If nudYear.Value = 2028 And nudMonth.Value > 5 Then
            nudMonth.Value = 5
            Beep()
        End If
    End Sub

End Class
