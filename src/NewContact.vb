Public Class NewContact
    Inherits System.Windows.Forms.Form
End Class
