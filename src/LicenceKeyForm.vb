''' <summary>
''' On load, fetches the subscription expiry date using the stored activation and computer keys,
''' shows the licence status plus any reformatted expiry date, and fills the read-only key box that
''' the copy button places on the clipboard.
''' </summary>
Public Class LicenceKeyForm


    Private Sub btnOK_Click(sender As System.Object, e As System.EventArgs) Handles btnOK.Click
        Me.Close()
    End Sub

    Private Sub LicenceKeyForm_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        Dim ExpiryDate As String = Nothing
        AppState.License.QlmLicenseObject.GetSubscriptionExpiryDate(AppState.License.QlmLicenseObject.DefaultWebServiceUrl, AppState.License.ActivationKey, AppState.License.ComputerKey, ExpiryDate)
        Trace.TraceInformation(My.Resources.Main.SubscriptionExpiry & ExpiryDate)
        lblSubscriptionExpiry.Text = AppState.LicenseOver
        If ExpiryDate.Contains(My.Resources.Main.PrintFriendlyDate) Then

            ExpiryDate = CStr(CallByName(AppState.ConvertDate(ExpiryDate, My.Resources.Main.ExpiryDateInFormat, My.Resources.Main.ExpiryDateOutFormat, False), My.Resources.Main.ExpiryDateMember, CallType.Get))
            ' Keeps only the text before the first space of the converted value, then trims it.
            ExpiryDate = Mid(ExpiryDate, 1, ExpiryDate.IndexOf(My.Resources.Main.Space)).Trim
            lblSubscriptionExpiry.Text &= My.Resources.Main.ExpiresOn & ExpiryDate
        End If

        txtLicenceKey.Text = AppState.License.ActivationKey

    End Sub

    Private Sub btnPaste_Click(sender As System.Object, e As System.EventArgs) Handles btnPaste.Click
        Try
            ' Clipboard errors are swallowed, so a failed copy shows no message.
            Clipboard.SetText(txtLicenceKey.Text)
        Catch

        End Try
    End Sub
End Class
