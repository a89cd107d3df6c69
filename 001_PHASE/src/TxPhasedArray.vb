Friend Class TxPhasedArray
    Inherits System.Windows.Forms.Form
End Class
