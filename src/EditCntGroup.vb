Public Class EditCntGroup
    Inherits System.Windows.Forms.Form
End Class
