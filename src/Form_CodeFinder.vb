Option Strict Off
Option Explicit On

''' <summary>
''' Finds codes and names in the master tables loaded now (the ones the shown claim's month chose).
''' Each menu click opens another, non-modal, so several can be open at once.
''' </summary>
Public Class Form_CodeFinder

    Private Sub Form_CodeFinder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        cmbMaster.SelectedIndex = 0
    End Sub

    ''' <summary>
    ''' A row matches when its code starts with the (half-width) text, or its name or kana name
    ''' holds the text, compared as the text search (mnuFindSearch_Click) compares: lower case,
    ''' full width, katakana, "ー" as "－". Every table's columns 0, 1 and 2 are code, name and kana.
    ''' </summary>
    Private Sub btnFind_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFind.Click
        Dim FindStr As String = Trim(txtFind.Text)
        ' An empty text ends the search, as in the text search.
        If FindStr = "" Then Exit Sub

        Dim MstData(,) As String
        Select Case cmbMaster.SelectedIndex
            Case 0 : MstData = MstSData
            Case 1 : MstData = MstYData
            Case 2 : MstData = MstTData
            Case 3 : MstData = MstCData
            Case 4 : MstData = MstBData
            Case 5 : MstData = MstZData
            Case Else : MstData = MstKData
        End Select

        lsvCode.Items.Clear()
        ' Until a claim is shown no table is read, and the arrays keep their first (1, 1) size.
        If UBound(MstData, 2) < 2 Then
            lblFindKensu.Text = "基本マスタが読み込まれていません。レセプトを表示してから検索してください。"
            Exit Sub
        End If

        Dim FindCode As String = StrConv(FindStr, VbStrConv.Narrow)
        Dim FindName As String = Replace(StrConv(FindStr, vbLowerCase + vbWide + vbKatakana), "ー", "－")
        Dim i As Integer
        Me.Cursor = Cursors.WaitCursor
        lsvCode.BeginUpdate()
        For i = 0 To UBound(MstData)
            If InStr(MstData(i, 0), FindCode) = 1 OrElse _
                InStr(Replace(StrConv(MstData(i, 1), vbLowerCase + vbWide + vbKatakana), "ー", "－"), FindName) >= 1 OrElse _
                InStr(Replace(StrConv(MstData(i, 2), vbLowerCase + vbWide + vbKatakana), "ー", "－"), FindName) >= 1 Then
                Dim LvItem As New ListViewItem(MstData(i, 0))
                LvItem.SubItems.Add(MstData(i, 1))
                LvItem.SubItems.Add(MstData(i, 2))
                lsvCode.Items.Add(LvItem)
            End If
        Next
        lsvCode.EndUpdate()
        Me.Cursor = Cursors.Default

        If lsvCode.Items.Count = 0 Then
            lblFindKensu.Text = "該当するコードは見つかりませんでした。"
        Else
            lblFindKensu.Text = CStr(lsvCode.Items.Count) & "件見つかりました。"
        End If
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
