<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class Splash_Screen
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

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblProcName = New System.Windows.Forms.Label
        Me.lblProcVer = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblProcName
        '
        Me.lblProcName.Font = New System.Drawing.Font("MS UI Gothic", 20.25!, System.Drawing.FontStyle.Bold)
        Me.lblProcName.Location = New System.Drawing.Point(12, 30)
        Me.lblProcName.Name = "lblProcName"
        Me.lblProcName.Size = New System.Drawing.Size(336, 40)
        Me.lblProcName.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblProcVer
        '
        Me.lblProcVer.Location = New System.Drawing.Point(12, 80)
        Me.lblProcVer.Name = "lblProcVer"
        Me.lblProcVer.Size = New System.Drawing.Size(336, 20)
        Me.lblProcVer.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splash_Screen
        '
        Me.ClientSize = New System.Drawing.Size(360, 140)
        Me.Controls.Add(Me.lblProcName)
        Me.Controls.Add(Me.lblProcVer)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.ControlBox = False
        Me.Name = "Splash_Screen"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblProcName As System.Windows.Forms.Label
    Friend WithEvents lblProcVer As System.Windows.Forms.Label
End Class
