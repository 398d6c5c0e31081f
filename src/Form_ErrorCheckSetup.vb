Public Class Form_ErrorCheckSetup
    Inherits System.Windows.Forms.Form
End Class
