Partial Class Form3
    Inherits System.Windows.Forms.Form

    Friend WithEvents L20 As System.Windows.Forms.Label
    Friend WithEvents L25 As System.Windows.Forms.Label
End Class
