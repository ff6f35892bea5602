Public Class LokalInstF
    Inherits System.Windows.Forms.Form
End Class
