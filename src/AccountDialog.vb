''' <summary>
''' The dialog that btnSelectMessages opens; it shows the site name its caller sets.
''' </summary>
Public Class AccountDialog
    Inherits System.Windows.Forms.Form

    Public Property SiteName As String
        Get
            Return Me.Text
        End Get
        Set(value As String)
            Me.Text = value
        End Set
    End Property
End Class
