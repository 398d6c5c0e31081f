' Fills the receipt list view from one of eight form-level two-dimensional string arrays, chosen
' by three pairs of radio buttons. The list is rebuilt whenever any of those buttons is clicked.
' RezeptListDisp clears the list view and recreates a year-month column plus twenty numbered
' columns. It then turns column 0 of each array row into a year/month label and copies the
' remaining cells as sub-items. The arrays must already hold data when a button is clicked, or the
' list stays empty.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic

Partial Public Class Form_RezeptSetup
	Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Works in three stages: reset the headers, copy rows from the selected array, then auto-size
    ''' every column. If rdiRezept is checked, one of the first four arrays is used with 20
    ''' sub-items per row; otherwise a D-suffixed array is used with 10 sub-items. Within each
    ''' group, rdiRezeptListTenken checked picks a Tenken array over a Seikyu one, and
    ''' rdiRezeptListSyaho checked picks the S array over the K array. Only the Checked state of
    ''' these three buttons is read.
    ''' </summary>
    Private Sub RezeptListDisp()
        Dim kaisuu As Integer
        Dim itemK As System.Windows.Forms.ListViewItem
        Dim colHeader As System.Windows.Forms.ColumnHeader
        Dim i, k As Integer

        Dim w_strShinryoYM As String
        ' ListView.Clear removes columns as well as items, so all 21 headers are added again on
        ' every call. Sorting is set to Descending before any item is added, so each Items.Add
        ' places its row by comparing item text, and later year-month labels come first in text
        ' order.
        With lsvRezeptList
            '一覧クリア
            .Clear()

            '並び順は降順
            .Sorting = System.Windows.Forms.SortOrder.Descending

            'リストヘッダ作成
            .Columns.Add("診療年月", 98, System.Windows.Forms.HorizontalAlignment.Left) '診療年月


            'ヘッダー作成
            For i = 1 To 20
                ' ZeroStr(i, 2, 0) supplies the header text for i from 1 to 20. The 100-pixel
                ' width only lasts until the auto-size loop at the end of this method.
                .Columns.Add(ZeroStr(i, 2, 0), 100, System.Windows.Forms.HorizontalAlignment.Left) '○枚目
            Next i
        End With

        '一覧表示
        If rdiRezept.Checked Then
            '請求レセ
            If rdiRezeptListTenken.Checked Then
                '店頭レセプト
                If rdiRezeptListSyaho.Checked Then
                    '社保
                    '点検用リスト
                    If TenkenRezeptS(0, 0) <> "" Then
                        ' The guard above tests only row 0, so an empty code in that cell hides
                        ' the whole array even if later rows hold data. UBound without a dimension
                        ' argument returns the upper bound of the row dimension, and the loop
                        ' stops one short of it. For example, rows 0 to 12 give UBound 12, so rows
                        ' 0 to 11 are listed and row 12 is not.
                        For kaisuu = 0 To UBound(TenkenRezeptS) - 1
                            ' Column 0 is read as a code: character 1 selects the year offset,
                            ' characters 2 and 3 are a two-digit year number, and characters 4 and
                            ' 5 are a month. CInt throws if either pair is missing or not numeric,
                            ' which aborts the rest of the list build.
                            If Mid(TenkenRezeptS(kaisuu, 0), 1, 1) = "5" Then
                                ' With a leading "5", numbers 31 and above still get 1988 added,
                                ' while lower numbers get 2018. So "53104" gives 31 + 1988 = 2019,
                                ' and "50210" gives 2 + 2018 = 2020. A code such as "43104", with
                                ' any other leading character, gives 31 + 1988 = 2019.
                                If CInt(Mid(TenkenRezeptS(kaisuu, 0), 2, 2)) >= 31 Then
                                    w_strShinryoYM = CStr(CInt(Mid(TenkenRezeptS(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(TenkenRezeptS(kaisuu, 0), 4, 2)), 2, 0, False)
                                Else
                                    w_strShinryoYM = CStr(CInt(Mid(TenkenRezeptS(kaisuu, 0), 2, 2)) + 2018) & "/" & SpaceStr(CInt(Mid(TenkenRezeptS(kaisuu, 0), 4, 2)), 2, 0, False)
                                End If
                            Else
                                w_strShinryoYM = CStr(CInt(Mid(TenkenRezeptS(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(TenkenRezeptS(kaisuu, 0), 4, 2)), 2, 0, False)
                            End If
                            ' The label becomes the item text and therefore the sort key and first
                            ' column. For "53104" it is "2019/" followed by SpaceStr's rendering
                            ' of month 4.
                            itemK = lsvRezeptList.Items.Add(w_strShinryoYM)
                            ' Sub-items are appended left to right, so array column k lands under
                            ' numbered header k.
                            For k = 1 To 20
                                itemK.SubItems.Add(TenkenRezeptS(kaisuu, k))
                            Next k
                        Next kaisuu
                    End If
                Else
                    '国保
                    '点検用リスト
                    If TenkenRezeptK(0, 0) <> "" Then
                        ' The same year conversion and 20-cell copy as the 社保 branch, applied to
                        ' TenkenRezeptK.
                        For kaisuu = 0 To UBound(TenkenRezeptK) - 1
                            If Mid(TenkenRezeptK(kaisuu, 0), 1, 1) = "5" Then
                                If CInt(Mid(TenkenRezeptK(kaisuu, 0), 2, 2)) >= 31 Then
                                    w_strShinryoYM = CStr(CInt(Mid(TenkenRezeptK(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(TenkenRezeptK(kaisuu, 0), 4, 2)), 2, 0, False)
                                Else
                                    w_strShinryoYM = CStr(CInt(Mid(TenkenRezeptK(kaisuu, 0), 2, 2)) + 2018) & "/" & SpaceStr(CInt(Mid(TenkenRezeptK(kaisuu, 0), 4, 2)), 2, 0, False)
                                End If
                            Else
                                w_strShinryoYM = CStr(CInt(Mid(TenkenRezeptK(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(TenkenRezeptK(kaisuu, 0), 4, 2)), 2, 0, False)
                            End If
                            itemK = lsvRezeptList.Items.Add(w_strShinryoYM)
                            For k = 1 To 20
                                itemK.SubItems.Add(TenkenRezeptK(kaisuu, k))
                            Next k
                        Next kaisuu
                    End If
                End If
            Else
                '請求レセプト
                If rdiRezeptListSyaho.Checked Then
                    '社保
                    If SeikyuRezeptS(0, 0) <> "" Then
                        ' The same conversion and 20-cell copy, applied to SeikyuRezeptS,
                        ' including the rule that its last row index is not listed.
                        For kaisuu = 0 To UBound(SeikyuRezeptS) - 1
                            If Mid(SeikyuRezeptS(kaisuu, 0), 1, 1) = "5" Then
                                If CInt(Mid(SeikyuRezeptS(kaisuu, 0), 2, 2)) >= 31 Then
                                    w_strShinryoYM = CStr(CInt(Mid(SeikyuRezeptS(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(SeikyuRezeptS(kaisuu, 0), 4, 2)), 2, 0, False)
                                Else
                                    w_strShinryoYM = CStr(CInt(Mid(SeikyuRezeptS(kaisuu, 0), 2, 2)) + 2018) & "/" & SpaceStr(CInt(Mid(SeikyuRezeptS(kaisuu, 0), 4, 2)), 2, 0, False)
                                End If
                            Else
                                w_strShinryoYM = CStr(CInt(Mid(SeikyuRezeptS(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(SeikyuRezeptS(kaisuu, 0), 4, 2)), 2, 0, False)
                            End If
                            itemK = lsvRezeptList.Items.Add(w_strShinryoYM)
                            For k = 1 To 20
                                itemK.SubItems.Add(SeikyuRezeptS(kaisuu, k))
                            Next k
                        Next kaisuu
                    End If
                Else
                    '国保
                    If SeikyuRezeptK(0, 0) <> "" Then
                        ' The same conversion and 20-cell copy, applied to SeikyuRezeptK.
                        For kaisuu = 0 To UBound(SeikyuRezeptK) - 1
                            If Mid(SeikyuRezeptK(kaisuu, 0), 1, 1) = "5" Then
                                If CInt(Mid(SeikyuRezeptK(kaisuu, 0), 2, 2)) >= 31 Then
                                    w_strShinryoYM = CStr(CInt(Mid(SeikyuRezeptK(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(SeikyuRezeptK(kaisuu, 0), 4, 2)), 2, 0, False)
                                Else
                                    w_strShinryoYM = CStr(CInt(Mid(SeikyuRezeptK(kaisuu, 0), 2, 2)) + 2018) & "/" & SpaceStr(CInt(Mid(SeikyuRezeptK(kaisuu, 0), 4, 2)), 2, 0, False)
                                End If
                            Else
                                w_strShinryoYM = CStr(CInt(Mid(SeikyuRezeptK(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(SeikyuRezeptK(kaisuu, 0), 4, 2)), 2, 0, False)
                            End If
                            itemK = lsvRezeptList.Items.Add(w_strShinryoYM)
                            For k = 1 To 20
                                itemK.SubItems.Add(SeikyuRezeptK(kaisuu, k))
                            Next k
                        Next kaisuu
                    End If
                End If
            End If
        Else
            '電子請求レセ
            If rdiRezeptListTenken.Checked Then
                '店頭レセプト
                If rdiRezeptListSyaho.Checked Then
                    '社保
                    '点検用リスト
                    If TenkenRezeptDS(0, 0) <> "" Then
                        ' The electronic-claim arrays use the identical code layout and year
                        ' offsets, so the same labels result. For example, "50210" still shows as
                        ' 2020.
                        For kaisuu = 0 To UBound(TenkenRezeptDS) - 1
                            If Mid(TenkenRezeptDS(kaisuu, 0), 1, 1) = "5" Then
                                If CInt(Mid(TenkenRezeptDS(kaisuu, 0), 2, 2)) >= 31 Then
                                    w_strShinryoYM = CStr(CInt(Mid(TenkenRezeptDS(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(TenkenRezeptDS(kaisuu, 0), 4, 2)), 2, 0, False)
                                Else
                                    w_strShinryoYM = CStr(CInt(Mid(TenkenRezeptDS(kaisuu, 0), 2, 2)) + 2018) & "/" & SpaceStr(CInt(Mid(TenkenRezeptDS(kaisuu, 0), 4, 2)), 2, 0, False)
                                End If
                            Else
                                w_strShinryoYM = CStr(CInt(Mid(TenkenRezeptDS(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(TenkenRezeptDS(kaisuu, 0), 4, 2)), 2, 0, False)
                            End If
                            itemK = lsvRezeptList.Items.Add(w_strShinryoYM)
                            ' Only ten sub-items are copied here, so columns 11 to 20 stay blank
                            ' for these rows even though their headers are still created.
                            For k = 1 To 10
                                itemK.SubItems.Add(TenkenRezeptDS(kaisuu, k))
                            Next k
                        Next kaisuu
                    End If
                Else
                    '国保
                    '点検用リスト
                    If TenkenRezeptDK(0, 0) <> "" Then
                        ' The same conversion applied to TenkenRezeptDK, again with ten cells per
                        ' row.
                        For kaisuu = 0 To UBound(TenkenRezeptDK) - 1
                            If Mid(TenkenRezeptDK(kaisuu, 0), 1, 1) = "5" Then
                                If CInt(Mid(TenkenRezeptDK(kaisuu, 0), 2, 2)) >= 31 Then
                                    w_strShinryoYM = CStr(CInt(Mid(TenkenRezeptDK(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(TenkenRezeptDK(kaisuu, 0), 4, 2)), 2, 0, False)
                                Else
                                    w_strShinryoYM = CStr(CInt(Mid(TenkenRezeptDK(kaisuu, 0), 2, 2)) + 2018) & "/" & SpaceStr(CInt(Mid(TenkenRezeptDK(kaisuu, 0), 4, 2)), 2, 0, False)
                                End If
                            Else
                                w_strShinryoYM = CStr(CInt(Mid(TenkenRezeptDK(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(TenkenRezeptDK(kaisuu, 0), 4, 2)), 2, 0, False)
                            End If
                            itemK = lsvRezeptList.Items.Add(w_strShinryoYM)
                            For k = 1 To 10
                                itemK.SubItems.Add(TenkenRezeptDK(kaisuu, k))
                            Next k
                        Next kaisuu
                    End If
                End If
            Else
                '請求レセプト
                If rdiRezeptListSyaho.Checked Then
                    '社保
                    If SeikyuRezeptDS(0, 0) <> "" Then
                        ' The same conversion applied to SeikyuRezeptDS. An empty code at row 0
                        ' again skips the whole array.
                        For kaisuu = 0 To UBound(SeikyuRezeptDS) - 1
                            If Mid(SeikyuRezeptDS(kaisuu, 0), 1, 1) = "5" Then
                                If CInt(Mid(SeikyuRezeptDS(kaisuu, 0), 2, 2)) >= 31 Then
                                    w_strShinryoYM = CStr(CInt(Mid(SeikyuRezeptDS(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(SeikyuRezeptDS(kaisuu, 0), 4, 2)), 2, 0, False)
                                Else
                                    w_strShinryoYM = CStr(CInt(Mid(SeikyuRezeptDS(kaisuu, 0), 2, 2)) + 2018) & "/" & SpaceStr(CInt(Mid(SeikyuRezeptDS(kaisuu, 0), 4, 2)), 2, 0, False)
                                End If
                            Else
                                w_strShinryoYM = CStr(CInt(Mid(SeikyuRezeptDS(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(SeikyuRezeptDS(kaisuu, 0), 4, 2)), 2, 0, False)
                            End If
                            itemK = lsvRezeptList.Items.Add(w_strShinryoYM)

                            ' Ten cells per row, matching the other electronic-claim branches;
                            ' array columns above 10 are never read.
                            For k = 1 To 10
                                itemK.SubItems.Add(SeikyuRezeptDS(kaisuu, k))
                            Next k
                        Next kaisuu
                    End If
                Else
                    '国保
                    If SeikyuRezeptDK(0, 0) <> "" Then
                        ' The same conversion applied to SeikyuRezeptDK, the array used when
                        ' neither rdiRezept, rdiRezeptListTenken nor rdiRezeptListSyaho is
                        ' checked.
                        For kaisuu = 0 To UBound(SeikyuRezeptDK) - 1
                            If Mid(SeikyuRezeptDK(kaisuu, 0), 1, 1) = "5" Then
                                If CInt(Mid(SeikyuRezeptDK(kaisuu, 0), 2, 2)) >= 31 Then
                                    w_strShinryoYM = CStr(CInt(Mid(SeikyuRezeptDK(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(SeikyuRezeptDK(kaisuu, 0), 4, 2)), 2, 0, False)
                                Else
                                    w_strShinryoYM = CStr(CInt(Mid(SeikyuRezeptDK(kaisuu, 0), 2, 2)) + 2018) & "/" & SpaceStr(CInt(Mid(SeikyuRezeptDK(kaisuu, 0), 4, 2)), 2, 0, False)
                                End If
                            Else
                                w_strShinryoYM = CStr(CInt(Mid(SeikyuRezeptDK(kaisuu, 0), 2, 2)) + 1988) & "/" & SpaceStr(CInt(Mid(SeikyuRezeptDK(kaisuu, 0), 4, 2)), 2, 0, False)
                            End If
                            itemK = lsvRezeptList.Items.Add(w_strShinryoYM)
                            ' Cells 1 to 10 fill the first ten numbered columns in order.
                            For k = 1 To 10
                                itemK.SubItems.Add(SeikyuRezeptDK(kaisuu, k))
                            Next k
                        Next kaisuu
                    End If
                End If
            End If
        End If
        'バックグラウンドで列幅自動調整（一覧を一度選択しない、列幅が広がる
        k = 0
        ' A width of -2 makes the ListView size each column to the wider of its header text and
        ' its contents. The 98 and 100 pixel widths set above therefore apply only until this loop
        ' runs. Columns with no data shrink to fit their header text.
        For Each colHeader In lsvRezeptList.Columns
            ' 列幅自動調整
            colHeader.Width = -2
            k = k + 1
        Next colHeader

    End Sub

    '一覧の区分切り替え
    Private Sub rdiRezeptList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rdiRezept.Click, rdiCoding.Click, rdiRezeptListTenken.Click, rdiRezeptListSeikyu.Click, rdiRezeptListSyaho.Click, rdiRezeptListKokuho.Click
        ' Six radio buttons share this handler, and every click rebuilds the whole list from
        ' scratch, including a click on a button that was already checked. Because the list is
        ' rebuilt rather than filtered, any selection in the list view is lost after each click.
        RezeptListDisp()
    End Sub
End Class
