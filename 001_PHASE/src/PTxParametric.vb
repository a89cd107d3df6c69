Friend Class PTxParametric
    Inherits System.Windows.Forms.Form
End Class
