Friend Class RxGT
    Inherits System.Windows.Forms.Form
End Class
