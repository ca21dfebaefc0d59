Public Class EditMsgGroup
    Inherits System.Windows.Forms.Form
End Class
