Friend Class RxPhasedArray
    Inherits System.Windows.Forms.Form
End Class
