Public Class ExtraF
    Inherits System.Windows.Forms.Form
End Class
