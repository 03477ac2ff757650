''' <summary>
''' The dialog that the blacklist menu item opens.
''' </summary>
Public Class AboutDialog
    Inherits System.Windows.Forms.Form
End Class
