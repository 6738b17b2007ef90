Partial Public Class Map
    Inherits System.Windows.Forms.Form

End Class
