<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Form_CodeFinder
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_CodeFinder))
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.cmbMaster = New System.Windows.Forms.ComboBox
        Me.txtFind = New System.Windows.Forms.TextBox
        Me.btnFind = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblFindKensu = New System.Windows.Forms.Label
        Me.lsvCode = New System.Windows.Forms.ListView
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.cmbMaster)
        Me.Panel1.Controls.Add(Me.txtFind)
        Me.Panel1.Controls.Add(Me.btnFind)
        Me.Panel1.Controls.Add(Me.btnClose)
        Me.Panel1.Controls.Add(Me.lblFindKensu)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Top
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(684, 64)
        Me.Panel1.TabIndex = 0
        '
        'cmbMaster
        '
        Me.cmbMaster.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbMaster.Items.AddRange(New Object() {"診療行為マスタ (S)", "医薬品マスタ (Y)", "特定器材マスタ (T)", "コメントマスタ (C)", "傷病名マスタ (B)", "修飾語マスタ (Z)", "病棟ｺｰﾄﾞマスタ (K)"})
        Me.cmbMaster.Location = New System.Drawing.Point(8, 8)
        Me.cmbMaster.Name = "cmbMaster"
        Me.cmbMaster.Size = New System.Drawing.Size(180, 21)
        Me.cmbMaster.TabIndex = 1
        '
        'txtFind
        '
        Me.txtFind.Location = New System.Drawing.Point(196, 8)
        Me.txtFind.Name = "txtFind"
        Me.txtFind.Size = New System.Drawing.Size(280, 20)
        Me.txtFind.TabIndex = 0
        '
        'btnFind
        '
        Me.btnFind.Location = New System.Drawing.Point(484, 4)
        Me.btnFind.Name = "btnFind"
        Me.btnFind.Size = New System.Drawing.Size(92, 28)
        Me.btnFind.TabIndex = 2
        Me.btnFind.Text = "検索"
        Me.btnFind.UseVisualStyleBackColor = True
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(584, 4)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(92, 28)
        Me.btnClose.TabIndex = 3
        Me.btnClose.Text = "閉じる"
        Me.btnClose.UseVisualStyleBackColor = True
        '
        'lblFindKensu
        '
        Me.lblFindKensu.Location = New System.Drawing.Point(8, 38)
        Me.lblFindKensu.Name = "lblFindKensu"
        Me.lblFindKensu.Size = New System.Drawing.Size(668, 20)
        Me.lblFindKensu.TabIndex = 4
        Me.lblFindKensu.Text = "コードまたは名称（カナ名称）の一部を入力して検索してください。"
        Me.lblFindKensu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lsvCode
        '
        Me.lsvCode.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3})
        Me.lsvCode.Dock = System.Windows.Forms.DockStyle.Fill
        Me.lsvCode.FullRowSelect = True
        Me.lsvCode.GridLines = True
        Me.lsvCode.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lsvCode.Location = New System.Drawing.Point(0, 64)
        Me.lsvCode.Name = "lsvCode"
        Me.lsvCode.Size = New System.Drawing.Size(684, 400)
        Me.lsvCode.TabIndex = 1
        Me.lsvCode.UseCompatibleStateImageBehavior = False
        Me.lsvCode.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "コード"
        Me.ColumnHeader1.Width = 90
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "名称"
        Me.ColumnHeader2.Width = 320
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "カナ名称"
        Me.ColumnHeader3.Width = 250
        '
        'Form_CodeFinder
        '
        Me.AcceptButton = Me.btnFind
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(684, 464)
        Me.Controls.Add(Me.lsvCode)
        Me.Controls.Add(Me.Panel1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "Form_CodeFinder"
        Me.Text = "基本マスタ検索"
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents cmbMaster As System.Windows.Forms.ComboBox
    Friend WithEvents txtFind As System.Windows.Forms.TextBox
    Friend WithEvents btnFind As System.Windows.Forms.Button
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents lblFindKensu As System.Windows.Forms.Label
    Friend WithEvents lsvCode As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
End Class
