' Handles the buttons that remove or reorder entries in four fixed-size ListViews: the Kokuho and
' Syaho receipt lists with rows 0 to 19, and the Syaho and Kokuho DPC coding lists with rows 0 to
' 9. Each row shows its file name in column 1, and each list has two arrays indexed by row:
' SelectKPath/RezeptKBackup, SelectSPath/RezeptSBackup, SelectDSPath/RezeptDSBackup and
' SelectDKPath/RezeptDKBackup. Every handler clears or moves the column text and both array
' entries together, so row i means the same entry in all three places. Delete handlers clear the
' selected rows and then pack the filled rows upward. Order handlers swap a selected row with its
' neighbour and move the selection along with it.
Partial Public Class Form_RezeptSetup
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Removes the selected entries from the 20-row Kokuho receipt list after asking the user to
    ''' confirm. It then closes the gaps so the remaining entries sit in rows 0 upward, keeping
    ''' their relative order.
    ''' </summary>
    Private Sub btnKokuhoListDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKokuhoListDelete.Click
        Dim idx As Integer
        Dim fCount As Integer
        Dim fF As Integer

        If lsvKokuhoList.SelectedItems.Count = 0 Then
            MsgBox("削除するレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "国保レセプトリストから削除")
            Exit Sub
        End If

        ' Only selected rows whose column 1 holds text are counted, so selecting nothing but empty
        ' rows gives the same warning as selecting nothing at all.
        fCount = 0
        For fF = 0 To lsvKokuhoList.SelectedItems.Count - 1
            If lsvKokuhoList.Items(lsvKokuhoList.SelectedIndices.Item(fF)).SubItems(1).Text <> "" Then fCount += 1
        Next

        If fCount >= 1 Then
            ' DefaultButton2 makes No the default answer, so pressing Enter on the prompt leaves
            ' the list unchanged.
            If MsgBox("国保レセプトファイルリストで選択された " & fCount & "件をリストから削除します。" & vbCrLf & "よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "国保レセプトファイルをリストから削除") = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            MsgBox("削除するレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "国保レセプトリストから削除")
            Exit Sub
        End If

        ' Each selected row loses one array entry: the path entry when it is non-empty, otherwise
        ' the backup entry. The row's column 1 text is blanked in both cases.
        For idx = lsvKokuhoList.SelectedItems.Count - 1 To 0 Step -1
            If SelectKPath(lsvKokuhoList.SelectedIndices(idx)) = "" Then
                RezeptKBackup(lsvKokuhoList.SelectedIndices(idx)) = ""
            Else
                SelectKPath(lsvKokuhoList.SelectedIndices(idx)) = ""
            End If
            lsvKokuhoList.SelectedItems(idx).SubItems(1).Text = ""
        Next

        ' Finds the first row whose column 1 is blank. The packing below starts filling from that
        ' row.
        fCount = 0
        Do While fCount <= 19 And lsvKokuhoList.Items(fCount).SubItems(1).Text <> ""
            fCount += 1
        Loop

        ' Moves each later non-empty row into the first free row, carrying its path and backup
        ' entries with it, then advances the free row. Example: rows 0-4 hold A B C D E and rows 1
        ' and 3 are deleted. The first blank row is 1. C moves from row 2 to row 1, row 3 is
        ' skipped because it is blank, and E moves from row 4 to row 2, leaving A C E in rows 0-2.
        If fCount < 19 Then
            For idx = fCount + 1 To 19
                If lsvKokuhoList.Items(idx).SubItems(1).Text <> "" Then
                    lsvKokuhoList.Items(fCount).SubItems(1).Text = lsvKokuhoList.Items(idx).SubItems(1).Text
                    lsvKokuhoList.Items(idx).SubItems(1).Text = ""

                    SelectKPath(fCount) = SelectKPath(idx)
                    SelectKPath(idx) = ""

                    RezeptKBackup(fCount) = RezeptKBackup(idx)
                    RezeptKBackup(idx) = ""

                    fCount += 1
                End If
            Next
        End If

        ' Row indices now point at different entries, so the old selection is dropped from all 20
        ' rows.
        For idx = 0 To 19
            lsvKokuhoList.Items(idx).Selected = False
        Next

    End Sub

    ''' <summary>
    ''' Moves each selected, non-empty Syaho receipt row up by one, swapping it with the row above.
    ''' Selected rows that are already touching the top, directly or through a selected row above
    ''' them, stay where they are.
    ''' </summary>
    Private Sub btnSyahoOrderUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyahoOrderUp.Click
        Dim idx As Integer
        Dim fCount As Integer
        Dim fF As Integer

        Dim TempStr(3) As String
        Dim CurIDX As Integer
        Dim NewIDX As Integer

        If lsvSyahoList.SelectedItems.Count = 0 Then
            MsgBox("順番を変えるレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "社保レセプトリストの順番変更")
            Exit Sub
        End If

        ' The move is refused only when no selected row has column 1 text. Once the loop runs,
        ' blank selected rows are skipped one by one.
        fCount = 0
        For fF = 0 To lsvSyahoList.SelectedItems.Count - 1
            If lsvSyahoList.Items(lsvSyahoList.SelectedIndices.Item(fF)).SubItems(1).Text <> "" Then fCount += 1
        Next

        If fCount = 0 Then
            MsgBox("順番を変えるレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "社保レセプトリストの順番変更")
            Exit Sub
        End If

        ' The loop goes upward through the rows, and the selection is changed inside it, so each
        ' read of SelectedIndices(idx) sees the updated selection. Example: rows 2 and 3 are
        ' selected. Row 2 swaps with row 1, making the selection {1,3}. Index 1 is then row 3,
        ' whose upper neighbour, row 2, is no longer selected, so it swaps as well, and the block
        ' ends up in rows 1-2.
        For idx = 0 To lsvSyahoList.SelectedItems.Count - 1
            ' Row 0 cannot move up. A row whose upper neighbour is selected keeps its place, which
            ' stops a selected block from swapping internally and scrambling its order.
            If lsvSyahoList.SelectedIndices(idx) >= 1 AndAlso Not lsvSyahoList.Items(lsvSyahoList.SelectedIndices(idx) - 1).Selected Then

                CurIDX = lsvSyahoList.SelectedIndices(idx)
                NewIDX = lsvSyahoList.SelectedIndices(idx) - 1

                ' Only the moving row has to be filled. The row above may be blank, in which case
                ' the swap simply exchanges the filled row with an empty one.
                If lsvSyahoList.Items(CurIDX).SubItems(1).Text <> "" Then

                    ' Saves the neighbour's text, path and backup in TempStr slots 0-2 before they
                    ' are overwritten, so the three values swap as one unit.
                    TempStr(0) = lsvSyahoList.Items(NewIDX).SubItems(1).Text
                    TempStr(1) = SelectSPath(NewIDX)
                    TempStr(2) = RezeptSBackup(NewIDX)

                    lsvSyahoList.Items(NewIDX).SubItems(1).Text = lsvSyahoList.Items(CurIDX).SubItems(1).Text
                    SelectSPath(NewIDX) = SelectSPath(CurIDX)
                    RezeptSBackup(NewIDX) = RezeptSBackup(CurIDX)

                    lsvSyahoList.Items(CurIDX).SubItems(1).Text = TempStr(0)
                    SelectSPath(CurIDX) = TempStr(1)
                    RezeptSBackup(CurIDX) = TempStr(2)

                    ' The selection follows the moved entry, so repeated clicks keep moving the
                    ' same entries.
                    lsvSyahoList.Items(NewIDX).Selected = True
                    lsvSyahoList.Items(CurIDX).Selected = False

                End If
            End If
        Next

        ' Gives keyboard focus back to the list after the button click.
        lsvSyahoList.Focus()

    End Sub

    ''' <summary>
    ''' Moves each selected Syaho receipt row down by one, swapping it with the row below. It works
    ''' from the bottom of the selection upward, so a selected block moves down as a whole.
    ''' </summary>
    Private Sub btnSyahoOrderDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyahoOrderDown.Click
        Dim idx As Integer
        Dim fCount As Integer
        Dim fF As Integer

        Dim TempStr(3) As String
        Dim CurIDX As Integer
        Dim NewIDX As Integer

        If lsvSyahoList.SelectedItems.Count = 0 Then
            MsgBox("順番を変えるレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "社保レセプトリストの順番変更")
            Exit Sub
        End If

        fCount = 0
        For fF = 0 To lsvSyahoList.SelectedItems.Count - 1
            If lsvSyahoList.Items(lsvSyahoList.SelectedIndices.Item(fF)).SubItems(1).Text <> "" Then fCount += 1
        Next

        If fCount = 0 Then
            MsgBox("順番を変えるレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "社保レセプトリストの順番変更")
            Exit Sub
        End If

        ' The loop runs downward through the selection. Example: rows 2 and 3 are selected. Row 3
        ' swaps with row 4, making the selection {2,4}. Index 0 is still row 2, whose lower
        ' neighbour, row 3, is now unselected, so it swaps too, leaving the block in rows 3-4.
        For idx = lsvSyahoList.SelectedItems.Count - 1 To 0 Step -1
            ' The limit of 18 means row 19, the last of the 20 rows, has no row below it and is
            ' not moved.
            If lsvSyahoList.SelectedIndices(idx) <= 18 AndAlso Not lsvSyahoList.Items(lsvSyahoList.SelectedIndices(idx) + 1).Selected Then

                CurIDX = lsvSyahoList.SelectedIndices(idx)
                NewIDX = lsvSyahoList.SelectedIndices(idx) + 1

                ' Only filled rows take part here. The row below must be filled, so no entry is
                ' ever moved down into the blank rows after the last file, and the filled rows
                ' stay packed at the top.
                If lsvSyahoList.Items(NewIDX).SubItems(1).Text <> "" Then

                    TempStr(0) = lsvSyahoList.Items(NewIDX).SubItems(1).Text
                    TempStr(1) = SelectSPath(NewIDX)
                    TempStr(2) = RezeptSBackup(NewIDX)

                    lsvSyahoList.Items(NewIDX).SubItems(1).Text = lsvSyahoList.Items(CurIDX).SubItems(1).Text
                    SelectSPath(NewIDX) = SelectSPath(CurIDX)
                    RezeptSBackup(NewIDX) = RezeptSBackup(CurIDX)

                    lsvSyahoList.Items(CurIDX).SubItems(1).Text = TempStr(0)
                    SelectSPath(CurIDX) = TempStr(1)
                    RezeptSBackup(CurIDX) = TempStr(2)

                    lsvSyahoList.Items(NewIDX).Selected = True
                    lsvSyahoList.Items(CurIDX).Selected = False

                End If
            End If
        Next

        lsvSyahoList.Focus()

    End Sub

    ''' <summary>
    ''' Moves selected Kokuho receipt rows up by one in the same way as the Syaho handler, swapping
    ''' the row's column text, SelectKPath and RezeptKBackup with the row above.
    ''' </summary>
    Private Sub btnKokuhoOrderUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKokuhoOrderUp.Click
        Dim idx As Integer
        Dim fCount As Integer
        Dim fF As Integer

        Dim TempStr(3) As String
        Dim CurIDX As Integer
        Dim NewIDX As Integer

        If lsvKokuhoList.SelectedItems.Count = 0 Then
            MsgBox("順番を変えるレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "国保レセプトリストの順番変更")
            Exit Sub
        End If

        fCount = 0
        For fF = 0 To lsvKokuhoList.SelectedItems.Count - 1
            If lsvKokuhoList.Items(lsvKokuhoList.SelectedIndices.Item(fF)).SubItems(1).Text <> "" Then fCount += 1
        Next

        If fCount = 0 Then
            MsgBox("順番を変えるレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "国保レセプトリストの順番変更")
            Exit Sub
        End If

        ' The loop goes upward through the selection, and each swap moves the selection to the new
        ' row, so a block of adjacent selected rows moves up together.
        For idx = 0 To lsvKokuhoList.SelectedItems.Count - 1
            If lsvKokuhoList.SelectedIndices(idx) >= 1 AndAlso Not lsvKokuhoList.Items(lsvKokuhoList.SelectedIndices(idx) - 1).Selected Then

                CurIDX = lsvKokuhoList.SelectedIndices(idx)
                NewIDX = lsvKokuhoList.SelectedIndices(idx) - 1

                ' A blank selected row is left in place, even if the count check above passed
                ' because of another selected row.
                If lsvKokuhoList.Items(CurIDX).SubItems(1).Text <> "" Then

                    TempStr(0) = lsvKokuhoList.Items(NewIDX).SubItems(1).Text
                    TempStr(1) = SelectKPath(NewIDX)
                    TempStr(2) = RezeptKBackup(NewIDX)

                    lsvKokuhoList.Items(NewIDX).SubItems(1).Text = lsvKokuhoList.Items(CurIDX).SubItems(1).Text
                    SelectKPath(NewIDX) = SelectKPath(CurIDX)
                    RezeptKBackup(NewIDX) = RezeptKBackup(CurIDX)

                    lsvKokuhoList.Items(CurIDX).SubItems(1).Text = TempStr(0)
                    SelectKPath(CurIDX) = TempStr(1)
                    RezeptKBackup(CurIDX) = TempStr(2)

                    lsvKokuhoList.Items(NewIDX).Selected = True
                    lsvKokuhoList.Items(CurIDX).Selected = False

                End If
            End If
        Next

        lsvKokuhoList.Focus()

    End Sub

    ''' <summary>
    ''' Moves selected Kokuho receipt rows down by one, swapping the row's text, SelectKPath and
    ''' RezeptKBackup with the row below.
    ''' </summary>
    Private Sub btnKokuhoOrderDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKokuhoOrderDown.Click
        Dim idx As Integer
        Dim fCount As Integer
        Dim fF As Integer

        Dim TempStr(3) As String
        Dim CurIDX As Integer
        Dim NewIDX As Integer

        If lsvKokuhoList.SelectedItems.Count = 0 Then
            MsgBox("順番を変えるレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "国保レセプトリストの順番変更")
            Exit Sub
        End If

        fCount = 0
        For fF = 0 To lsvKokuhoList.SelectedItems.Count - 1
            If lsvKokuhoList.Items(lsvKokuhoList.SelectedIndices.Item(fF)).SubItems(1).Text <> "" Then fCount += 1
        Next

        If fCount = 0 Then
            MsgBox("順番を変えるレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "国保レセプトリストの順番変更")
            Exit Sub
        End If

        ' Works from the lowest selected row upward so that each row's lower neighbour has already
        ' been vacated by the selection when it is checked.
        For idx = lsvKokuhoList.SelectedItems.Count - 1 To 0 Step -1
            ' Row 19 is the last row and is excluded. A row whose lower neighbour is selected
            ' waits until that neighbour has moved.
            If lsvKokuhoList.SelectedIndices(idx) <= 18 AndAlso Not lsvKokuhoList.Items(lsvKokuhoList.SelectedIndices(idx) + 1).Selected Then

                CurIDX = lsvKokuhoList.SelectedIndices(idx)
                NewIDX = lsvKokuhoList.SelectedIndices(idx) + 1

                ' The row below must hold a file, so filled entries never pass into the empty tail
                ' of the list.
                If lsvKokuhoList.Items(NewIDX).SubItems(1).Text <> "" Then

                    TempStr(0) = lsvKokuhoList.Items(NewIDX).SubItems(1).Text
                    TempStr(1) = SelectKPath(NewIDX)
                    TempStr(2) = RezeptKBackup(NewIDX)

                    lsvKokuhoList.Items(NewIDX).SubItems(1).Text = lsvKokuhoList.Items(CurIDX).SubItems(1).Text
                    SelectKPath(NewIDX) = SelectKPath(CurIDX)
                    RezeptKBackup(NewIDX) = RezeptKBackup(CurIDX)

                    lsvKokuhoList.Items(CurIDX).SubItems(1).Text = TempStr(0)
                    SelectKPath(CurIDX) = TempStr(1)
                    RezeptKBackup(CurIDX) = TempStr(2)

                    lsvKokuhoList.Items(NewIDX).Selected = True
                    lsvKokuhoList.Items(CurIDX).Selected = False

                End If
            End If
        Next

        lsvKokuhoList.Focus()

    End Sub

    ''' <summary>
    ''' Removes the selected entries from the 10-row Syaho DPC coding list after confirmation, then
    ''' packs the remaining entries into rows 0 upward. It uses SelectDSPath and RezeptDSBackup as
    ''' the row-indexed arrays.
    ''' </summary>
    Private Sub btnSyahoDPCListDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyahoDPCListDelete.Click
        Dim idx As Integer
        Dim fCount As Integer
        Dim fF As Integer

        If lsvSyahoDPCList.SelectedItems.Count = 0 Then
            MsgBox("削除するＤＰＣコーディングファイルが選択されていません。", MsgBoxStyle.Exclamation, "社保ＤＰＣコーディングリストから削除")
            Exit Sub
        End If

        fCount = 0
        For fF = 0 To lsvSyahoDPCList.SelectedItems.Count - 1
            If lsvSyahoDPCList.Items(lsvSyahoDPCList.SelectedIndices.Item(fF)).SubItems(1).Text <> "" Then fCount += 1
        Next

        ' No is the default answer on this prompt. The count shown in the prompt covers only
        ' selected rows that hold a file name.
        If fCount >= 1 Then
            If MsgBox("社保ＤＰＣコーディングファイルリストで選択された " & fCount & "件をリストから削除します。" & vbCrLf & "よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "社保ＤＰＣコーディングファイルをリストから削除") = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            MsgBox("削除するＤＰＣコーディングファイルが選択されていません。", MsgBoxStyle.Exclamation, "社保ＤＰＣコーディングリストから削除")
            Exit Sub
        End If

        ' Clears the path entry if it is non-empty, otherwise the backup entry, and blanks column
        ' 1 of each selected row.
        For idx = lsvSyahoDPCList.SelectedItems.Count - 1 To 0 Step -1
            If SelectDSPath(lsvSyahoDPCList.SelectedIndices(idx)) = "" Then
                RezeptDSBackup(lsvSyahoDPCList.SelectedIndices(idx)) = ""
            Else
                SelectDSPath(lsvSyahoDPCList.SelectedIndices(idx)) = ""
            End If
            lsvSyahoDPCList.SelectedItems(idx).SubItems(1).Text = ""
        Next

        fCount = 0
        ' The scan for the first blank row is bounded by the 10-row size of the DPC list, rows 0
        ' to 9.
        Do While fCount <= 9 And lsvSyahoDPCList.Items(fCount).SubItems(1).Text <> ""
            fCount += 1
        Loop

        ' Example: rows 0-2 hold P Q R and row 0 is deleted. The first blank row is 0. Q moves to
        ' row 0 and R to row 1, with their path and backup entries moving alongside them.
        If fCount < 9 Then
            For idx = fCount + 1 To 9
                If lsvSyahoDPCList.Items(idx).SubItems(1).Text <> "" Then
                    lsvSyahoDPCList.Items(fCount).SubItems(1).Text = lsvSyahoDPCList.Items(idx).SubItems(1).Text
                    lsvSyahoDPCList.Items(idx).SubItems(1).Text = ""

                    SelectDSPath(fCount) = SelectDSPath(idx)
                    SelectDSPath(idx) = ""

                    RezeptDSBackup(fCount) = RezeptDSBackup(idx)
                    RezeptDSBackup(idx) = ""

                    fCount += 1
                End If
            Next
        End If

        ' Clears the selection on all ten rows, because after packing the same index may hold a
        ' different entry.
        For idx = 0 To 9
            lsvSyahoDPCList.Items(idx).Selected = False
        Next

    End Sub

    ''' <summary>
    ''' Removes the selected entries from the 10-row Kokuho DPC coding list after confirmation. It
    ''' blanks the selected rows, then packs the rest upward, moving column 1, SelectDKPath and
    ''' RezeptDKBackup together.
    ''' </summary>
    Private Sub btnKokuhoDPCListDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKokuhoDPCListDelete.Click
        Dim idx As Integer
        Dim fCount As Integer
        Dim fF As Integer

        If lsvKokuhoDPCList.SelectedItems.Count = 0 Then
            MsgBox("削除するＤＰＣコーディングファイルが選択されていません。", MsgBoxStyle.Exclamation, "国保ＤＰＣコーディングリストから削除")
            Exit Sub
        End If

        fCount = 0
        For fF = 0 To lsvKokuhoDPCList.SelectedItems.Count - 1
            If lsvKokuhoDPCList.Items(lsvKokuhoDPCList.SelectedIndices.Item(fF)).SubItems(1).Text <> "" Then fCount += 1
        Next

        If fCount >= 1 Then
            If MsgBox("国保ＤＰＣコーディングファイルリストで選択された " & fCount & "件をリストから削除します。" & vbCrLf & "よろしいですか？", MsgBoxStyle.YesNo Or MsgBoxStyle.Question Or MsgBoxStyle.DefaultButton2, "国保ＤＰＣコーディングファイルをリストから削除") = MsgBoxResult.No Then
                Exit Sub
            End If
        Else
            MsgBox("削除するＤＰＣコーディングファイルが選択されていません。", MsgBoxStyle.Exclamation, "国保ＤＰＣコーディングリストから削除")
            Exit Sub
        End If

        For idx = lsvKokuhoDPCList.SelectedItems.Count - 1 To 0 Step -1
            ' As in the other delete handlers, a non-empty path entry is the one cleared; the
            ' backup entry is cleared only when the path entry is already blank.
            If SelectDKPath(lsvKokuhoDPCList.SelectedIndices(idx)) = "" Then
                RezeptDKBackup(lsvKokuhoDPCList.SelectedIndices(idx)) = ""
            Else
                SelectDKPath(lsvKokuhoDPCList.SelectedIndices(idx)) = ""
            End If
            lsvKokuhoDPCList.SelectedItems(idx).SubItems(1).Text = ""
        Next

        fCount = 0
        Do While fCount <= 9 And lsvKokuhoDPCList.Items(fCount).SubItems(1).Text <> ""
            fCount += 1
        Loop

        ' Each later filled row is moved into the current first free row, which then advances by
        ' one, so the order of the surviving entries is kept.
        If fCount < 9 Then
            For idx = fCount + 1 To 9
                If lsvKokuhoDPCList.Items(idx).SubItems(1).Text <> "" Then
                    lsvKokuhoDPCList.Items(fCount).SubItems(1).Text = lsvKokuhoDPCList.Items(idx).SubItems(1).Text
                    lsvKokuhoDPCList.Items(idx).SubItems(1).Text = ""

                    SelectDKPath(fCount) = SelectDKPath(idx)
                    SelectDKPath(idx) = ""

                    RezeptDKBackup(fCount) = RezeptDKBackup(idx)
                    RezeptDKBackup(idx) = ""

                    fCount += 1
                End If
            Next
        End If

        ' Clears the selection on rows 0-9.
        For idx = 0 To 9
            lsvKokuhoDPCList.Items(idx).Selected = False
        Next

    End Sub

    ''' <summary>
    ''' Moves each selected, non-empty Syaho DPC row up one place by swapping the column text,
    ''' SelectDSPath and RezeptDSBackup with the row above. The selection moves along with each
    ''' swap.
    ''' </summary>
    Private Sub btnSyahoDPCOrderUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyahoDPCOrderUp.Click
        Dim idx As Integer
        Dim fCount As Integer
        Dim fF As Integer

        Dim TempStr(3) As String
        Dim CurIDX As Integer
        Dim NewIDX As Integer

        If lsvSyahoDPCList.SelectedItems.Count = 0 Then
            MsgBox("順番を変えるＤＰＣコーディングファイルが選択されていません。", MsgBoxStyle.Exclamation, "社保ＤＰＣコーディングリストの順番変更")
            Exit Sub
        End If

        fCount = 0
        For fF = 0 To lsvSyahoDPCList.SelectedItems.Count - 1
            If lsvSyahoDPCList.Items(lsvSyahoDPCList.SelectedIndices.Item(fF)).SubItems(1).Text <> "" Then fCount += 1
        Next

        If fCount = 0 Then
            MsgBox("順番を変えるＤＰＣコーディングファイルが選択されていません。", MsgBoxStyle.Exclamation, "社保ＤＰＣコーディングリストの順番変更")
            Exit Sub
        End If

        For idx = 0 To lsvSyahoDPCList.SelectedItems.Count - 1
            ' Row 0 and rows directly below another selected row are not moved. Because the loop
            ' runs upward, a selected block moves up one row at a time as a unit.
            If lsvSyahoDPCList.SelectedIndices(idx) >= 1 AndAlso Not lsvSyahoDPCList.Items(lsvSyahoDPCList.SelectedIndices(idx) - 1).Selected Then

                CurIDX = lsvSyahoDPCList.SelectedIndices(idx)
                NewIDX = lsvSyahoDPCList.SelectedIndices(idx) - 1

                If lsvSyahoDPCList.Items(CurIDX).SubItems(1).Text <> "" Then

                    TempStr(0) = lsvSyahoDPCList.Items(NewIDX).SubItems(1).Text
                    TempStr(1) = SelectDSPath(NewIDX)
                    TempStr(2) = RezeptDSBackup(NewIDX)

                    lsvSyahoDPCList.Items(NewIDX).SubItems(1).Text = lsvSyahoDPCList.Items(CurIDX).SubItems(1).Text
                    SelectDSPath(NewIDX) = SelectDSPath(CurIDX)
                    RezeptDSBackup(NewIDX) = RezeptDSBackup(CurIDX)

                    lsvSyahoDPCList.Items(CurIDX).SubItems(1).Text = TempStr(0)
                    SelectDSPath(CurIDX) = TempStr(1)
                    RezeptDSBackup(CurIDX) = TempStr(2)

                    lsvSyahoDPCList.Items(NewIDX).Selected = True
                    lsvSyahoDPCList.Items(CurIDX).Selected = False

                End If
            End If
        Next

        lsvSyahoDPCList.Focus()

    End Sub

    ''' <summary>
    ''' Moves selected Syaho DPC rows down one place, swapping with the filled row below. The
    ''' selection follows each moved entry.
    ''' </summary>
    Private Sub btnSyahoDPCOrderDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSyahoDPCOrderDown.Click
        Dim idx As Integer
        Dim fCount As Integer
        Dim fF As Integer

        Dim TempStr(3) As String
        Dim CurIDX As Integer
        Dim NewIDX As Integer

        If lsvSyahoDPCList.SelectedItems.Count = 0 Then
            MsgBox("順番を変えるＤＰＣコーディングファイルが選択されていません。", MsgBoxStyle.Exclamation, "社保ＤＰＣコーディングリストの順番変更")
            Exit Sub
        End If

        fCount = 0
        For fF = 0 To lsvSyahoDPCList.SelectedItems.Count - 1
            If lsvSyahoDPCList.Items(lsvSyahoDPCList.SelectedIndices.Item(fF)).SubItems(1).Text <> "" Then fCount += 1
        Next

        If fCount = 0 Then
            MsgBox("順番を変えるＤＰＣコーディングファイルが選択されていません。", MsgBoxStyle.Exclamation, "社保ＤＰＣコーディングリストの順番変更")
            Exit Sub
        End If

        ' Runs from the lowest selected row upward, so a block of adjacent selected rows shifts
        ' down together.
        For idx = lsvSyahoDPCList.SelectedItems.Count - 1 To 0 Step -1
            ' The limit of 8 reflects the 10-row DPC list: row 9 has no row below it.
            If lsvSyahoDPCList.SelectedIndices(idx) <= 8 AndAlso Not lsvSyahoDPCList.Items(lsvSyahoDPCList.SelectedIndices(idx) + 1).Selected Then

                CurIDX = lsvSyahoDPCList.SelectedIndices(idx)
                NewIDX = lsvSyahoDPCList.SelectedIndices(idx) + 1

                ' Moving down requires a filled row below, which keeps the filled entries
                ' contiguous from row 0.
                If lsvSyahoDPCList.Items(NewIDX).SubItems(1).Text <> "" Then

                    TempStr(0) = lsvSyahoDPCList.Items(NewIDX).SubItems(1).Text
                    TempStr(1) = SelectDSPath(NewIDX)
                    TempStr(2) = RezeptDSBackup(NewIDX)

                    lsvSyahoDPCList.Items(NewIDX).SubItems(1).Text = lsvSyahoDPCList.Items(CurIDX).SubItems(1).Text
                    SelectDSPath(NewIDX) = SelectDSPath(CurIDX)
                    RezeptDSBackup(NewIDX) = RezeptDSBackup(CurIDX)

                    lsvSyahoDPCList.Items(CurIDX).SubItems(1).Text = TempStr(0)
                    SelectDSPath(CurIDX) = TempStr(1)
                    RezeptDSBackup(CurIDX) = TempStr(2)

                    lsvSyahoDPCList.Items(NewIDX).Selected = True
                    lsvSyahoDPCList.Items(CurIDX).Selected = False

                End If
            End If
        Next

        lsvSyahoDPCList.Focus()

    End Sub

    ''' <summary>
    ''' Moves selected Kokuho DPC rows up one place, swapping column 1, SelectDKPath and
    ''' RezeptDKBackup with the row above. Each moved row becomes selected in its new position.
    ''' </summary>
    Private Sub btnKokuhoDPCOrderUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKokuhoDPCOrderUp.Click
        Dim idx As Integer
        Dim fCount As Integer
        Dim fF As Integer

        Dim TempStr(3) As String
        Dim CurIDX As Integer
        Dim NewIDX As Integer

        If lsvKokuhoDPCList.SelectedItems.Count = 0 Then
            MsgBox("順番を変えるＤＰＣコーディングファイルが選択されていません。", MsgBoxStyle.Exclamation, "国保ＤＰＣコーディングリストの順番変更")
            Exit Sub
        End If

        fCount = 0
        For fF = 0 To lsvKokuhoDPCList.SelectedItems.Count - 1
            If lsvKokuhoDPCList.Items(lsvKokuhoDPCList.SelectedIndices.Item(fF)).SubItems(1).Text <> "" Then fCount += 1
        Next

        If fCount = 0 Then
            MsgBox("順番を変えるＤＰＣコーディングファイルが選択されていません。", MsgBoxStyle.Exclamation, "国保ＤＰＣコーディングリストの順番変更")
            Exit Sub
        End If

        For idx = 0 To lsvKokuhoDPCList.SelectedItems.Count - 1
            If lsvKokuhoDPCList.SelectedIndices(idx) >= 1 AndAlso Not lsvKokuhoDPCList.Items(lsvKokuhoDPCList.SelectedIndices(idx) - 1).Selected Then

                CurIDX = lsvKokuhoDPCList.SelectedIndices(idx)
                NewIDX = lsvKokuhoDPCList.SelectedIndices(idx) - 1

                ' Only filled rows move, but they may swap with a blank row above.
                If lsvKokuhoDPCList.Items(CurIDX).SubItems(1).Text <> "" Then

                    TempStr(0) = lsvKokuhoDPCList.Items(NewIDX).SubItems(1).Text
                    TempStr(1) = SelectDKPath(NewIDX)
                    TempStr(2) = RezeptDKBackup(NewIDX)

                    lsvKokuhoDPCList.Items(NewIDX).SubItems(1).Text = lsvKokuhoDPCList.Items(CurIDX).SubItems(1).Text
                    SelectDKPath(NewIDX) = SelectDKPath(CurIDX)
                    RezeptDKBackup(NewIDX) = RezeptDKBackup(CurIDX)

                    lsvKokuhoDPCList.Items(CurIDX).SubItems(1).Text = TempStr(0)
                    SelectDKPath(CurIDX) = TempStr(1)
                    RezeptDKBackup(CurIDX) = TempStr(2)

                    ' Moving the selection to the new row keeps later passes through the loop, and
                    ' repeated clicks, working on the same entries.
                    lsvKokuhoDPCList.Items(NewIDX).Selected = True
                    lsvKokuhoDPCList.Items(CurIDX).Selected = False

                End If
            End If
        Next

        lsvKokuhoDPCList.Focus()

    End Sub

End Class
