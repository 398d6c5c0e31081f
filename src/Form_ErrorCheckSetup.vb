''' <summary>
''' Edits the error-check settings of ModuleMain. The controls are the working copy; the settings
''' change only when OK is pressed, which also sets CheckFlag so the caller shows the claim again
''' with the checks.
''' </summary>
Public Class Form_ErrorCheckSetup

    '------------------------------------------------------------------------------------------------------------------------
    'フォームロード
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub Form_ErrorCheckSetup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Each 0/1 setting is shown as a check box, and any stored value other than 1 opens
        ' unchecked.
        chkHoken.Checked = (CheckHoken = 1)
        chkKouhi.Checked = (CheckKouhi = 1)
        chkTatekei.Checked = (CheckTatekei = 1)
        chkCode.Checked = (CheckCode = 1)
        chkComment.Checked = (CheckComment = 1)

        chkSyobyo.Checked = (CheckSyobyo = 1)
        chkSyobyo2.Checked = (CheckSyobyo2 = 1)
        chkSyobyo3.Checked = (CheckSyobyo3 = 1)
        ' CheckSyobyo4: 0 off, 1 exact text, 2 also ignoring 疑い.
        chkSyobyo4.Checked = (CheckSyobyo4 >= 1)
        ' Exactly one of the two buttons ends up set. A value of 2 picks the 疑い button, while 0 or
        ' 1 picks the exact-text button, so a check that is off still opens with exact text
        ' chosen.
        rdiSyobyo4Utagai.Checked = (CheckSyobyo4 = 2)
        rdiSyobyo4Kanzen.Checked = (CheckSyobyo4 <> 2)
        chkSyobyo4Tenki.Checked = (CheckSyobyo4Tenki = 1)

        ' NenGetuMinusCalc takes 0 to 12 months, the range of the month boxes.
        chkSyobyo5.Checked = (CheckSyobyo5 = 1)
        ' Setting NumericUpDown.Value outside the box's Minimum to Maximum throws
        ' ArgumentOutOfRangeException, so every stored month and limit must lie within the range
        ' of its box.
        nudSyobyo5Month.Value = CheckSyobyo5Month
        chkSyobyo5Tenki.Checked = (CheckSyobyo5Tenki = 1)
        chkSyobyo6.Checked = (CheckSyobyo6 = 1)
        nudSyobyo6Month.Value = CheckSyobyo6Month
        chkSyobyo6Tenki.Checked = (CheckSyobyo6Tenki = 1)
        ' Word lists are shown as stored; trimming happens only when OK writes them back.
        txtSyobyo6Str.Text = CheckSyobyo6Str
        txtSyobyo6NotStr.Text = CheckSyobyo6NotStr
        chkSyobyo7.Checked = (CheckSyobyo7 = 1)
        nudSyobyo7Month.Value = CheckSyobyo7Month
        chkSyobyo7Tenki.Checked = (CheckSyobyo7Tenki = 1)
        txtSyobyo7Str.Text = CheckSyobyo7Str
        txtSyobyo7NotStr.Text = CheckSyobyo7NotStr
        chkSyobyo8.Checked = (CheckSyobyo8 = 1)
        nudSyobyo8Month.Value = CheckSyobyo8Month
        chkSyobyo8Tenki.Checked = (CheckSyobyo8Tenki = 1)
        txtSyobyo8Str.Text = CheckSyobyo8Str
        txtSyobyo8NotStr.Text = CheckSyobyo8NotStr

        chkSyobyo9.Checked = (CheckSyobyo9 = 1)
        ' The two count limits and the flag of check 9 load like the rest, so each limit must fit
        ' its number box.
        nudSyobyo9Gairai.Value = CheckSyobyo9Gairai
        nudSyobyo9Nyuin.Value = CheckSyobyo9Nyuin
        chkSyobyo9SOFlag.Checked = (CheckSyobyo9SOFlag = 1)
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    'キャンセルボタン
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing here writes no setting and leaves CheckFlag as it was, so the caller does not
        ' show the claim again.
        Me.Close()
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    'チェック設定
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' Every box is written back as 1 or 0, so a setting that held any other value becomes 0
        ' when its box is left unchecked.
        CheckHoken = IIf(chkHoken.Checked, 1, 0)
        CheckKouhi = IIf(chkKouhi.Checked, 1, 0)
        CheckTatekei = IIf(chkTatekei.Checked, 1, 0)
        CheckCode = IIf(chkCode.Checked, 1, 0)
        CheckComment = IIf(chkComment.Checked, 1, 0)

        CheckSyobyo = IIf(chkSyobyo.Checked, 1, 0)
        CheckSyobyo2 = IIf(chkSyobyo2.Checked, 1, 0)
        CheckSyobyo3 = IIf(chkSyobyo3.Checked, 1, 0)
        ' With the box on and the 疑い button chosen, the result is 2; with the exact button, 1;
        ' with the box off, 0 whichever button is chosen. The 疑い choice is therefore not kept when
        ' the check is switched off.
        CheckSyobyo4 = IIf(chkSyobyo4.Checked, IIf(rdiSyobyo4Utagai.Checked, 2, 1), 0)
        CheckSyobyo4Tenki = IIf(chkSyobyo4Tenki.Checked, 1, 0)

        CheckSyobyo5 = IIf(chkSyobyo5.Checked, 1, 0)
        ' NumericUpDown.Value is a Decimal and is converted to the setting on assignment.
        CheckSyobyo5Month = nudSyobyo5Month.Value
        CheckSyobyo5Tenki = IIf(chkSyobyo5Tenki.Checked, 1, 0)
        CheckSyobyo6 = IIf(chkSyobyo6.Checked, 1, 0)
        CheckSyobyo6Month = nudSyobyo6Month.Value
        CheckSyobyo6Tenki = IIf(chkSyobyo6Tenki.Checked, 1, 0)
        ' Trim removes spaces only at the ends, so spaces between words, as in "肺炎 湿疹", stay in
        ' the stored list.
        CheckSyobyo6Str = Trim(txtSyobyo6Str.Text)
        CheckSyobyo6NotStr = Trim(txtSyobyo6NotStr.Text)
        CheckSyobyo7 = IIf(chkSyobyo7.Checked, 1, 0)
        CheckSyobyo7Month = nudSyobyo7Month.Value
        CheckSyobyo7Tenki = IIf(chkSyobyo7Tenki.Checked, 1, 0)
        CheckSyobyo7Str = Trim(txtSyobyo7Str.Text)
        CheckSyobyo7NotStr = Trim(txtSyobyo7NotStr.Text)
        CheckSyobyo8 = IIf(chkSyobyo8.Checked, 1, 0)
        CheckSyobyo8Month = nudSyobyo8Month.Value
        CheckSyobyo8Tenki = IIf(chkSyobyo8Tenki.Checked, 1, 0)
        CheckSyobyo8Str = Trim(txtSyobyo8Str.Text)
        CheckSyobyo8NotStr = Trim(txtSyobyo8NotStr.Text)

        CheckSyobyo9 = IIf(chkSyobyo9.Checked, 1, 0)
        CheckSyobyo9Gairai = nudSyobyo9Gairai.Value
        CheckSyobyo9Nyuin = nudSyobyo9Nyuin.Value
        CheckSyobyo9SOFlag = IIf(chkSyobyo9SOFlag.Checked, 1, 0)

        ' Read by mnuToolErrorCheck_Click, which shows the claim again with the checks.
        CheckFlag = 1
        ' CheckFlag is set only on this path; Cancel and the window's own close box both leave it
        ' unchanged.
        Me.Close()
    End Sub
End Class
