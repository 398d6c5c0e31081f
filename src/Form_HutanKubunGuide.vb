''' <summary>
''' Shows a lookup of burden-category codes: the user picks a revision year, which fills the code
''' list and the notes, then picks a code to see what it covers. Load fills the year list and
''' selects its first entry, which runs the year handler. The year handler rebuilds the code list
''' and blanks the result labels, and the code handler then fills them for the chosen code. Both
''' handlers branch on the year combo's selected text, so the year strings added at load must match
''' their Case labels character for character, full-width digits included. Closing only hides the
''' form.
''' </summary>
Public Class Form_HutanKubunGuide

    ''' <summary>
    ''' Runs once, before the form is first shown, so hiding and reshowing the form does not rebuild
    ''' the year list.
    ''' </summary>
    Private Sub Form_HutanKubunGuide_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        '改定年度リスト
        Me.cmbNendo.Items.Clear()
        ' The year strings here are compared verbatim in both SelectedIndexChanged handlers, so
        ' changing the wording here means changing every matching Case label.
        Me.cmbNendo.Items.Add("２０年度以降")
        Me.cmbNendo.Items.Add("１８年度")
        ' The result labels start empty so no stale marks show before a code is picked.
        Me.lblKubun.Text = ""
        Me.lblHoken.Text = ""
        Me.lblKouhi1.Text = ""
        Me.lblKouhi2.Text = ""
        Me.lblKouhi3.Text = ""
        Me.lblKouhi4.Text = ""
        ' Moving the selection from none to index 0 raises cmbNendo_SelectedIndexChanged, which
        ' fills the code list for the first year.
        Me.cmbNendo.SelectedIndex = 0

    End Sub

    ''' <summary>
    ''' Rebuilds the code choices, column heading, widths and notes for the chosen year; no code
    ''' stays selected afterwards.
    ''' </summary>
    Private Sub cmbNendo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbNendo.SelectedIndexChanged
        Me.cmbKubun.Items.Clear()
        ' The labels are blanked after the list is cleared, so any text the code handler writes
        ' while the list empties is overwritten.
        Me.lblKubun.Text = ""
        Me.lblHoken.Text = ""
        Me.lblKouhi1.Text = ""
        Me.lblKouhi2.Text = ""
        Me.lblKouhi3.Text = ""
        Me.lblKouhi4.Text = ""
        ' Each year has a different code set: the later year has 31 codes (1–7, 9, B, C, E, G and
        ' H–Z), the earlier one 11 (1–8, A, D, F).
        Select Case Me.cmbNendo.SelectedItem
            Case "２０年度以降"
                '区分リスト
                Me.lblName.Text = "医保"
                ' The heading and the insurance label get the same width so they line up as one
                ' column; the short heading fits the narrow cell that holds a single mark.
                Me.lblName.Width = 52
                Me.lblHoken.Width = 52
                ' Every code added here has a matching branch in cmbKubun_SelectedIndexChanged; a
                ' code added without one would change only the code label.
                Me.cmbKubun.Items.Add("1")
                Me.cmbKubun.Items.Add("2")
                Me.cmbKubun.Items.Add("3")
                Me.cmbKubun.Items.Add("4")
                Me.cmbKubun.Items.Add("5")
                Me.cmbKubun.Items.Add("6")
                Me.cmbKubun.Items.Add("7")
                Me.cmbKubun.Items.Add("9")
                Me.cmbKubun.Items.Add("B")
                Me.cmbKubun.Items.Add("C")
                Me.cmbKubun.Items.Add("E")
                Me.cmbKubun.Items.Add("G")
                Me.cmbKubun.Items.Add("H")
                Me.cmbKubun.Items.Add("I")
                Me.cmbKubun.Items.Add("J")
                Me.cmbKubun.Items.Add("K")
                Me.cmbKubun.Items.Add("L")
                Me.cmbKubun.Items.Add("M")
                Me.cmbKubun.Items.Add("N")
                Me.cmbKubun.Items.Add("O")
                Me.cmbKubun.Items.Add("P")
                Me.cmbKubun.Items.Add("Q")
                Me.cmbKubun.Items.Add("R")
                Me.cmbKubun.Items.Add("S")
                Me.cmbKubun.Items.Add("T")
                Me.cmbKubun.Items.Add("U")
                Me.cmbKubun.Items.Add("V")
                Me.cmbKubun.Items.Add("W")
                Me.cmbKubun.Items.Add("X")
                Me.cmbKubun.Items.Add("Y")
                Me.cmbKubun.Items.Add("Z")

                ' The notes are built in two steps, with a line break between the first note and
                ' the second.
                Me.lblMessage.Text = "注1 ○は請求点数のある管掌（法別）。" & vbCrLf
                Me.lblMessage.Text = Me.lblMessage.Text & _
                        "注2 国民健康保険、退職者医療又は後期高齢者医療については、医保を国民健康保険、退職者医療又は後期高齢者医療と読み替える。"
            Case "１８年度"
                '区分リスト
                Me.lblName.Text = "内容"
                ' In this year the insurance label holds a full sentence of text instead of a
                ' mark, so both it and the heading are widened to 260.
                Me.lblName.Width = 260
                Me.lblHoken.Width = 260
                ' Codes 8, A, D and F exist only in this year's list; 9, B, C, E, G and H–Z exist
                ' only in the later year's list.
                Me.cmbKubun.Items.Add("1")
                Me.cmbKubun.Items.Add("2")
                Me.cmbKubun.Items.Add("3")
                Me.cmbKubun.Items.Add("4")
                Me.cmbKubun.Items.Add("5")
                Me.cmbKubun.Items.Add("6")
                Me.cmbKubun.Items.Add("7")
                Me.cmbKubun.Items.Add("8")
                Me.cmbKubun.Items.Add("A")
                Me.cmbKubun.Items.Add("D")
                Me.cmbKubun.Items.Add("F")
                Me.lblMessage.Text = "注1 国民健康保険、退職者医療又は３種の公費負担医療の併用における生活保護は、医療保険を国民健康保険、退職者医療又は生活保護と読み替える。" & vbCrLf
                Me.lblMessage.Text = Me.lblMessage.Text & _
                        "注2 老人医療単独のみで負担する場合はコード１を、老人医療と１種の公費負担医療で負担する場合はコード３を、老人医療と２種の公費負担医療で負担する場合はコードＡを使用する。"
            ' Only the notes are cleared here; the code list and labels were already emptied
            ' above.
            Case ""
                Me.lblMessage.Text = ""
        End Select

    End Sub

    ''' <summary>
    ''' Fills the result labels for the selected code, interpreting it by the year currently
    ''' selected in cmbNendo.
    ''' </summary>
    Private Sub cmbKubun_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbKubun.SelectedIndexChanged
        Select Case Me.cmbNendo.SelectedItem
            Case "２０年度以降"
                ' The code is shown in full-width form, e.g. "B" becomes "Ｂ" and "1" becomes "１".
                Me.lblKubun.Text = StrConv(Me.cmbKubun.SelectedItem, VbStrConv.Wide)
                ' Each branch sets all five cells, the insurance column and public funds 1–4, to
                ' either ○ or a full-width space. This means the row for one code never keeps
                ' marks from the previous code.
                Select Case Me.cmbKubun.SelectedItem
                    Case "1"
                        ' Code 1 marks the insurance column alone.
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "　"
                    ' Codes 5, 6, B and C each mark a single public fund, 1 through 4 in that
                    ' order, with no insurance.
                    Case "5"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "　"
                    Case "6"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "　"
                    Case "B"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "　"
                    Case "C"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "○"
                    ' Codes 2, 3, E and G pair insurance with public fund 1, 2, 3 and 4
                    ' respectively.
                    Case "2"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "　"
                    Case "3"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "　"
                    Case "E"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "　"
                    Case "G"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "○"
                    ' Codes 7, H, I, J, K and L cover the six pairs of public funds without
                    ' insurance: 1+2, 1+3, 1+4, 2+3, 2+4 and 3+4.
                    Case "7"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "　"
                    Case "H"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "　"
                    Case "I"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "○"
                    Case "J"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "　"
                    Case "K"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "○"
                    Case "L"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "○"
                    ' Codes 4, M, N, O, P and Q add insurance to those same six fund pairs, in the
                    ' same order.
                    Case "4"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "　"
                    Case "M"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "　"
                    Case "N"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "○"
                    Case "O"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "　"
                    Case "P"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "○"
                    Case "Q"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "○"
                    ' Codes R, S, T and U mark three public funds with no insurance; each leaves
                    ' out one fund, 4, 3, 2 and 1 in turn.
                    Case "R"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "　"
                    Case "S"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "○"
                    Case "T"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "○"
                    Case "U"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "○"
                    ' Codes V, W, X and Y are R, S, T and U with insurance added.
                    Case "V"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "　"
                    Case "W"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "　"
                        Me.lblKouhi4.Text = "○"
                    Case "X"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "　"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "○"
                    Case "Y"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "　"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "○"
                    ' Z marks all four public funds but not insurance, whereas 9 below marks all
                    ' five columns.
                    Case "Z"
                        Me.lblHoken.Text = "　"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "○"
                    Case "9"
                        Me.lblHoken.Text = "○"
                        Me.lblKouhi1.Text = "○"
                        Me.lblKouhi2.Text = "○"
                        Me.lblKouhi3.Text = "○"
                        Me.lblKouhi4.Text = "○"
                End Select
            Case "１８年度"
                ' This year has no per-fund columns; the public-fund labels keep the empty text
                ' set by the year handler.
                Me.lblKubun.Text = StrConv(Me.cmbKubun.SelectedItem, VbStrConv.Wide)
                ' One description goes into the insurance label; a selection matching no Case,
                ' such as none after the list is cleared, leaves it unchanged.
                Select Case Me.cmbKubun.SelectedItem
                    Case "1"
                        Me.lblHoken.Text = "医療保険のみで負担"
                    Case "2"
                        Me.lblHoken.Text = "医療保険と第一公費で負担"
                    Case "3"
                        Me.lblHoken.Text = "医療保険と第二公費で負担"
                    Case "4"
                        Me.lblHoken.Text = "医療保険と第一及び第二公費で負担"
                    Case "5"
                        Me.lblHoken.Text = "公費単独又は第一公費のみで負担"
                    Case "6"
                        Me.lblHoken.Text = "第二公費のみで負担"
                    Case "7"
                        Me.lblHoken.Text = "第一及び第二公費で負担"
                    ' Codes 8, A, D and F involve the elderly second public fund, which the later
                    ' year's code set does not include.
                    Case "8"
                        Me.lblHoken.Text = "医療保険と老人第二公費で負担"
                    Case "A"

                        Me.lblHoken.Text = "医療保険と第二及び老人第二公費で負担"
                    Case "D"
                        Me.lblHoken.Text = "第二及び老人第二公費で負担"
                    Case "F"
                        Me.lblHoken.Text = "老人第二公費のみで負担"
                End Select
            ' Reached when the year selection compares equal to an empty string. This clears the
            ' code display and the notes but not the other labels.
            Case ""
                Me.lblKubun.Text = ""
                Me.lblMessage.Text = ""
        End Select
    End Sub

    ''' <summary>
    ''' Hide keeps the form instance and its current year and code selections, so showing it again
    ''' does not re-run Load.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Hide()
    End Sub
End Class
