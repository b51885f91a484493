Partial Class Form1
    Inherits System.Windows.Forms.Form

    Private WithEvents ComboBox2 As System.Windows.Forms.ComboBox
End Class
