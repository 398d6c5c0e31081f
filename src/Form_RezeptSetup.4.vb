' Shows the receipt file slots for a month picked from a list, and lets the user add more files
' through a multi-select open dialog. Picking a month rebuilds four list views, with 20 rows in
' each of two lists and 10 in each of two DPC lists. The rows come from the Tenken or Seikyu
' tables, depending on a radio button. Full paths of existing entries go into the Backup arrays,
' and the Select path arrays are reset. RezeptFileSet then puts each new file into the first empty
' row of the list picked by FileCheck and keeps its path in the matching Select array. That row
' access needs the selection handler to have built the rows first.
Option Strict Off
Option Explicit On

Partial Public Class Form_RezeptSetup
    Inherits System.Windows.Forms.Form

    Private Sub lsvRezeptList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lsvRezeptList.SelectedIndexChanged
        Dim I As Integer
        Dim WorkStr() As String

        ' With no selected item the handler does nothing, so the lists and arrays keep their
        ' previous contents.
        If lsvRezeptList.SelectedItems.Count <> 0 Then
            lsvSyahoList.Items.Clear()
            lsvKokuhoList.Items.Clear()
            lsvSyahoDPCList.Items.Clear()
            lsvKokuhoDPCList.Items.Clear()
            ' The item text must have at least two slash-separated numeric parts: the first goes
            ' to the year box and the second to the month box. A shorter or non-numeric text, or a
            ' value outside a box's Minimum/Maximum, raises an exception here.
            WorkStr = Split(lsvRezeptList.SelectedItems(0).Text, "/")
            nudYear.Value = CInt(WorkStr(0))
            nudMonth.Value = CInt(WorkStr(1))

            If rdiRezeptListTenken.Checked = True Then

                For I = 1 To 20
                    With lsvSyahoList.Items.Add(ZeroStr(CStr(I), 2, 0))
                        .SubItems.Add(TenkenRezeptS(lsvRezeptList.SelectedIndices(0), I))
                    End With
                    With lsvKokuhoList.Items.Add(ZeroStr(CStr(I), 2, 0))
                        .SubItems.Add(TenkenRezeptK(lsvRezeptList.SelectedIndices(0), I))
                    End With
                    ' An empty table entry leaves an empty Backup slot; otherwise the folder
                    ' string is joined directly to the file name, so the folder value has to end
                    ' with a separator to form a usable path.
                    If TenkenRezeptS(lsvRezeptList.SelectedIndices(0), I) <> "" Then
                        RezeptSBackup(I - 1) = TenkenRezeptFolder & TenkenRezeptS(lsvRezeptList.SelectedIndices(0), I)
                    Else
                        RezeptSBackup(I - 1) = ""
                    End If

                    If TenkenRezeptK(lsvRezeptList.SelectedIndices(0), I) <> "" Then
                        RezeptKBackup(I - 1) = TenkenRezeptFolder & TenkenRezeptK(lsvRezeptList.SelectedIndices(0), I)
                    Else
                        RezeptKBackup(I - 1) = ""
                    End If
                Next

                ' The DPC lists have 10 slots, filled and backed up the same way as the 20 above.
                For I = 1 To 10
                    With lsvSyahoDPCList.Items.Add(ZeroStr(CStr(I), 2, 0))
                        .SubItems.Add(TenkenRezeptDS(lsvRezeptList.SelectedIndices(0), I))
                    End With
                    With lsvKokuhoDPCList.Items.Add(ZeroStr(CStr(I), 2, 0))
                        .SubItems.Add(TenkenRezeptDK(lsvRezeptList.SelectedIndices(0), I))
                    End With
                    If TenkenRezeptDS(lsvRezeptList.SelectedIndices(0), I) <> "" Then
                        RezeptDSBackup(I - 1) = TenkenRezeptFolder & TenkenRezeptDS(lsvRezeptList.SelectedIndices(0), I)
                    Else
                        RezeptDSBackup(I - 1) = ""
                    End If

                    If TenkenRezeptDK(lsvRezeptList.SelectedIndices(0), I) <> "" Then
                        RezeptDKBackup(I - 1) = TenkenRezeptFolder & TenkenRezeptDK(lsvRezeptList.SelectedIndices(0), I)
                    Else
                        RezeptDKBackup(I - 1) = ""
                    End If
                Next


            Else

                ' Same filling as the branch above, but from the Seikyu tables and folder.
                For I = 1 To 20
                    With lsvSyahoList.Items.Add(ZeroStr(CStr(I), 2, 0))
                        .SubItems.Add(SeikyuRezeptS(lsvRezeptList.SelectedIndices(0), I))
                    End With
                    With lsvKokuhoList.Items.Add(ZeroStr(CStr(I), 2, 0))
                        .SubItems.Add(SeikyuRezeptK(lsvRezeptList.SelectedIndices(0), I))
                    End With
                    If SeikyuRezeptS(lsvRezeptList.SelectedIndices(0), I) <> "" Then
                        RezeptSBackup(I - 1) = SeikyuRezeptFolder & SeikyuRezeptS(lsvRezeptList.SelectedIndices(0), I)
                    Else
                        RezeptSBackup(I - 1) = ""
                    End If

                    If SeikyuRezeptK(lsvRezeptList.SelectedIndices(0), I) <> "" Then
                        RezeptKBackup(I - 1) = SeikyuRezeptFolder & SeikyuRezeptK(lsvRezeptList.SelectedIndices(0), I)
                    Else
                        RezeptKBackup(I - 1) = ""
                    End If
                Next

                For I = 1 To 10
                    With lsvSyahoDPCList.Items.Add(ZeroStr(CStr(I), 2, 0))
                        .SubItems.Add(SeikyuRezeptDS(lsvRezeptList.SelectedIndices(0), I))
                    End With
                    With lsvKokuhoDPCList.Items.Add(ZeroStr(CStr(I), 2, 0))
                        .SubItems.Add(SeikyuRezeptDK(lsvRezeptList.SelectedIndices(0), I))
                    End With
                    If SeikyuRezeptDS(lsvRezeptList.SelectedIndices(0), I) <> "" Then
                        RezeptDSBackup(I - 1) = SeikyuRezeptFolder & SeikyuRezeptDS(lsvRezeptList.SelectedIndices(0), I)
                    Else
                        RezeptDSBackup(I - 1) = ""
                    End If

                    If SeikyuRezeptDK(lsvRezeptList.SelectedIndices(0), I) <> "" Then
                        RezeptDKBackup(I - 1) = SeikyuRezeptFolder & SeikyuRezeptDK(lsvRezeptList.SelectedIndices(0), I)
                    Else
                        RezeptDKBackup(I - 1) = ""
                    End If
                Next

            End If

            ' The registration type radio is set to match the list the rows were loaded from.
            If rdiRezeptListTenken.Checked = True Then
                rdiRegistSyubetuTenken.Checked = True
            Else
                rdiRegistSyubetuSeikyu.Checked = True
            End If

            ' Clearing the Select arrays means RezeptFileSet compares new files only with files
            ' added since this month was picked. Rows that already show a file keep it, because
            ' only their text, not a Select path, is set.
            For I = 0 To 19
                SelectSPath(I) = ""
                SelectKPath(I) = ""
            Next
            For I = 0 To 9
                SelectDSPath(I) = ""
                SelectDKPath(I) = ""
            Next
        End If

    End Sub

    Private Sub btnRezeptSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRezeptSelect.Click
        ' When the dialog is cancelled nothing is added; otherwise all chosen names go to
        ' RezeptFileSet together.
        With OpenFileDialog1
            .Title = "レセプトファイルを選択してください。（複数選択可）"
            .Filter = "レセプトファイル (*.uke;*.dpc)|*.uke;*.dpc|すべてのファイル (*.*)|*.*"
            '[ファイル名]ボックスに名前がない場合に表示する規定のファイル名
            .FileName = ""
            '[ファイルの種類]ボックスに表示される選択肢のインデックスを指定
            .FilterIndex = 1
            '複数のファイルを選択する
            .Multiselect = True

            '[開く]ボタンをクリックしたとき、
            'ダイアログボックスの戻り値を判定する
            If .ShowDialog() <> System.Windows.Forms.DialogResult.Cancel Then
                'OKボタンがクリックされたとき、選択されたファイルを振り分ける
                RezeptFileSet(.FileNames)
            End If

        End With

    End Sub

    ''' <summary>
    ''' The chosen or dropped files are sorted into the lists by FileCheck.
    ''' </summary>
    Private Sub RezeptFileSet(ByVal RezeptFiles() As String)
        Dim RezeptFile As String
        Dim Rezept As String
        Dim Count As Integer

        ' Each file is handled on its own, so one rejected or skipped file does not stop the ones
        ' after it.
        For Each RezeptFile In RezeptFiles
            ' FileCheck's result chooses the target list: "1" and "2" are the 20-row lists, "3"
            ' and "4" the 10-row DPC lists. An empty result is rejected with a message, and any
            ' other value falls through with no action.
            Rezept = FileCheck(RezeptFile)
            Select Case Rezept
                Case ""
                    MsgBox(RezeptFile & vbCrLf & "このファイルはレセプトファイルとして登録することが出来ません。", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "レセプトファイル設定")
                Case Is = "1"
                    ' Rows are visited in order; at each row the path is first compared with that
                    ' row's Select entry, then the row is taken if its file column is empty, and
                    ' either case stops the loop.
                    For Count = 0 To 19
                        If RezeptFile = SelectSPath(Count) Then
                            MsgBox(RezeptFile & vbCrLf & "このファイルはすでに選択されているためスキップします。", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "レセプトファイル設定")
                            Exit For
                        ElseIf lsvSyahoList.Items(Count).SubItems(1).Text = "" Then
                            ' Only the name after the last backslash is shown; for "C:\a\b.uke"
                            ' InStrRev gives 5 and Len 10, so Mid(…, 6, 5) is "b.uke". A path
                            ' without a backslash is shown whole.
                            lsvSyahoList.Items(Count).SubItems(1).Text = Mid(RezeptFile, InStrRev(RezeptFile, "\") + 1, Len(RezeptFile) - InStrRev(RezeptFile, "\"))
                            SelectSPath(Count) = RezeptFile
                            Exit For
                        End If
                    Next
                    ' Count reaches 20 only when the loop ends without Exit For, that is, no row
                    ' was free and none matched; after Exit For it stays between 0 and 19.
                    If Count >= 20 Then MsgBox(RezeptFile & vbCrLf & "このファイルはレセプトファイル登録の上限を超えたため登録することが出来ません。", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "レセプトファイル設定")
                Case Is = "2"
                    For Count = 0 To 19
                        ' The second list follows the same row scan as the first, against
                        ' SelectKPath.
                        If RezeptFile = SelectKPath(Count) Then
                            MsgBox(RezeptFile & vbCrLf & "このファイルはすでに選択されているためスキップします。", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "レセプトファイル設定")
                            Exit For
                        ElseIf lsvKokuhoList.Items(Count).SubItems(1).Text = "" Then
                            lsvKokuhoList.Items(Count).SubItems(1).Text = Mid(RezeptFile, InStrRev(RezeptFile, "\") + 1, Len(RezeptFile) - InStrRev(RezeptFile, "\"))

                            SelectKPath(Count) = RezeptFile

                            Exit For
                        End If
                    Next
                    If Count >= 20 Then MsgBox(RezeptFile & vbCrLf & "このファイルはレセプトファイル登録の上限を超えたため登録することが出来ません。", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "レセプトファイル設定")
                Case Is = "3"
                    For Count = 0 To 9
                        ' DPC files use the same scan over only 10 rows, against SelectDSPath.
                        If RezeptFile = SelectDSPath(Count) Then
                            MsgBox(RezeptFile & vbCrLf & "このファイルはすでに選択されているためスキップします。", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "レセプトファイル設定")
                            Exit For
                        ElseIf lsvSyahoDPCList.Items(Count).SubItems(1).Text = "" Then
                            lsvSyahoDPCList.Items(Count).SubItems(1).Text = Mid(RezeptFile, InStrRev(RezeptFile, "\") + 1, Len(RezeptFile) - InStrRev(RezeptFile, "\"))

                            SelectDSPath(Count) = RezeptFile

                            Exit For
                        End If
                    Next
                    ' The limit for the DPC lists is 10, matching their loop bound.
                    If Count >= 10 Then MsgBox(RezeptFile & vbCrLf & "このファイルはレセプトファイル登録の上限を超えたため登録することが出来ません。", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "レセプトファイル設定")
                Case Is = "4"
                    For Count = 0 To 9
                        ' The fourth list repeats the DPC scan against SelectDKPath and
                        ' lsvKokuhoDPCList.
                        If RezeptFile = SelectDKPath(Count) Then
                            MsgBox(RezeptFile & vbCrLf & "このファイルはすでに選択されているためスキップします。", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "レセプトファイル設定")
                            Exit For
                        ElseIf lsvKokuhoDPCList.Items(Count).SubItems(1).Text = "" Then
                            lsvKokuhoDPCList.Items(Count).SubItems(1).Text = Mid(RezeptFile, InStrRev(RezeptFile, "\") + 1, Len(RezeptFile) - InStrRev(RezeptFile, "\"))

                            SelectDKPath(Count) = RezeptFile

                            Exit For
                        End If
                    Next
                    ' As above, 10 here means every DPC row was already occupied.
                    If Count >= 10 Then MsgBox(RezeptFile & vbCrLf & "このファイルはレセプトファイル登録の上限を超えたため登録することが出来ません。", MsgBoxStyle.Exclamation Or MsgBoxStyle.OkOnly, "レセプトファイル設定")
            End Select
        Next
    End Sub

End Class
