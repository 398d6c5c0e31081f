Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーでは、これを使用して変更できます。  
    'コード エディターを使用して、変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponentPart7()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(Form_Main))
        Me.lblSichoson.Text = "－"
        Me.lblSichoson.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblTokki.AutoEllipsis = True
        Me.lblTokki.BackColor = System.Drawing.SystemColors.Info
        Me.lblTokki.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTokki.Location = New System.Drawing.Point(191, 17)
        Me.lblTokki.Name = "lblTokki"
        Me.lblTokki.Size = New System.Drawing.Size(60, 77)
        Me.lblTokki.TabIndex = 8
        Me.lblTokki.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.Label18.BackColor = System.Drawing.SystemColors.Info
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label18.Location = New System.Drawing.Point(191, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(60, 18)
        Me.Label18.TabIndex = 7
        Me.Label18.Text = "特記事項"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        Me.lblJiyuu.AutoEllipsis = True
        Me.lblJiyuu.BackColor = System.Drawing.SystemColors.Info
        Me.lblJiyuu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblJiyuu.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblJiyuu.Location = New System.Drawing.Point(79, 76)
        Me.lblJiyuu.Name = "lblJiyuu"
        Me.lblJiyuu.Size = New System.Drawing.Size(113, 18)
        Me.lblJiyuu.TabIndex = 6
        Me.lblJiyuu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label17.BackColor = System.Drawing.SystemColors.Info
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label17.Font = New System.Drawing.Font("ＭＳ ゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label17.Location = New System.Drawing.Point(0, 76)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(80, 18)
        Me.Label17.TabIndex = 5
        Me.Label17.Text = "職務上の事由"
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Panel61.BackColor = System.Drawing.SystemColors.Info
        Me.Panel61.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel61.Controls.Add(Me.lblNameKana)
        Me.Panel61.Controls.Add(Me.lblSeinengappi)
        Me.Panel61.Controls.Add(Me.lblSeibetu)
        Me.Panel61.Controls.Add(Me.lblName)
        Me.Panel61.Location = New System.Drawing.Point(18, 17)
        Me.Panel61.Name = "Panel61"
        Me.Panel61.Size = New System.Drawing.Size(174, 60)
        Me.Panel61.TabIndex = 4
        Me.lblNameKana.BackColor = System.Drawing.SystemColors.Info
        Me.lblNameKana.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblNameKana.Location = New System.Drawing.Point(0, 1)
        Me.lblNameKana.Name = "lblNameKana"
        Me.lblNameKana.Size = New System.Drawing.Size(172, 10)
        Me.lblNameKana.TabIndex = 10
        Me.lblNameKana.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblSeinengappi.BackColor = System.Drawing.SystemColors.Info
        Me.lblSeinengappi.Location = New System.Drawing.Point(31, 44)
        Me.lblSeinengappi.Name = "lblSeinengappi"
        Me.lblSeinengappi.Size = New System.Drawing.Size(140, 14)
        Me.lblSeinengappi.TabIndex = 9
        Me.lblSeinengappi.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.lblSeibetu.BackColor = System.Drawing.SystemColors.Info
        Me.lblSeibetu.Location = New System.Drawing.Point(0, 44)
        Me.lblSeibetu.Name = "lblSeibetu"
        Me.lblSeibetu.Size = New System.Drawing.Size(31, 14)
        Me.lblSeibetu.TabIndex = 8
        Me.lblSeibetu.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblName.AutoEllipsis = True
        Me.lblName.BackColor = System.Drawing.SystemColors.Info
        Me.lblName.Font = New System.Drawing.Font("ＭＳ Ｐゴシック", 12.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblName.Location = New System.Drawing.Point(0, 12)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(171, 32)
        Me.lblName.TabIndex = 7
        Me.lblName.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label15.BackColor = System.Drawing.SystemColors.Info
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label15.Location = New System.Drawing.Point(0, 17)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(19, 60)
        Me.Label15.TabIndex = 3
        Me.Label15.Text = "氏名"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblByotou.AutoEllipsis = True
        Me.lblByotou.BackColor = System.Drawing.SystemColors.Info
        Me.lblByotou.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblByotou.Location = New System.Drawing.Point(31, 0)
        Me.lblByotou.Name = "lblByotou"
        Me.lblByotou.Size = New System.Drawing.Size(161, 18)
        Me.lblByotou.TabIndex = 2
        Me.lblByotou.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.Label13.BackColor = System.Drawing.SystemColors.Info
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label13.Location = New System.Drawing.Point(0, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(32, 18)
        Me.Label13.TabIndex = 1
        Me.Label13.Text = "区分"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.pnlRightA.Controls.Add(Me.lblRezeptSyubetu)
        Me.pnlRightA.Controls.Add(Me.lblSinryoNengetu)
        Me.pnlRightA.Controls.Add(Me.lblNyuGaiName)
        Me.pnlRightA.Controls.Add(Me.Label3)
        Me.pnlRightA.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnlRightA.Location = New System.Drawing.Point(0, 0)
        Me.pnlRightA.Name = "pnlRightA"
        Me.pnlRightA.Size = New System.Drawing.Size(618, 22)
        Me.pnlRightA.TabIndex = 4
        Me.lblRezeptSyubetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblRezeptSyubetu.Location = New System.Drawing.Point(368, 0)
        Me.lblRezeptSyubetu.Name = "lblRezeptSyubetu"
        Me.lblRezeptSyubetu.Size = New System.Drawing.Size(250, 22)
        Me.lblRezeptSyubetu.TabIndex = 4
        Me.lblRezeptSyubetu.TextAlign = System.Drawing.ContentAlignment.BottomRight
        Me.lblSinryoNengetu.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblSinryoNengetu.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lblSinryoNengetu.Location = New System.Drawing.Point(212, 0)
        Me.lblSinryoNengetu.Name = "lblSinryoNengetu"
        Me.lblSinryoNengetu.Size = New System.Drawing.Size(120, 22)
        Me.lblSinryoNengetu.TabIndex = 3
        Me.lblSinryoNengetu.Text = "平成　　年　　月"
        Me.lblSinryoNengetu.TextAlign = System.Drawing.ContentAlignment.BottomCenter
        Me.lblNyuGaiName.Dock = System.Windows.Forms.DockStyle.Left
        Me.lblNyuGaiName.Location = New System.Drawing.Point(108, 0)
        Me.lblNyuGaiName.Name = "lblNyuGaiName"
        Me.lblNyuGaiName.Size = New System.Drawing.Size(104, 22)
        Me.lblNyuGaiName.TabIndex = 2
        Me.lblNyuGaiName.Text = "（　　　　　　）"
        Me.lblNyuGaiName.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.Label3.Dock = System.Windows.Forms.DockStyle.Left
        Me.Label3.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(108, 22)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = "診療報酬明細書"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.BottomLeft
        Me.PrintDialog1.UseEXDialog = True
        Me.ToolTip_Main.AutoPopDelay = 7000
        Me.ToolTip_Main.InitialDelay = 500
        Me.ToolTip_Main.ReshowDelay = 100
        Me.AllowDrop = True
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.ClientSize = New System.Drawing.Size(1008, 714)
        Me.Controls.Add(Me.pnlMain)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.pnlTensu)
        Me.Controls.Add(Me.pnlTenkenKekkaArea)
        Me.Controls.Add(Me.pnlFunctionGuide)
        Me.Controls.Add(Me.stsStatusBar)
        Me.Controls.Add(Me.tspJyuran)
        Me.Controls.Add(Me.tspHoubetu)
        Me.Controls.Add(Me.tspMain)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Font = New System.Drawing.Font("ＭＳ ゴシック", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.MinimumSize = New System.Drawing.Size(1024, 752)
        Me.Name = "Form_Main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "E-Rezept 2  レセプトファイルを開いてください"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.cmnuTSyobyo.ResumeLayout(False)
        Me.cmnuTekiyo.ResumeLayout(False)
        Me.cmnuSyobyo.ResumeLayout(False)
        Me.tspMain.ResumeLayout(False)
        Me.tspMain.PerformLayout()
        Me.cmnuTool.ResumeLayout(False)
        Me.tspJyuran.ResumeLayout(False)
        Me.tspJyuran.PerformLayout()
        Me.tspHoubetu.ResumeLayout(False)
        Me.tspHoubetu.PerformLayout()
        Me.stsStatusBar.ResumeLayout(False)
        Me.stsStatusBar.PerformLayout()
        Me.pnlFunctionGuide.ResumeLayout(False)
        Me.pnlTenkenKekkaArea.ResumeLayout(False)
        Me.pnlTenkenKekkaMain.ResumeLayout(False)
        Me.Panel63.ResumeLayout(False)
        Me.Panel63.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.pnlTensu.ResumeLayout(False)
        Me.pnlTLeftMain.ResumeLayout(False)
        Me.pnlTNyuin.ResumeLayout(False)
        Me.Panel59.ResumeLayout(False)
        Me.Panel58.ResumeLayout(False)
        Me.Panel57.ResumeLayout(False)
        Me.Panel56.ResumeLayout(False)
        Me.Panel55.ResumeLayout(False)
        Me.Panel54.ResumeLayout(False)
        Me.Panel53.ResumeLayout(False)
        Me.Panel52.ResumeLayout(False)
        Me.Panel51.ResumeLayout(False)
        Me.pnlNKijyun.ResumeLayout(False)
        Me.Panel49.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.Panel29.ResumeLayout(False)
        Me.Panel30.ResumeLayout(False)
        Me.Panel31.ResumeLayout(False)
        Me.Panel32.ResumeLayout(False)
        Me.Panel33.ResumeLayout(False)
        Me.Panel34.ResumeLayout(False)
        Me.Panel35.ResumeLayout(False)
        Me.Panel36.ResumeLayout(False)
        Me.Panel37.ResumeLayout(False)
        Me.Panel38.ResumeLayout(False)
        Me.Panel39.ResumeLayout(False)
        Me.Panel40.ResumeLayout(False)
        Me.Panel41.ResumeLayout(False)
        Me.Panel42.ResumeLayout(False)
        Me.Panel43.ResumeLayout(False)
        Me.Panel44.ResumeLayout(False)
        Me.Panel45.ResumeLayout(False)
        Me.Panel46.ResumeLayout(False)
        Me.Panel47.ResumeLayout(False)
        Me.Panel48.ResumeLayout(False)
        Me.pnlTGairai.ResumeLayout(False)
        Me.Panel27.ResumeLayout(False)
        Me.Panel26.ResumeLayout(False)
        Me.Panel25.ResumeLayout(False)
        Me.Panel22.ResumeLayout(False)
        Me.Panel23.ResumeLayout(False)
        Me.Panel24.ResumeLayout(False)
        Me.Panel19.ResumeLayout(False)
        Me.Panel20.ResumeLayout(False)
        Me.Panel21.ResumeLayout(False)
        Me.Panel16.ResumeLayout(False)
        Me.Panel17.ResumeLayout(False)
        Me.Panel18.ResumeLayout(False)
        Me.Panel13.ResumeLayout(False)
        Me.Panel14.ResumeLayout(False)
        Me.Panel15.ResumeLayout(False)
        Me.Panel12.ResumeLayout(False)
        Me.Panel11.ResumeLayout(False)
        Me.Panel10.ResumeLayout(False)
        Me.Panel9.ResumeLayout(False)
        Me.Panel8.ResumeLayout(False)
        Me.Panel7.ResumeLayout(False)
        Me.Panel6.ResumeLayout(False)
        Me.Panel5.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel28.ResumeLayout(False)
        Me.Panel60.ResumeLayout(False)
        Me.pnlTDPCKiso.ResumeLayout(False)
        Me.cmnuDPCKiso.ResumeLayout(False)
        Me.pnlTSyobyo.ResumeLayout(False)
        Me.pnlTSNyuinInfo.ResumeLayout(False)
        Me.pnlTenranChange.ResumeLayout(False)
        Me.pnlTenranChange.PerformLayout()
        Me.Panel66.ResumeLayout(False)
        Me.Panel66.PerformLayout()
        Me.pnlMain.ResumeLayout(False)
        Me.pnlRyoyoKyuhu.ResumeLayout(False)
        Me.Panel65.ResumeLayout(False)
        Me.Panel64.ResumeLayout(False)
        Me.pnlMemoError.ResumeLayout(False)
        Me.pnlError.ResumeLayout(False)
        Me.pnlMemo.ResumeLayout(False)
        Me.pnlMemo.PerformLayout()
        Me.Panel62.ResumeLayout(False)
        Me.pnlRightC.ResumeLayout(False)
        Me.pnlSindangun.ResumeLayout(False)
        Me.cmnuSindangun.ResumeLayout(False)
        Me.pnlSyobyo.ResumeLayout(False)
        Me.pnlRightB.ResumeLayout(False)
        Me.pnlSinryoDay.ResumeLayout(False)
        Me.Panel61.ResumeLayout(False)
        Me.pnlRightA.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
