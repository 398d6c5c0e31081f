Public Class Form_CodeFinder
    Inherits System.Windows.Forms.Form
End Class
