' Moves the selected receipt files in lsvKokuhoList one row down by swapping each row's column-1
' name together with its SelectKPath and RezeptKBackup entries, so all three stay aligned by row
' index.
Option Strict Off
Option Explicit On

Imports VB = Microsoft.VisualBasic
Partial Public Class Form_RezeptSetup
	Inherits System.Windows.Forms.Form

#Region "Windows フォーム デザイナで生成されたコード "
	
	Private Sub btnKokuhoDPCOrderDown_Click(ByVal eventSender As System.Object, ByVal eventArgs As System.EventArgs) Handles btnKokuhoDPCOrderDown.Click
        '国保リストからＤＰＣから選択したレセプトの順番逆転
        Dim i As Integer
        Dim bkcnt As Integer
        Dim hBuff() As String

        Dim SelIdx As Integer
        Dim hSelIdx As Integer

        If lsvKokuhoList.SelectedItems.Count = 0 Then
            MsgBox("順番を変えるレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "国保レセプトリストの順番変更")
            Exit Sub
        End If

        '順番を逆転するレセプトファイルがカレントになっているか
        bkcnt = 0
        ' Counts selected rows that hold a file name; if every selected row is empty, it warns and
        ' stops.
        For i = 0 To lsvKokuhoList.SelectedItems.Count - 1
            If lsvKokuhoList.Items.Item(lsvKokuhoList.SelectedIndices(i)).SubItems(1).Text <> "" Then
                bkcnt = bkcnt + 1
            End If
        Next i

        If bkcnt = 0 Then
            MsgBox("順番を変えるレセプトファイルが選択されていません。", MsgBoxStyle.Exclamation, "国保レセプトリストの順番変更")
            Exit Sub
        End If

        '選択位置を一つずつ下げる
        ReDim hBuff(3)
        ' Works bottom-up so lower rows move first and make room. For example, with rows 3 and 4
        ' selected, 4 swaps with 5, then 3 swaps with the now unselected 4.
        For i = lsvKokuhoList.SelectedItems.Count - 1 To 0 Step -1
            ' Index 18 is the last row moved here. A row whose lower neighbour is also selected
            ' stays put.
            If lsvKokuhoList.SelectedIndices(i) <= 18 AndAlso lsvKokuhoList.Items.Item(lsvKokuhoList.SelectedIndices(i) + 1).Selected = False Then
                SelIdx = lsvKokuhoList.SelectedIndices(i)
                hSelIdx = lsvKokuhoList.SelectedIndices(i) + 1
                ' A file never moves into an empty row.
                If lsvKokuhoList.Items.Item(hSelIdx).SubItems(1).Text <> "" Then
                    hBuff(0) = lsvKokuhoList.Items.Item(hSelIdx).SubItems(1).Text
                    hBuff(1) = SelectKPath(hSelIdx)
                    hBuff(2) = RezeptKBackup(hSelIdx)

                    lsvKokuhoList.Items.Item(hSelIdx).SubItems(1).Text = lsvKokuhoList.Items.Item(SelIdx).SubItems(1).Text
                    SelectKPath(hSelIdx) = SelectKPath(SelIdx)
                    RezeptKBackup(hSelIdx) = RezeptKBackup(SelIdx)

                    lsvKokuhoList.Items.Item(SelIdx).SubItems(1).Text = hBuff(0)
                    SelectKPath(SelIdx) = hBuff(1)
                    RezeptKBackup(SelIdx) = hBuff(2)

                    ' The selection follows the file, so repeated clicks keep moving it down.
                    lsvKokuhoList.Items.Item(hSelIdx).Selected = True
                    lsvKokuhoList.Items.Item(SelIdx).Selected = False

                End If
            End If

        Next i
        lsvKokuhoList.Focus()

    End Sub

#End Region 
End Class
