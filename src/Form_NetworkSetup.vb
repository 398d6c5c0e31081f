' Lets the user pick or clear four folder paths: a shared network folder and the master,
' tenken-receipt and seikyu-receipt folders. Each label works as an edit buffer: the load handler
' fills it from a shared variable, and the select and clear buttons change only the label. Only
' the Set button copies the labels back to the shared variables, moves any non-empty one into the
' matching working folder variable, and raises SetupFlag. The Cancel button closes without copying
' anything back. Option Strict Off is needed because GetFolder declares no return type, so it
' returns Object, and the callers assign that to a String implicitly.
Option Strict Off
Option Explicit On

Public Class Form_NetworkSetup

    '------------------------------------------------------------------------------------------------------------------------
    'フォームロード
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub Form_NetworkSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The stored values are shown as they are, with no checks, so an empty variable shows as a
        ' blank label.
        lblNetworkFolder.Text = NetworkFolder
        lblMasterFolder.Text = SMasterFolder
        lblTenkenRezeptFolder.Text = STenkenRezeptFolder
        lblSeikyuRezeptFolder.Text = SSeikyuRezeptFolder

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    'Get Folder
    '------------------------------------------------------------------------------------------------------------------------
    Private Function GetFolder(ByVal MesStr As String, ByVal DefPath As String)

        ' FolderBrowserDialog1 is one component that every select button reuses. Each button
        ' passes its own prompt and its label's current text as the starting folder.
        With FolderBrowserDialog1
            .Description = MesStr
            ' When DefPath is empty, SelectedPath is not reset. The dialog then opens wherever the
            ' previous selection left it, even if that was for a different label.
            If DefPath <> "" Then .SelectedPath = DefPath
        'デフォルトパス
            .ShowNewFolderButton = True
            ' Only Cancel is treated as no choice. Any other result returns SelectedPath, and
            ' callers tell the two apart by comparing the result with the literal "Cancel".
            If .ShowDialog = System.Windows.Forms.DialogResult.Cancel Then
                GetFolder = "Cancel"
                Exit Function
            End If
            GetFolder = .SelectedPath

        End With

    End Function

    '------------------------------------------------------------------------------------------------------------------------
    'ネットワークフォルダの選択
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnNetworkFolderSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNetworkFolderSelect.Click
        Dim Buf As String
        ' The current label text seeds the dialog, so re-selecting starts from the folder already
        ' chosen.
        Buf = GetFolder("すべてのユーザーが共有できるネットワークフォルダを指定してください。", lblNetworkFolder.Text)

        If Buf = "Cancel" Then Exit Sub
        ' Makes every stored path end with a backslash. InStrRev gives the position of the last
        ' "\". For "D:\Share" that is 3 against a length of 8, so the label becomes "D:\Share\".
        ' For "D:\" it is 3 against a length of 3, so the path is kept as it is. An empty result
        ' gives 0 against 0 and stays empty.
        If InStrRev(Buf, "\") <> Len(Buf) Then
            lblNetworkFolder.Text = Buf & "\"
        Else
            lblNetworkFolder.Text = Buf
        End If

    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    'マスタフォルダーの選択
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnMasterFolderSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMasterFolderSelect.Click
        Dim Buf As String
        ' Same pick-and-normalise steps as the network folder, applied to the master folder label.
        Buf = GetFolder("管理者がマスタファイルを格納しているフォルダを指定してください。", lblMasterFolder.Text)

        If Buf = "Cancel" Then Exit Sub
        If InStrRev(Buf, "\") <> Len(Buf) Then
            lblMasterFolder.Text = Buf & "\"
        Else
            lblMasterFolder.Text = Buf
        End If
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '点検用フォルダの選択
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnTenkenRezeptFolderSeletct_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTenkenRezeptFolderSeletct.Click
        Dim Buf As String
        ' Same pattern for the tenken receipt folder label.
        Buf = GetFolder("管理者が点検用レセプトファイルを格納しているフォルダを指定してください。", lblTenkenRezeptFolder.Text)

        If Buf = "Cancel" Then Exit Sub
        If InStrRev(Buf, "\") <> Len(Buf) Then
            lblTenkenRezeptFolder.Text = Buf & "\"
        Else
            lblTenkenRezeptFolder.Text = Buf
        End If
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    'レセプトフォルダの選択
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnSeikyuRezeptFolderSelect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeikyuRezeptFolderSelect.Click
        Dim Buf As String
        ' Same pattern for the seikyu receipt folder label.
        Buf = GetFolder("管理者が請求済レセプトファイルを格納しているフォルダを指定してください。", lblSeikyuRezeptFolder.Text)

        If Buf = "Cancel" Then Exit Sub
        If InStrRev(Buf, "\") <> Len(Buf) Then
            lblSeikyuRezeptFolder.Text = Buf & "\"
        Else
            lblSeikyuRezeptFolder.Text = Buf
        End If
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    'ネットワークフォルダ指定のクリア
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnNetworkFolderClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNetworkFolderClear.Click
        ' Clears only the label. The shared variable keeps its value until Set copies the blank
        ' label back.
        lblNetworkFolder.Text = ""
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    'マスタフォルダ指定のクリア
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnMasterFolderClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMasterFolderClear.Click
        lblMasterFolder.Text = ""
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '点検用フォルダ指定のクリア
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnTenkenRezeptFolderClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTenkenRezeptFolderClear.Click
        lblTenkenRezeptFolder.Text = ""
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    'レセプトフォルダ指定のクリア
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnSeikyuRezeptFolderClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSeikyuRezeptFolderClear.Click
        lblSeikyuRezeptFolder.Text = ""
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    '全設定クリア
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnAllClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllClear.Click
        ' With all four labels already empty there is nothing to clear, so no confirmation is
        ' shown. The non-short-circuit And still reads every label, which has no side effect.
        If lblNetworkFolder.Text = "" And lblMasterFolder.Text = "" And lblTenkenRezeptFolder.Text = "" And lblSeikyuRezeptFolder.Text = "" Then Exit Sub
        ' DefaultButton2 makes No the default, so pressing Enter does not wipe the settings.
        If MsgBox("現在設定されている内容をすべてクリアしてもよろしいですか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "全設定クリア") = MsgBoxResult.No Then Exit Sub
        lblNetworkFolder.Text = ""
        lblMasterFolder.Text = ""
        lblTenkenRezeptFolder.Text = ""
        lblSeikyuRezeptFolder.Text = ""
    End Sub

    '------------------------------------------------------------------------------------------------------------------------
    'キャンセルボタン
    '------------------------------------------------------------------------------------------------------------------------
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Closing here skips the copy-back in btnSet_Click, so changes made in the labels are
        ' dropped. No is the default answer.
        If MsgBox("ネットワーク設定を中止しますか？", MsgBoxStyle.YesNo + MsgBoxStyle.Question + MsgBoxStyle.DefaultButton2, "ネットワークフォルダ設定") = MsgBoxResult.No Then Exit Sub
        Me.Close()
    End Sub

    '-------------------------------------------------------------------------------
    'アプリケーションの設定
    '-------------------------------------------------------------------------------
    Private Sub btnSet_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSet.Click

        ' All four labels are copied as they are, so a cleared label stores an empty string in its
        ' shared variable.
        NetworkFolder = lblNetworkFolder.Text
        SMasterFolder = lblMasterFolder.Text
        STenkenRezeptFolder = lblTenkenRezeptFolder.Text
        SSeikyuRezeptFolder = lblSeikyuRezeptFolder.Text
        '各個別に指定している場合は、個別指定を優先する

        If SMasterFolder <> "" Then MasterFolder = SMasterFolder
        ' An empty S value leaves TenkenRezeptFolder unchanged instead of blanking it. If
        ' STenkenRezeptFolder is "" and TenkenRezeptFolder was "E:\Tenken\", it stays
        ' "E:\Tenken\". The same holds for the master and seikyu folders.
        If STenkenRezeptFolder <> "" Then TenkenRezeptFolder = STenkenRezeptFolder
        If SSeikyuRezeptFolder <> "" Then SeikyuRezeptFolder = SSeikyuRezeptFolder

        ' SetupFlag is set only on this path, so it shows that Set was pressed rather than Cancel.
        SetupFlag = True
        Me.Close()
    End Sub
End Class
