Public Class Form_Syukei
    Inherits System.Windows.Forms.Form
End Class
