' Runs the Rezept file setup form. On load it builds the four fixed-size file lists and the
' month-by-column list. It then realigns the module-level DS/DK detail arrays row by row with
' TenkenRezeptS and SeikyuRezeptS by matching column 0, before calling RezeptListDisp and
' RezeptFileClear. The year and month spinners keep the chosen month between 2006-04 and 2028-05
' and roll the year when the month steps past 1 or 12. The two folder buttons change
' TenkenRezeptFolder or SeikyuRezeptFolder and can first move the listed files out of the old
' folder. Dropped files go to RezeptFileSet.
Imports VB = Microsoft.VisualBasic

Partial Public Class Form_RezeptSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The DS/DK arrays are realigned before RezeptListDisp is called, and the year and month are
    ''' set after it, so their ValueChanged limits apply to today's date.
    ''' </summary>
    Private Sub Form_RezeptSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'レセプトファイル格納フォルダ表示
        lblTenkenRezeptFolder.Text = TenkenRezeptFolder
        lblSeikyuRezeptFolder.Text = SeikyuRezeptFolder
        'レセプトファイル一覧表示準備
        With lsvSyahoList
            ' Clear removes columns as well as items, so each list's column set is rebuilt from
            ' nothing here.
            .Clear()
            .Columns.Add("No", 28, HorizontalAlignment.Center)
            .Columns.Add("ファイル名", 348, HorizontalAlignment.Left)
        End With
        With lsvKokuhoList
            .Clear()
            .Columns.Add("No", 28, HorizontalAlignment.Center)
            .Columns.Add("ファイル名", 348, HorizontalAlignment.Left)
        End With
        With lsvSyahoDPCList
            .Clear()
            .Columns.Add("No", 28, HorizontalAlignment.Center)
            .Columns.Add("ファイル名", 348, HorizontalAlignment.Left)
        End With
        With lsvKokuhoDPCList
            .Clear()
            .Columns.Add("No", 28, HorizontalAlignment.Center)
            .Columns.Add("ファイル名", 348, HorizontalAlignment.Left)
        End With
        Dim i As Integer = 1
        Dim lvi As ListViewItem
        ' Do…Loop While runs the body before testing, giving 20 numbered rows in each list, each
        ' with an empty file-name subitem.
        Do
            'レセプト一覧ラインナンバー
            lvi = New ListViewItem(ZeroStr(CStr(i), 2, 0))
            lsvSyahoList.Items.Add(lvi)
            'その他項目(ファイル名)
            lvi.SubItems.Add("")
            'レセプト一覧ラインナンバー
            lvi = New ListViewItem(ZeroStr(CStr(i), 2, 0))
            lsvKokuhoList.Items.Add(lvi)
            'その他項目(ファイル名)
            lvi.SubItems.Add("")
            i += 1
        Loop While i <= 20
        i = 1
        ' The DPC lists get 10 rows each, not 20.
        Do
            'レセプト一覧ラインナンバー
            lvi = New ListViewItem(ZeroStr(CStr(i), 2, 0))
            lsvSyahoDPCList.Items.Add(lvi)
            'その他項目(ファイル名)
            lvi.SubItems.Add("")
            'レセプト一覧ラインナンバー
            lvi = New ListViewItem(ZeroStr(CStr(i), 2, 0))
            lsvKokuhoDPCList.Items.Add(lvi)
            'その他項目(ファイル名)
            lvi.SubItems.Add("")
            i += 1
        Loop While i <= 10
        'レセプト一覧見出し準備
        With lsvRezeptList
            .Clear()
            ' Descending sorting orders rows by the text of their first column, the 診療年月 column,
            ' in reverse order.
            .Sorting = SortOrder.Descending
            'レセプト一覧見出し
            .Columns.Add("診療年月", 98, HorizontalAlignment.Left)
            For i = 1 To 20
                .Columns.Add(CStr(i), 100, HorizontalAlignment.Left)
            Next
        End With
        'ファイルデータ内容をレセプト毎にまとめる
        Dim rtnS(,) As String = New String(UBound(TenkenRezeptS), 11) {}
        Dim rtnK(,) As String = New String(UBound(TenkenRezeptK), 11) {}
        Dim rtnSS(,) As String = New String(UBound(SeikyuRezeptS), 11) {}
        Dim rtnSK(,) As String = New String(UBound(SeikyuRezeptK), 11) {}
        For i = 0 To UBound(TenkenRezeptS)
            rtnS(i, 0) = TenkenRezeptS(i, 0)
            ' rtnK is sized from TenkenRezeptK but filled using TenkenRezeptS's bounds, so this
            ' relies on TenkenRezeptK having at least as many rows as TenkenRezeptS.
            rtnK(i, 0) = TenkenRezeptK(i, 0)
            For j = 1 To 10
                rtnS(i, j) = ""
                rtnK(i, j) = ""
            Next
        Next
        For i = 0 To UBound(SeikyuRezeptS)
            rtnSS(i, 0) = SeikyuRezeptS(i, 0)
            rtnSK(i, 0) = SeikyuRezeptK(i, 0)
            For j = 1 To 10
                rtnSS(i, j) = ""
                rtnSK(i, j) = ""
            Next
        Next
        ' Each detail row is placed by a linear search for the result row with the same column-0
        ' key. Example: if TenkenRezeptS keys are A,B,C and TenkenRezeptDS holds rows C then A,
        ' rtnS row 0 gets A's data, row 2 gets C's, and row 1 keeps its blank columns.
        For i = 0 To UBound(TenkenRezeptDS)
            Dim tmpInt As Integer = 0
            Dim tmpHit As Boolean = False
            Do While tmpInt <= UBound(TenkenRezeptS) And Not tmpHit
                If TenkenRezeptDS(i, 0) = rtnS(tmpInt, 0) Then
                    tmpHit = True
                Else
                    tmpInt += 1
                End If
            Loop
            ' A detail row whose key has no match is dropped. If two detail rows share a key, the
            ' later one overwrites the earlier. DK row i is copied alongside DS row i, so the two
            ' are treated as parallel.
            If tmpHit Then
                For j = 0 To 10
                    rtnS(tmpInt, j) = TenkenRezeptDS(i, j)
                    rtnK(tmpInt, j) = TenkenRezeptDK(i, j)
                Next
            End If
        Next
        ' Same alignment for the Seikyu arrays, against SeikyuRezeptS.
        For i = 0 To UBound(SeikyuRezeptDS)
            Dim tmpInt As Integer = 0
            Dim tmpHit As Boolean = False
            Do While tmpInt <= UBound(SeikyuRezeptS) And Not tmpHit
                If SeikyuRezeptDS(i, 0) = rtnSS(tmpInt, 0) Then
                    tmpHit = True
                Else
                    tmpInt += 1
                End If
            Loop
            If tmpHit Then
                For j = 0 To 10
                    rtnSS(tmpInt, j) = SeikyuRezeptDS(i, j)
                    rtnSK(tmpInt, j) = SeikyuRezeptDK(i, j)
                Next
            End If
        Next
        ReDim TenkenRezeptDS(UBound(rtnS), 11)
        ReDim TenkenRezeptDK(UBound(rtnK), 11)
        ReDim SeikyuRezeptDS(UBound(rtnSS), 11)
        ReDim SeikyuRezeptDK(UBound(rtnSK), 11)
        ' The assignment makes the module arrays refer to the aligned copies, so later code sees
        ' one detail row per summary row, in summary order.
        TenkenRezeptDS = rtnS
        TenkenRezeptDK = rtnK
        SeikyuRezeptDS = rtnSS
        SeikyuRezeptDK = rtnSK
        RezeptListDisp()
        '診療年月(年・月)を現在に設定
        Me.nudYear.Value = VB.DateAndTime.Year(VB.Now)
        Me.nudMonth.Value = VB.DateAndTime.Month(VB.Now)
        RezeptFileClear()
    End Sub
    '閉じるボタンクリック
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'レセプトファイル設定処理済み
        SetupFlag = True
        'レセプトファイル設定画面終了
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keeps the month within 2006-04..2028-05 and rolls the year at month 0 or 13. Assigning
    ''' nudMonth.Value inside the handler raises it again with the new value.
    ''' </summary>
    Private Sub nudMonth_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudMonth.ValueChanged
        If nudYear.Value = 2006 And nudMonth.Value < 4 Then
            nudMonth.Value = 4
            Beep()
        End If
        If nudYear.Value = 2028 And nudMonth.Value > 5 Then
            nudMonth.Value = 5
            Beep()
        End If
        ' Example: year 2010, month stepped down to 0, gives 2009/12. Changing nudYear raises
        ' nudYear_ValueChanged, and the re-entry with 12 matches no branch. At the year Minimum
        ' the month is held at 1 instead.
        If nudMonth.Value = 0 Then
            If nudYear.Value = nudYear.Minimum Then
                nudMonth.Value = 1
                Beep()
            Else
                nudYear.Value -= 1
                nudMonth.Value = 12
            End If
            Exit Sub
        End If
        ' Example: 2010/13 gives 2011/1. At the year Maximum the month is held at 12.
        If nudMonth.Value = 13 Then
            If nudYear.Value = nudYear.Maximum Then
                nudMonth.Value = 12
                Beep()
            Else
                nudYear.Value += 1
                nudMonth.Value = 1
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Applies the same limits when only the year moves. Example: month 2 and year changed to 2006
    ''' gives month 4.
    ''' </summary>
    Private Sub nudYear_ValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudYear.ValueChanged
        If nudYear.Value = 2006 And nudMonth.Value < 4 Then
            nudMonth.Value = 4
            Beep()
        End If
        If nudYear.Value = 2028 And nudMonth.Value > 5 Then
            nudMonth.Value = 5
            Beep()
        End If
    End Sub
    '点検レセプトファイル格納フォルダ選択
    Private Sub btnTenkenRezeptFolderSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTenkenRezeptFolderSelect.Click
        ' tmpM keeps the old folder for building source paths and for deciding whether to offer a
        ' move.
        Dim tmpM As String = ModuleMain.TenkenRezeptFolder
        With FolderBrowserDialog1
            'ダイアログボックスに表示するメッセージ
            .Description = "点検用のレセプトファイルを格納するフォルダを指定してください。"
            'デフォルトのディレクトリを設定
            .SelectedPath = ModuleMain.TenkenRezeptFolder
            '「新しいフォルダー」ボタンを表示
            .ShowNewFolderButton = True
            ' A cancel or an empty selection leaves the folder setting unchanged.
            If (.ShowDialog() = Windows.Forms.DialogResult.Cancel OrElse .SelectedPath = "") Then
                Exit Sub
            End If
        End With
        ' The backslash lets file names be appended directly. Source paths are built the same way
        ' from tmpM, so the stored folder is also expected to end with a separator.
        Dim newMst As String = FolderBrowserDialog1.SelectedPath & "\"
        ' The prompt appears only when an old folder is set, the new one differs, and either list
        ' has a key in row 0. And evaluates every operand, so both arrays need a row 0 even when
        ' tmpM is empty.
        If tmpM <> "" And tmpM <> newMst And (ModuleMain.TenkenRezeptS(0, 0) <> "" Or ModuleMain.TenkenRezeptK(0, 0) <> "") Then
            ' AbortRetryIgnore (2) Or OkCancel (1) makes style 3, YesNoCancel, plus the question
            ' icon, which is why the cases test Yes, No and Cancel.
            Select Case MsgBox("点検用レセプトファイルの格納フォルダが変更されました。" & vbNewLine & "既存の点検用レセプトファイルを新しい格納フォルダに移動しますか？" & vbNewLine & vbNewLine & "はい　　　→移動実行。" & vbNewLine & "いいえ　　→手動でファイル操作する。（フォルダ表示）" & vbNewLine & "キャンセル→格納フォルダの変更を中止する。", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "点検用レセプトファイル格納フォルダ選択")
                Case MsgBoxResult.Yes
                    'ファイル移動
                    If ModuleMain.TenkenRezeptS(0, 0) <> "" Then
                        ' Columns 1..20 of each row hold file names relative to the folder; column
                        ' 0 is the key. The loop runs rows 0 to UBound-1, and names whose file is
                        ' missing in the old folder are skipped.
                        For i As Integer = 0 To UBound(ModuleMain.TenkenRezeptS) - 1
                            For j As Integer = 1 To 20
                                If ModuleMain.TenkenRezeptS(i, j) <> "" Then
                                    Dim tmpSPath As String = tmpM & ModuleMain.TenkenRezeptS(i, j)
                                    Dim newSPath As String = newMst & ModuleMain.TenkenRezeptS(i, j)
                                    If My.Computer.FileSystem.FileExists(tmpSPath) Then
                                        ' AllDialogs shows the progress and overwrite dialogs.
                                        ' DoNothing makes a user cancel in those dialogs return
                                        ' without an exception.
                                        My.Computer.FileSystem.MoveFile(tmpSPath, newSPath, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                                    End If
                                End If
                            Next
                        Next
                    End If
                    If ModuleMain.TenkenRezeptK(0, 0) <> "" Then
                        For i As Integer = 0 To UBound(ModuleMain.TenkenRezeptK) - 1
                            For j As Integer = 1 To 20
                                If ModuleMain.TenkenRezeptK(i, j) <> "" Then
                                    Dim tmpSPath As String = tmpM & ModuleMain.TenkenRezeptK(i, j)
                                    Dim newSPath As String = newMst & ModuleMain.TenkenRezeptK(i, j)
                                    If My.Computer.FileSystem.FileExists(tmpSPath) Then
                                        My.Computer.FileSystem.MoveFile(tmpSPath, newSPath, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                                    End If
                                End If
                            Next
                        Next
                    End If
                    ' The old folder is deleted only when nothing is left in it.
                    If System.IO.Directory.GetFileSystemEntries(tmpM).Length = 0 Then
                        'フォルダが空であればそのフォルダを削除する。
                        My.Computer.FileSystem.DeleteDirectory(tmpM, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Else
                        MsgBox("移動元のフォルダに残ったファイルまたはフォルダがあるため、移動元フォルダを削除できませんでした。", MsgBoxStyle.Information, "基本マスタファイル移動")
                    End If
                ' No opens both folders for manual handling, then falls through to save the new
                ' folder.
                Case MsgBoxResult.No
                    'フォルダを開く（手動操作）
                    Call ShellOpen(tmpM)
                    Call ShellOpen(newMst)
                ' Cancel is the only answer that keeps the old folder setting after a folder was
                ' chosen.
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If
        ' Reached after Yes or No, or when no prompt was needed.
        ModuleMain.TenkenRezeptFolder = newMst
        lblTenkenRezeptFolder.Text = ModuleMain.TenkenRezeptFolder
    End Sub
    '請求レセプトファイル格納フォルダ選択
    Private Sub btnSeikyuRezeptFolderSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeikyuRezeptFolderSelect.Click
        ' Same flow as the Tenken folder button, applied to SeikyuRezeptFolder and the
        ' SeikyuRezeptS/SeikyuRezeptK arrays.
        Dim tmpM As String = ModuleMain.SeikyuRezeptFolder
        With FolderBrowserDialog1
            'ダイアログボックスに表示するメッセージ
            .Description = "請求済のレセプトファイルを格納するフォルダを指定してください。"
            'デフォルトのディレクトリを設定
            .SelectedPath = ModuleMain.SeikyuRezeptFolder
            '「新しいフォルダー」ボタンを表示
            .ShowNewFolderButton = True
            If (.ShowDialog() = Windows.Forms.DialogResult.Cancel OrElse .SelectedPath = "") Then
                Exit Sub
            End If
        End With
        Dim newMst As String = FolderBrowserDialog1.SelectedPath & "\"
        ' As above, every operand is evaluated, so both Seikyu arrays need a row 0.
        If tmpM <> "" And tmpM <> newMst And (ModuleMain.SeikyuRezeptS(0, 0) <> "" Or ModuleMain.SeikyuRezeptK(0, 0) <> "") Then
            Select Case MsgBox("請求済レセプトファイルの格納フォルダが変更されました。" & vbNewLine & "既存の請求済レセプトファイルを新しい格納フォルダに移動しますか？" & vbNewLine & vbNewLine & "はい　　　→移動実行。" & vbNewLine & "いいえ　　→手動でファイル操作する。（フォルダ表示）" & vbNewLine & "キャンセル→格納フォルダの変更を中止する。", MsgBoxStyle.AbortRetryIgnore Or MsgBoxStyle.OkCancel Or MsgBoxStyle.Question, "請求済レセプトファイル格納フォルダ選択")
                Case MsgBoxResult.Yes
                    'ファイル移動
                    If ModuleMain.SeikyuRezeptS(0, 0) <> "" Then
                        For i As Integer = 0 To UBound(ModuleMain.SeikyuRezeptS) - 1
                            For j As Integer = 1 To 20
                                If ModuleMain.SeikyuRezeptS(i, j) <> "" Then
                                    Dim tmpSPath As String = tmpM & ModuleMain.SeikyuRezeptS(i, j)
                                    Dim newSPath As String = newMst & ModuleMain.SeikyuRezeptS(i, j)
                                    If My.Computer.FileSystem.FileExists(tmpSPath) Then
                                        My.Computer.FileSystem.MoveFile(tmpSPath, newSPath, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                                    End If
                                End If
                            Next
                        Next
                    End If
                    If ModuleMain.SeikyuRezeptK(0, 0) <> "" Then
                        For i As Integer = 0 To UBound(ModuleMain.SeikyuRezeptK) - 1
                            For j As Integer = 1 To 20
                                If ModuleMain.SeikyuRezeptK(i, j) <> "" Then
                                    Dim tmpSPath As String = tmpM & ModuleMain.SeikyuRezeptK(i, j)
                                    Dim newSPath As String = newMst & ModuleMain.SeikyuRezeptK(i, j)
                                    If My.Computer.FileSystem.FileExists(tmpSPath) Then
                                        My.Computer.FileSystem.MoveFile(tmpSPath, newSPath, Microsoft.VisualBasic.FileIO.UIOption.AllDialogs, Microsoft.VisualBasic.FileIO.UICancelOption.DoNothing)
                                    End If
                                End If
                            Next
                        Next
                    End If
                    If System.IO.Directory.GetFileSystemEntries(tmpM).Length = 0 Then
                        'フォルダが空であればそのフォルダを削除する。
                        My.Computer.FileSystem.DeleteDirectory(tmpM, Microsoft.VisualBasic.FileIO.DeleteDirectoryOption.DeleteAllContents)
                    Else
                        MsgBox("移動元のフォルダに残ったファイルまたはフォルダがあるため、移動元フォルダを削除できませんでした。", MsgBoxStyle.Information, "基本マスタファイル移動")
                    End If
                Case MsgBoxResult.No
                    'フォルダを開く（手動操作）
                    Call ShellOpen(tmpM)
                    Call ShellOpen(newMst)
                Case MsgBoxResult.Cancel
                    Exit Sub
            End Select
        End If
        ModuleMain.SeikyuRezeptFolder = newMst
        lblSeikyuRezeptFolder.Text = ModuleMain.SeikyuRezeptFolder
    End Sub
    ''' <summary>
    ''' Only file drops get the Copy effect. Any other data gets None, so DragDrop is not raised for
    ''' it.
    ''' </summary>
    Private Sub Form_RezeptSetup_DragEnter(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragEnter
        'ドラッグされているデータがファイルならば
        If e.Data.GetDataPresent(DataFormats.FileDrop) = True Then
            'ファイルとする
            e.Effect = DragDropEffects.Copy
        Else
            '受け入れない
            e.Effect = DragDropEffects.None
        End If
    End Sub
    ''' <summary>
    ''' Because DragEnter accepts only file drops, GetData(FileDrop) here yields the dropped paths
    ''' as a String array.
    ''' </summary>
    Private Sub Form_RezeptSetup_DragDrop(ByVal sender As Object, ByVal e As System.Windows.Forms.DragEventArgs) Handles Me.DragDrop
        'ドロップされたファイルを社保・国保に振り分ける
        RezeptFileSet(CType(e.Data.GetData(DataFormats.FileDrop, False), String()))
    End Sub
End Class
