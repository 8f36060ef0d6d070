Public Class Form76
    Inherits System.Windows.Forms.Form
End Class
