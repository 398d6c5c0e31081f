Partial Class Form_Main
    Inherits System.Windows.Forms.Form

    Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
    Friend WithEvents lsvTekiyo As System.Windows.Forms.ListView
    Friend WithEvents lsvSyobyo As System.Windows.Forms.ListView
    Friend WithEvents lsvTSyobyo As System.Windows.Forms.ListView
    Friend WithEvents btnJyuran As System.Windows.Forms.ToolStripButton
End Class
