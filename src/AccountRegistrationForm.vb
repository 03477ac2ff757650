Imports Resources

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class AccountRegistrationForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Requires the typed account to contain the marker text; if it does not, the form stays open
    ''' with focus back in the box. Otherwise it reads the user data stored against the current
    ''' activation key on the licensing web service and writes back a version carrying the trimmed,
    ''' lower-cased account, then closes.
    ''' </summary>
    Private Sub btnRegister_Click(sender As System.Object, e As System.EventArgs)
        If Not txtRegisteredAccount.Text.Contains(UiStrings.AccountMarker()) Then
            MsgBox(UiStrings.InvalidAccountMessage())
            txtRegisteredAccount.Focus()
            Return
        Else
            Dim PurchaseInfo As String
            Dim Unlock As String = AppState.License.QlmLicenseObject.GetUserData(AppState.License.QlmLicenseObject.DefaultWebServiceUrl, AppState.License.ActivationKey, PurchaseInfo)

            Trace.TraceInformation(UiStrings.PurchaseInfoLogPrefix() & PurchaseInfo)
            Trace.TraceInformation(UiStrings.UserDataLogPrefix() & Unlock)

            Dim NewUnlock As String
            ' With no stored user data, a new record is built by wrapping the account in the
            ' registered-user prefix and suffix. Otherwise only the existing user tag is swapped,
            ' so the rest of the stored data is kept.
            If Unlock = UiStrings.NoUserData() Then
                Unlock = UiStrings.RegisteredUserPrefix() & LCase(txtRegisteredAccount.Text.Trim()) & UiStrings.RegisteredUserSuffix()
                AppState.License.QlmLicenseObject.SetUserData(AppState.License.QlmLicenseObject.DefaultWebServiceUrl, AppState.License.ActivationKey, Unlock, NewUnlock)
            Else
                Dim OldUser As String = CStr(AppState.GetBetween(Unlock, UiStrings.UserTagStart(), UiStrings.UserTagEnd(), True))
                Unlock = Replace$(Unlock, OldUser, UiStrings.UserTagStart() & LCase(txtRegisteredAccount.Text.Trim()) & UiStrings.UserTagEnd())
                AppState.License.QlmLicenseObject.SetUserData(AppState.License.QlmLicenseObject.DefaultWebServiceUrl, AppState.License.ActivationKey, Unlock, NewUnlock)
            End If

            ' NewUnlock holds the service's reply from SetUserData, whichever branch ran.
            Trace.TraceInformation(UiStrings.UpdatedUserDataLogPrefix() & NewUnlock)
        End If
        Me.Close()
    End Sub

End Class
