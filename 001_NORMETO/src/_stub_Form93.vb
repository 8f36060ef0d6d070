Public Class Form93
    Inherits System.Windows.Forms.Form
End Class
