Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents mnuViewSyobyoranMask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRyoyoKyuhuranMask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewMemoranMask As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTRanAjust As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolUserGeneral As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolUserAdmin As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewJyuran As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewHoubetu As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents timTime As System.Windows.Forms.Timer
    Friend WithEvents mnuFileMemoOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents OpenFileDialog1 As System.Windows.Forms.OpenFileDialog
    Friend WithEvents FolderBrowserDialog1 As System.Windows.Forms.FolderBrowserDialog
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewRezeptCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileErrorListSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileErrorListFilterSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolSpecialSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTekiyo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuTekiyoCopyCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTekiyoCopyContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuSyobyo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuTSyobyo As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents cmnuSyobyoCopyCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuSyobyoCopyContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTSyobyoCopyCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents cmnuTSyobyoCopyContents As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileCheckSuspend As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileCheckResume As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tspMain As System.Windows.Forms.ToolStrip
    Friend WithEvents ToolStripLabel2 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtKarteNo As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel3 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtDispRezeptNow As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents ToolStripLabel4 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents txtDispRezeptMax As System.Windows.Forms.ToolStripTextBox
    Friend WithEvents btnDispRezeptBack As System.Windows.Forms.ToolStripButton
    Friend WithEvents btnDispRezeptNext As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel5 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents cmbDispMeisai As System.Windows.Forms.ToolStripComboBox

End Class
