Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEdit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuView As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFind As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuTool As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileRezeptOpen As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileRezeptOpenList As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileMemoSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileFilterListSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileRezeptListSave As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ページ設定ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFileHardCopy As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFileExit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuEditAllMemoDelete As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRezeptNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewRezeptBack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewMeisaiNext As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewMeisaiBack As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewTRanChange As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewTRanHutan As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewTRanRezeCode As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewSyokiNikkei As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuViewFunctionGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuViewHutanGuide As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFindKarteNo As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFindName As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFindBirthday As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuFindFilterSet As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuFindFilterRelease As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuHelpVersion As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents tsmLine1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents mnuToolNetPathSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolMasterFileSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolRezeptFileSetup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuToolErrorCheck As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripSeparator

End Class
