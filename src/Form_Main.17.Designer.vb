Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuViewRezeptReDisp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTool As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuFilterUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuFilterKyoyu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilterUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFilterKyoyu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolNetPathSetupSC As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewSyukei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolST_FontSize As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTRanZeroDisp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTRanSanteiDisp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents lblGGenmen As System.Windows.Forms.Label
    Friend WithEvents pnlTLeftMain As System.Windows.Forms.Panel
    Friend WithEvents lblNameKana As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents lblHokenEdaban As System.Windows.Forms.Label
    Friend WithEvents ToolTip_Main As System.Windows.Forms.ToolTip
    Friend WithEvents lsvNSKijyun As System.Windows.Forms.ListView
End Class
