Partial Public Class Form_RezeptFilter
    Inherits System.Windows.Forms.Form

#Region "数量条件のイベントハンドラ"
    ''' <summary>
    ''' Enter in any control of condition group 1 registers that group. Each handler lists only its
    ''' own group's controls, so a control added to a group must be added here too, and the button
    ''' number must match the group.
    ''' </summary>
    Private Sub SuuryoJoken1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRyoHantei1.KeyPress, txtSouRyo1.KeyPress, chkExceedDay1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnRegist1.PerformClick()
        End If
    End Sub
    Private Sub SuuryoJoken2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRyoHantei2.KeyPress, txtSouRyo2.KeyPress, txtSuu2.KeyPress, txtRyo2.KeyPress, chkExceedDay2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnRegist2.PerformClick()
        End If
    End Sub
    Private Sub SuuryoJoken3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRyoHantei3.KeyPress, txtSouRyo3.KeyPress, txtSuu3.KeyPress, txtRyo3.KeyPress, chkExceedDay3.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnRegist3.PerformClick()
        End If
    End Sub
    Private Sub SuuryoJoken4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRyoHantei4.KeyPress, txtSouRyo4.KeyPress, txtSuu4.KeyPress, txtRyo4.KeyPress, chkExceedDay4.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnRegist4.PerformClick()
        End If
    End Sub
    Private Sub SuuryoJoken5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbRyoHantei5.KeyPress, txtSouRyo5.KeyPress, txtSuu5.KeyPress, txtRyo5.KeyPress, chkExceedDay5.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnRegist5.PerformClick()
        End If
    End Sub
#End Region

#Region "フィルタリストのコンテキストメニューイベント"
    Private Sub btnClearInput_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClearInput.Click
        ' Clears only these four inputs. The department checks and the filter list are left as
        ' they are.
        txtReCode.Text = ""
        txtKubun.Text = ""
        txtLimitStr.Text = ""
        txtTensu.Text = ""
    End Sub
    Private Sub btnKaAllSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaAllSelect.Click
        Dim i As Integer
        ' An empty list skips the loop. SetItemChecked raises ItemCheck once per item.
        For i = 0 To clbKa.Items.Count - 1
            clbKa.SetItemChecked(i, True)
        Next
    End Sub
    Private Sub btnKaAllRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKaAllRelease.Click
        Dim i As Integer
        For i = 0 To clbKa.Items.Count - 1
            clbKa.SetItemChecked(i, False)
        Next
    End Sub
    Private Sub cmnuListCodeCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuListCodeCopy.Click
        ' Rejects both zero and several selected entries, so SelectedItems(0) below always exists.
        If lsvSelectList.SelectedItems.Count <> 1 Then
            MsgBox("コードコピーは１つ選択されている状態でのみ有効です。", MsgBoxStyle.Information, "コードコピー")
            Exit Sub
        End If

        ' Column 1 holds the code. The row needs at least two columns. True keeps the text on the
        ' clipboard after the application exits.
        Clipboard.SetDataObject(lsvSelectList.SelectedItems(0).SubItems(1).Text, True)
    End Sub
    Private Sub cmnuListContentsCopy_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmnuListContentsCopy.Click
        If lsvSelectList.SelectedItems.Count <> 1 Then
            MsgBox("内容コピーは１つ選択されている状態でのみ有効です。", MsgBoxStyle.Information, "内容コピー")
            Exit Sub
        End If

        ' Column 3 holds the content, so every row must have at least four columns or this throws.
        Clipboard.SetDataObject(lsvSelectList.SelectedItems(0).SubItems(3).Text, True)
    End Sub
#End Region

    ''' <summary>
    ''' Same as the clbKa handlers, applied to the second department list.
    ''' </summary>
    Private Sub btnKa2AllSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKa2AllSelect.Click
        Dim i As Integer
        For i = 0 To clbKa2.Items.Count - 1
            clbKa2.SetItemChecked(i, True)
        Next
    End Sub

    Private Sub btnKa2AllRelease_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnKa2AllRelease.Click
        Dim i As Integer
        For i = 0 To clbKa2.Items.Count - 1
            clbKa2.SetItemChecked(i, False)
        Next
    End Sub

End Class
