Option Strict Off
Option Explicit On

''' <summary>
''' Shows the daily totals (NI) and symptom notes (SJ) of the shown claim, of the detail that
''' DispMeisaiNo picks. NikkeiStyle (0 above and below, 1 side by side) and NikkeiWindow (1
''' maximized) are read when it opens and kept when it closes; SetupUser.ini saves them.
''' </summary>
Public Class Form_SyokiNikkei

    Private Sub Form_SyokiNikkei_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        If NikkeiStyle = 1 Then
            rdiStyleYoko.Checked = True
        Else
            rdiStyleTate.Checked = True
        End If
        Call StyleSet()
        If NikkeiWindow = 1 Then Me.WindowState = FormWindowState.Maximized

        lblKanja.Text = "No." & CStr(DispRezeptNo) & "　" & RezeptInfo(DispRezeptNo - 1, 5) & "　" & RezeptInfo(DispRezeptNo - 1, 6)
        Call DispSyokiNikkei()
    End Sub

    Private Sub DispSyokiNikkei()
        ' Column 3 of the claim row is the index of its first record in RezeptData.
        Dim RecIndex As Integer = CInt(RezeptInfo(DispRezeptNo - 1, 3))
        Dim Cnt As Integer = 0
        Dim Buf() As String
        Dim RType As String

        ' Steps to the DispMeisaiNo-th RE or TR line, as RezeptDisp does for the detail shown.
        Do Until Cnt = DispMeisaiNo
            RecIndex += 1
            If Mid(RezeptData(RecIndex), 1, 2) = "RE" Or Mid(RezeptData(RecIndex), 1, 2) = "TR" Then
                Cnt += 1
            End If
        Loop

        lsvNikkei.Items.Clear()
        txtSyoki.Text = ""
        Do
            Buf = Split(Replace(RezeptData(RecIndex), Chr(34), ""), ",")
            Select Case Buf(0)
                Case "NI"
                    ' Field 1 is the day (YYYYMMDD), field 2 that day's points.
                    Dim LvItem As New ListViewItem(Nengappi(SEItoWA(Buf(1)), 0))
                    LvItem.SubItems.Add(Buf(2))
                    lsvNikkei.Items.Add(LvItem)
                Case "SJ"
                    ' Field 1 is the note's category, field 2 its text.
                    If txtSyoki.Text <> "" Then txtSyoki.AppendText(vbCrLf)
                    txtSyoki.AppendText("【詳記区分：" & Buf(1) & "】" & vbCrLf & Buf(2) & vbCrLf)
            End Select
            RecIndex += 1
            ' The detail ends at the end of the data or at the next RE, IR, GO, TI or TR line.
            If RecIndex > UBound(RezeptData) Then Exit Do
            RType = Mid(RezeptData(RecIndex), 1, 2)
        Loop Until RType = "RE" OrElse RType = "IR" OrElse RType = "GO" OrElse RType = "TI" OrElse RType = "TR"

        If lsvNikkei.Items.Count = 0 Then lsvNikkei.Items.Add("日計表はありません。")
        If txtSyoki.Text = "" Then txtSyoki.Text = "症状詳記はありません。"
    End Sub

    ''' <summary>Above and below (0) or side by side (1), as the style buttons say.</summary>
    Private Sub StyleSet()
        If rdiStyleYoko.Checked Then
            SplitContainer1.Orientation = Orientation.Vertical
            SplitContainer1.SplitterDistance = SplitContainer1.Width \ 2
        Else
            SplitContainer1.Orientation = Orientation.Horizontal
            SplitContainer1.SplitterDistance = SplitContainer1.Height \ 2
        End If
    End Sub

    Private Sub rdiStyle_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles rdiStyleTate.Click, rdiStyleYoko.Click
        Call StyleSet()
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub Form_SyokiNikkei_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        NikkeiStyle = If(rdiStyleYoko.Checked, 1, 0)
        NikkeiWindow = If(Me.WindowState = FormWindowState.Maximized, 1, 0)
    End Sub

End Class
