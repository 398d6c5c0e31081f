Option Strict Off
Option Explicit On

''' <summary>
''' Totals of the treatments (SI), drugs (IY) and materials (TO) of every loaded claim, one row a
''' code, named from the loaded masters. 件数 counts the claims that hold the code, 回数 sums the
''' records' count field and 使用量 sums quantity times count.
''' </summary>
Public Class Form_Syukei

    Private Sub Form_Syukei_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The key is the record kind's order (1 SI, 2 IY, 3 TO) and the code, so the rows come out
        ' by kind and then by code. The values are 件数, 回数 and 使用量.
        Dim Total As New SortedDictionary(Of String, Double())
        Dim Buf() As String
        Dim SyuKey As String
        Dim r As Integer, i As Integer, LastRec As Integer

        Me.Cursor = Cursors.WaitCursor
        For r = 0 To RezeptMax - 1
            ' A claim's records run from its first line (column 3) up to the next claim's first line.
            If r < RezeptMax - 1 Then
                LastRec = CInt(RezeptInfo(r + 1, 3)) - 1
            Else
                LastRec = UBound(RezeptData)
            End If
            Dim Seen As New List(Of String)
            For i = CInt(RezeptInfo(r, 3)) To LastRec
                Buf = Split(Replace(RezeptData(i), Chr(34), ""), ",")
                Select Case Buf(0)
                    Case "SI" : SyuKey = "1" & Buf(3)
                    Case "IY" : SyuKey = "2" & Buf(3)
                    Case "TO" : SyuKey = "3" & Buf(3)
                    Case Else : Continue For
                End Select
                If Not Total.ContainsKey(SyuKey) Then Total.Add(SyuKey, New Double(2) {})
                ' A code met again in the same claim adds to the sums but not to 件数.
                If Not Seen.Contains(SyuKey) Then
                    Seen.Add(SyuKey)
                    Total(SyuKey)(0) += 1
                End If
                Total(SyuKey)(1) += Val(Buf(6))
                Total(SyuKey)(2) += Val(Buf(4)) * Val(Buf(6))
            Next
        Next

        lsvSyukei.BeginUpdate()
        lsvSyukei.Items.Clear()
        For Each Item As KeyValuePair(Of String, Double()) In Total
            Dim SCode As String = Mid(Item.Key, 2)
            Dim MName As String = "？"
            Dim MTanni As String = ""
            Dim MstRec As Integer
            Dim LvItem As ListViewItem
            Select Case Mid(Item.Key, 1, 1)
                Case "1"
                    LvItem = New ListViewItem("診療行為")
                    MstRec = GetMstSRecNo(SCode)
                    If MstRec <> 99999999 Then
                        MName = MstSData(MstRec, 1) : MTanni = MstSData(MstRec, 3)
                    Else
                        ' A code not in S is looked for in K (ward codes), as DispSI does.
                        MstRec = GetMstKRecNo(SCode)
                        If MstRec <> 99999999 Then MName = MstKData(MstRec, 1)
                    End If
                Case "2"
                    LvItem = New ListViewItem("医薬品")
                    MstRec = GetMstYRecNo(SCode)
                    If MstRec <> 99999999 Then MName = MstYData(MstRec, 1) : MTanni = MstYData(MstRec, 3)
                Case Else
                    LvItem = New ListViewItem("特定器材")
                    MstRec = GetMstTRecNo(SCode)
                    If MstRec <> 99999999 Then MName = MstTData(MstRec, 1) : MTanni = MstTData(MstRec, 3)
            End Select
            LvItem.SubItems.Add(SCode)
            LvItem.SubItems.Add(MName)
            LvItem.SubItems.Add(CStr(Item.Value(0)))
            LvItem.SubItems.Add(CStr(Item.Value(1)))
            ' A record without a quantity (most treatments) leaves 使用量 and its unit blank.
            If Item.Value(2) <> 0 Then
                LvItem.SubItems.Add(CStr(Item.Value(2)))
                LvItem.SubItems.Add(MTanni)
            Else
                LvItem.SubItems.Add("")
                LvItem.SubItems.Add("")
            End If
            lsvSyukei.Items.Add(LvItem)
        Next
        lsvSyukei.EndUpdate()

        lblSyukeiKensu.Text = "対象レセプト：" & CStr(RezeptMax) & "件　　項目数：" & CStr(Total.Count) & "件"
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

End Class
