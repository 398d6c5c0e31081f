Public Class Form_SyokiNikkei
    Inherits System.Windows.Forms.Form
End Class
