Friend Class TxEIRP
    Inherits System.Windows.Forms.Form
End Class
