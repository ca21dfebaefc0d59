Public Class ImportContacts
    Inherits System.Windows.Forms.Form
End Class
