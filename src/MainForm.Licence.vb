Imports System.IO
Imports System.Reflection
Imports System.Data.SQLite
Imports Microsoft.Win32
Imports Resources

Partial Public Class MainForm
    Inherits System.Windows.Forms.Form

#Region " General Variables "
    ''' <summary>
    ''' Holds the running build as a dotted version string.
    ''' </summary>
    Dim _currentTarget As String
    ''' <summary>
    ''' Chooses how OnLoadFailed reports a failed page: True shows this form's own message box,
    ''' False lets the browser show its default error page.
    ''' </summary>
    Dim _isDebugMode As Boolean
    Dim _mainBrowser As EO.WebBrowser.WebView
    ''' <summary>
    ''' Created anew by each ShowLicenseWizard call and shared with the wizard's event handlers
    ''' (CloseWizard, OnActivate, ResetEvaluationFields, OnKeyTextChanged), which all reach into its
    ''' control tree.
    ''' </summary>
    Dim _licenseWizard As QlmControls.QlmLicenseWizard
    ''' <summary>
    ''' Holds the error text from the first failed activation check in CheckLicense, not a folder
    ''' path; the wizard methods search it for the activated and "Prepopulated" markers to decide
    ''' which fields to hide.
    ''' </summary>
    Dim _dataFolder As String = UiStrings.DataFolderName()
    Friend WithEvents lblHeader As System.Windows.Forms.Label

#End Region

#Region " Properties "
    ''' <summary>
    ''' Handles the LoadFailed event of the main browser view.
    ''' </summary>
    ''' <param name="sender">The source of the event.</param>
    ''' <param name="e">The <see cref="EO.WebBrowser.LoadFailedEventArgs" /> instance containing the event data.</param>
    Private Sub OnLoadFailed(ByVal sender As Object, ByVal e As EO.WebBrowser.LoadFailedEventArgs)
        ' Only failures that come with a message are handled; an empty ErrorMessage leaves the
        ' load failure unlogged and shows nothing.
        If Not e.ErrorMessage = "" Then
#If TRACE Then
            Trace.TraceInformation("*ERROR START*")
            Trace.TraceInformation(e.Url)
            Trace.TraceInformation(CStr(e.ErrorCode))
            Trace.TraceInformation(e.ErrorMessage)
#End If
            ' Exactly one notice is shown per failure: either this message box or the browser's
            ' own error page, never both.
            If _isDebugMode = True Then
                MsgBox("Failed to load the webpage due to connection or Proxy failure. " _
                       + "Please check your connection or proxy settings and try again. " _
                       + "If the problem persists, please contact the developer.")
            Else
                e.UseDefaultMessage()
            End If

            ' The URL and the error text go to the load-error log as two separate lines in the
            ' application folder, before any proxy-specific handling.
            Call AppState.WriteLog(AppState.AppDirectory & UiStrings.LoadErrorLogFile(), True, " " & e.Url)
            Call AppState.WriteLog(AppState.AppDirectory & UiStrings.LoadErrorLogFile(), True, " " & e.ErrorMessage)
            'ability to tell what proxy issue is
            If e.ErrorMessage = "ERR_PROXY_CONNECTION_FAILED" Then
                Try
                    Call AppState.WriteLog(AppState.AppDirectory & UiStrings.LoadErrorLogFile(), True, " " & DatabaseHelper.SelectString(UiStrings.ProxyQueryTable(), UiStrings.ProxyQueryColumn(), UiStrings.ProxyQueryFilter() & AppState.CurrentAccount & UiStrings.ProxyQueryFilterEnd(), UiStrings.EmptyValue()))
                    Call AppState.WriteLog(AppState.AppDirectory & UiStrings.LoadErrorLogFile(), True, " Proxy Null (True/False) " & (_mainBrowser.Engine.Options.Proxy Is Nothing))
                    If Not _mainBrowser.Engine.Options.Proxy Is Nothing Then
                        Call AppState.WriteLog(AppState.AppDirectory & UiStrings.LoadErrorLogFile(), True, " Proxy User Name " & _mainBrowser.Engine.Options.Proxy.UserName)
                    End If
                Catch
                    Call AppState.WriteLog(AppState.AppDirectory & UiStrings.LoadErrorLogFile(), True, " Proxy Null 2")
                End Try
                MsgBox("Failed to connect to proxy. A new window will appear, where your proxy credentials are stored. " _
                    + "Please store your proxy username and password.")
                ' The settings dialog opens on its proxy tab and blocks until the user closes it;
                ' the main form is then closed, so new credentials take effect only on a later
                ' start.
                Dim Form2 = New SettingsForm
                Form2.ActiveTabName = UiStrings.ProxyTabName()

                Form2.ShowDialog()

                MsgBox("Failed to load the webpage due to proxy failure. " _
                       + "Please try again. " _
                       + "If the problem persists, please contact the developer.")

                Me.Close()

            End If

        End If


    End Sub
#End Region

#Region " Splash Screen "
    ''' <summary>
    ''' Runs the start-up licence sequence. It offers an update when the recorded version number is
    ''' higher than the running build, then checks activation and shows the licence wizard when that
    ''' check fails. If the second check still fails, or the server reports too many machines, the
    ''' process exits. The method then sets AppState.LicenseOver and AppState.PaidOrSerialKey from
    ''' either the evaluation state or the user data on the licence server. Later code reads those
    ''' two values to decide between trial and paid behaviour.
    ''' </summary>
    Private Sub CheckLicense()

        Trace.TraceInformation("*Starting to Check Date and Time*")

        Dim AttemptToActivate As Boolean = False
        Dim ErrorMessage As String = String.Empty

        Dim CurrentLicenseKey As String
        Dim CurrentActivationKey As String
        Dim UserDataMessage As String
        Dim ActivateTriedWhileOpenLicense As Boolean
        Dim HasFixedActivationsIssued As Boolean
        Dim CurrentVersion As String
        ' Despite its name, this is the version of the build that is running now, taken from
        ' Application.ProductVersion.
        Dim LastVersionLaunchedVersion As Version = New Version(Application.ProductVersion)

        ' A leftover activation-fix file in the application folder is deleted on this start.
        If Not File.Exists(AppState.AppDirectory & UiStrings.ActivationFixFile()) Then
            HasFixedActivationsIssued = True
        Else
            File.Delete(AppState.AppDirectory & UiStrings.ActivationFixFile())
        End If

        HasFixedActivationsIssued = False

        CurrentVersion = AppState.DownloadText(UiStrings.VersionFile(), False)
        Trace.TraceInformation("Currently Installed Version: " & CurrentVersion)

        _currentTarget = CStr(LastVersionLaunchedVersion.Major & UiStrings.VersionSeparator() & LastVersionLaunchedVersion.Minor & UiStrings.VersionSeparator() & LastVersionLaunchedVersion.Build & UiStrings.VersionSeparator() & LastVersionLaunchedVersion.Revision)
        ' The comparison is skipped when the stored version, with its separators removed, is not
        ' numeric, for example when it is empty.
        If IsNumeric(Replace(CurrentVersion, UiStrings.VersionSeparator(), UiStrings.EmptyValue(), 1, -1, CompareMethod.Binary)) Then
            If CInt(Replace(CurrentVersion, UiStrings.VersionSeparator(), UiStrings.EmptyValue(), 1, -1, CompareMethod.Binary)) > (CInt(Replace(_currentTarget, UiStrings.VersionSeparator(), UiStrings.EmptyValue(), 1, -1, CompareMethod.Binary))) Then
                Dim Form2 = New UpdateForm
                Form2.AutoStart = True
                Form2.ShowDialog()
                AppState.IsFreeTrialUsed()
            End If
        End If

        ' ReadKeys fills both keys through ByRef arguments; they are logged only in masked form.
        AppState.License.QlmLicenseObject.ReadKeys(CurrentLicenseKey, CurrentActivationKey)
        Trace.TraceInformation("Current License Key: " & MaskKey(CurrentLicenseKey))
        Trace.TraceInformation("Current Activation Key: " & MaskKey(CurrentActivationKey))

        If HasFixedActivationsIssued = True Then
            'QLM Log report when activation key is pulled on this particular instance
            AppState.WriteLog(AppState.AppDirectory & UiStrings.ActivationLogFile(), False, UiStrings.LogLinePrefix() & CStr(Now) & " Current License Key: " & MaskKey(CurrentLicenseKey))
            AppState.WriteLog(AppState.AppDirectory & UiStrings.ActivationLogFile(), True, " Current License Key: " & MaskKey(CurrentLicenseKey))
            AppState.WriteLog(AppState.AppDirectory & UiStrings.ActivationLogFile(), True, " Current Activation Key: " & MaskKey(CurrentActivationKey))

        End If

        If HasFixedActivationsIssued = True Then
            AppState.WriteLog(AppState.AppDirectory & UiStrings.ActivationLogFile(), True, UiStrings.LogKeysRead())
        End If

        ' CheckActivationStatus returns False when the machine is not activated and passes its
        ' reason back in ErrorMessage. That reason is kept in _dataFolder before the wizard opens,
        ' because the wizard's setup and its handlers read it.
        If AppState.License.CheckActivationStatus(System.Environment.MachineName, AttemptToActivate, ErrorMessage) = False Then
            Trace.TraceInformation("New Error Message: " & ErrorMessage)
            If HasFixedActivationsIssued = True Then
                AppState.WriteLog(AppState.AppDirectory & UiStrings.ActivationLogFile(), True, " Trait: " & ErrorMessage)
            End If

            _dataFolder = ErrorMessage

            ' ShowLicenseWizard blocks until the dialog closes. The status is then checked again,
            ' and a second failure ends the whole process with exit code 0.
            ShowLicenseWizard()
            ' Recording that the wizard has already been shown stops the evaluation branch below
            ' from opening it a second time on the same start.
            ActivateTriedWhileOpenLicense = True

            If AppState.License.CheckActivationStatus(System.Environment.MachineName, AttemptToActivate, ErrorMessage) = False Then
                System.Environment.Exit(0)
            End If

            Trace.TraceInformation("Altered Error Message==1: " & ErrorMessage)

            If HasFixedActivationsIssued = True Then
                AppState.WriteLog(AppState.AppDirectory & UiStrings.ActivationLogFile(), True, " Trait2: " & ErrorMessage)

            End If

            ' Even after a passing re-check, an error text that reports more machines than the
            ' licence allows ends the process.
            If ErrorMessage.Contains("more machines than the allowed") Then
                System.Environment.Exit(0)
            End If

        Else
            If HasFixedActivationsIssued = True Then
                AppState.WriteLog(AppState.AppDirectory & UiStrings.ActivationLogFile(), True, " Fix Failure: ")

            End If

        End If

        ' Feature 4 of the current key decides whether an evaluation key is treated as a trial
        ' (feature off) or allowed through to the paid-status check below (feature on).
        Dim LicenseFormsAllowed As Boolean = AppState.License.QlmLicenseObject.IsFeatureEnabled(4)

        ' An evaluation key without feature 4 gets the wizard once, unless it was already shown
        ' above; the process exits if activation still fails afterwards.
        If AppState.License.QlmLicenseObject.IsEvaluation() = True And LicenseFormsAllowed = False And ActivateTriedWhileOpenLicense = False Then
            Trace.TraceInformation("New Error Message--Trial===1: " & ErrorMessage)

            ShowLicenseWizard()

            If AppState.License.CheckActivationStatus(System.Environment.MachineName, AttemptToActivate, ErrorMessage) = False Then
                System.Environment.Exit(0)

            End If

            Trace.TraceInformation("Altered Error Message--Trial===2: " & ErrorMessage)
        End If

        Trace.TraceInformation("Evaluation Is Enabled: " & LicenseFormsAllowed)
        Trace.TraceInformation("License valid: " & AppState.License.IsEvaluation)
        Trace.TraceInformation("EvaluationRemainingDays: " & AppState.License.EvaluationRemainingDays)

        ' Evaluation keys without feature 4 are marked with the trial status and not paid, and the
        ' server user-data check below is skipped.
        If AppState.License.IsEvaluation = True And LicenseFormsAllowed = False Then
            Trace.TraceInformation("Check License")
            If HasFixedActivationsIssued = True Then
                AppState.WriteLog(AppState.AppDirectory & UiStrings.ActivationLogFile(), True, " Valid License!")

            End If
            AppState.LicenseOver = UiStrings.TrialStatus()
            AppState.PaidOrSerialKey = False
            Trace.TraceInformation("Check License: Exit/")
            Exit Sub
        End If

        Trace.TraceInformation("Check Paid Status- Evaluation: " & LicenseFormsAllowed)
        Trace.TraceInformation("Check Paid Status- IsEvaluation: " & AppState.License.IsEvaluation)
        Trace.TraceInformation("Check Paid=1")

        Try
            ' The loop asks the licence server for the user data of the stored key. Empty data
            ' marks the licence as a trial. Otherwise the <Last> and <TotalActivations> values are
            ' stored. When <Last> contains "Yes" and <TotalActivations> is empty, the registration
            ' form is shown and the keys are read and queried again. The loop repeats until the
            ' server data no longer matches that case.
            While 1 = 1
                ' The keys are read again on each pass because the registration form or the wizard
                ' may have stored new ones.
                AppState.License.QlmLicenseObject.ReadKeys(CurrentLicenseKey, CurrentActivationKey)
                Dim UserNumbers As String = AppState.License.QlmLicenseObject.GetUserData(AppState.License.QlmLicenseObject.DefaultWebServiceUrl, CurrentLicenseKey, UserDataMessage)
                Trace.TraceInformation("Activations Variable: " & UserDataMessage)
                Trace.TraceInformation("Get User Name: " & UserNumbers)

                If HasFixedActivationsIssued = True Then
                    AppState.WriteLog(AppState.AppDirectory & UiStrings.ActivationLogFile(), True, " Activation Variable: " & UserDataMessage)
                    AppState.WriteLog(AppState.AppDirectory & UiStrings.ActivationLogFile(), True, " Get UserName: " & UserNumbers)

                End If

                If UserNumbers = UiStrings.EmptyValue() Then
                    Trace.TraceInformation("Manipulate Feature")
                    AppState.LicenseOver = UiStrings.TrialStatus()
                    Exit While
                Else
                    AppState.LicenseOver = CStr(AppState.GetBetween(UserNumbers, "<Last>", "</Last>", False))
                    AppState.TrialOverLicense = CStr(AppState.GetBetween(UserNumbers, "<TotalActivations>", "</TotalActivations>", False))

                    If AppState.LicenseOver.Contains("Yes") And AppState.TrialOverLicense = UiStrings.EmptyValue() Then
                        Dim Form2 As AccountRegistrationForm = New AccountRegistrationForm()
                        Form2.ShowDialog()
                    Else
                        Exit While
                    End If
                End If

            End While

            ' Leaving the loop by either Exit While, including the empty-data trial case, sets
            ' PaidOrSerialKey to True.
            AppState.PaidOrSerialKey = True
            Trace.TraceInformation("PaidSerial is on")

        Catch ex As Exception
            ' Any failure while querying or parsing the user data leaves the licence marked "ERROR
            ' SYSTEM" and not paid, so start-up continues instead of stopping.
            Trace.TraceInformation("Error Updating License: " & ex.Message)
            AppState.WriteLog(AppState.AppDirectory & UiStrings.ActivationLogFile(), True, UiStrings.LicenseUpdateError())
            AppState.LicenseOver = "ERROR SYSTEM"
            AppState.PaidOrSerialKey = False

        End Try

    End Sub

#End Region

#Region " Paid & Activation "

    ''' <summary>
    ''' Builds and shows the licence wizard as a modal dialog. Its settings are loaded from an
    ''' embedded XML resource that exists on disk only between extraction and LoadSettings. Controls
    ''' are reached by their position in the wizard's control tree, so every index holds only for
    ''' that layout.
    ''' </summary>
    Private Sub ShowLicenseWizard()
        Dim AssemblyPath As String = Path.GetDirectoryName(Assembly.GetExecutingAssembly.Location)
        _licenseWizard = New QlmControls.QlmLicenseWizard

        ' FileMode.Create in ExtractResourceToFile overwrites any file left at the same path.
        Me.ExtractResourceToFile("QLMsettings.xml", AppState.AppDirectory & UiStrings.QlmSettingsFile())
        Dim Message As String

        _licenseWizard.LoadSettings(AppState.AppDirectory & UiStrings.QlmSettingsFile(), Message)

        File.Delete(AppState.AppDirectory & UiStrings.QlmSettingsFile())
        _licenseWizard.qlmWizardControl.QlmWizardTitle = "KEY NEEDED"
        _licenseWizard.qlmWizardControl.QlmShowWizardVersion = True
        _licenseWizard.qlmWizardControl.PostInitialize()

        ' Try closes the wizard without activating; Activate is routed to OnActivate, which does
        ' its own release, order-lookup and store handling.
        AddHandler _licenseWizard.qlmWizardControl.QlmTry, AddressOf CloseWizard
        AddHandler _licenseWizard.qlmWizardControl.QlmActivate, AddressOf OnActivate

        ' A button and the key text box in the first page are found by position, and their
        ' handlers adjust labels as the user works.
        AddHandler _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(10).Click, AddressOf ResetEvaluationFields

        AddHandler _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(5).TextChanged, AddressOf OnKeyTextChanged

        'Hide Serial Number Label
        _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(1).Visible = False
        _licenseWizard.qlmWizardControl.Controls(0).Controls(0).Controls(1).Text = "Premium Service ~"

        Dim PopulateLicenseKey As Boolean

        Try


            ' The text at this position is parsed as a version label. When it contains "Version",
            ' the part before its first space is read as an integer, so a label "8 Version" gives
            ' 8, which is above 7 and switches the page to the server-error layout. A text
            ' containing "Error" does the same. A label that is not numeric makes CInt throw, and
            ' the empty Catch then leaves the page unchanged.
            Dim VersionNumber As String = _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(6).Text

            Trace.TraceInformation("Error Version Number: " & VersionNumber)
            If VersionNumber.Contains("Version") Then
                VersionNumber = Mid(VersionNumber, 1, VersionNumber.IndexOf(" ")).Trim()
                If CInt(VersionNumber) > 7 Then
                    PopulateLicenseKey = True
                End If
            ElseIf VersionNumber.Contains("Error") Then
                PopulateLicenseKey = True
            End If

            If PopulateLicenseKey = True Then
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(5).Visible = True
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(5).Text = "Error contacting server"
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(6).Visible = False
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(8).Visible = False
                _licenseWizard.qlmWizardControl.Controls(0).Controls(0).Controls(0).Visible = False
            End If
        Catch

        End Try

        Try
            ' When _dataFolder was never set, because the first activation check passed, Contains
            ' throws and the Catch skips the rest of this block, including the version label
            ' below.
            If _dataFolder.Contains(UiStrings.ActivatedMarker()) Then
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(5).Text = "Already Activated!!!"
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(6).Visible = False
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(8).Visible = False
                _licenseWizard.qlmWizardControl.Controls(0).Controls(0).Controls(0).Visible = False
                _licenseWizard.qlmWizardControl.Controls(0).Controls(0).Controls(3).Text = "Premium Service Prepopulated Serial Number Error"
            End If

            ' The placeholder prompt is compared in lower case, so it is replaced whatever its
            ' casing, but only for evaluation keys.
            If AppState.License.QlmLicenseObject.IsEvaluation() = True And LCase(_licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(5).Text) = "enter order number or serial key" Then
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(5).Text = "Request Unlock Key/ input here"
            End If

            ' The status-page changes are applied only when the control at that position is the
            ' one named "lblStatus", which guards against a different control layout.
            If _licenseWizard.qlmWizardControl.Controls(2).Controls(2).Name = "lblStatus" Then
                'Removes the license image in the center of the launch box
                CType(_licenseWizard.qlmWizardControl.Controls(2).Controls(1), PictureBox).Image = Nothing

                Dim BuildVersion As New Version(Application.ProductVersion)

                _licenseWizard.qlmWizardControl.Controls(2).Controls(2).Text = "Premium Service " & BuildVersion.Major & UiStrings.VersionSeparator() & BuildVersion.Minor & UiStrings.VersionSeparator() & BuildVersion.Build & UiStrings.VersionSeparator() & BuildVersion.Revision

            End If
        Catch

        End Try

        ' Control returns to CheckLicense only after the wizard closes, whether through Try, a
        ' successful ActivateKey, or a purchase message in OnActivate.
        _licenseWizard.ShowDialog()
    End Sub

    Private Sub CloseWizard()
        _licenseWizard.Close()
    End Sub

    ''' <summary>
    ''' Runs on a click of the wizard button wired up in ShowLicenseWizard. It clears the built-in
    ''' evaluation key from the key box, replaces a "System Busy" status, and hides the serial
    ''' fields when the saved activation error carries the activated or "Prepopulated" marker. Any
    ''' exception, such as a missing control at an index, is swallowed.
    ''' </summary>
    Private Sub ResetEvaluationFields()

        Try
            _licenseWizard.qlmWizardControl.Controls(0).Controls(0).Controls(1).Text = "Premium Service ~"

            ' The key box is cleared only when it still holds the wizard's own evaluation key, so
            ' a key typed by the user is kept.
            If _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(4).Text = _licenseWizard.qlmWizardControl.QlmEvaluationLicenseKey Then
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(4).Text = UiStrings.EmptyValue()

            End If

            If _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(9).Text.Contains("System Busy") Then
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(7).Text = UiStrings.EmptyValue()
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(9).Text = "Premium Service Activated"
            End If

            If _dataFolder.Contains(UiStrings.ActivatedMarker()) Then
                _licenseWizard.qlmWizardControl.Controls(0).Controls(0).Controls(0).Visible = False
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(1).Text = UiStrings.EmptyValue()
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(2).Visible = False

            End If

            If _dataFolder.Contains("Prepopulated") Then
                _licenseWizard.qlmWizardControl.Controls(0).Controls(0).Controls(0).Visible = False
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(1).Text = UiStrings.EmptyValue()
                _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(2).Visible = False
            End If

            ' The panel hidden by the marker checks above is shown again for evaluation keys whose
            ' prompt reads "Please Enter Number:".
            If AppState.License.QlmLicenseObject.IsEvaluation() = True And _licenseWizard.qlmWizardControl.Controls(1).Controls(1).Controls(0).Controls(6).Text.Contains("Please Enter Number:") Then
                _licenseWizard.qlmWizardControl.Controls(0).Controls(0).Controls(0).Visible = True
            End If
        Catch

        End Try

    End Sub

    ''' <summary>
    ''' Each change to the key text hides the serial and status labels and shows the title label
    ''' again; when the saved activation error carries the activated marker, the top panel stays
    ''' hidden.
    ''' </summary>
    Private Sub OnKeyTextChanged()
        _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(1).Visible = False
        _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(2).Visible = False
        _licenseWizard.qlmWizardControl.Controls(0).Controls(0).Controls(3).Visible = True

        If _dataFolder.Contains(UiStrings.ActivatedMarker()) Then
            _licenseWizard.qlmWizardControl.Controls(0).Controls(0).Controls(0).Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Handles the wizard's Activate result by its message text. For the already-activated,
    ''' prepopulated, server-contact and "therapeutic" cases, the key is released on the server and
    ''' activated again on this machine. For expired or unrecognised keys, the input is sent as an
    ''' order ID to get an activation key. A message containing "Purchase" is shown in a box and
    ''' closes the wizard.
    ''' </summary>
    Private Sub OnActivate(ByVal sender As Object, ByVal e As QlmControls.v10.ActivateEventArgs)
        Trace.TraceInformation("*QLM Activiation*")

        Trace.TraceInformation("Responce Message: " & e.message)
        Trace.TraceInformation("Response Key: " & MaskKey(e.activationKey))

        Dim riskDetected As String

        ' Every phrase test uses the lower-cased message, so "Already Activated" matches too.
        If LCase(e.message).Contains("already activated") Or LCase(e.message).Contains("prepopulated") Or LCase(e.message).Contains("contacting server") Or LCase(e.message).Contains("therapeutic") Then
            AppState.License.QlmLicenseObject.ReleaseLicense(AppState.License.QlmLicenseObject.DefaultWebServiceUrl, e.activationKey, UiStrings.EmptyValue(),
            riskDetected)

            Trace.TraceInformation("Release Risk Detected: " & riskDetected)

            ActivateKey(e.activationKey)

        ElseIf LCase(e.message).Contains("expired") Or LCase(e.message).Contains("not recognized") Then
            Trace.TraceInformation("A dynamic new order is being processed via store.example...")
            _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(1).Text = "Toolkit launch permissions..."
            ' DoEvents repaints the status label before the blocking order-ID lookup starts.
            Application.DoEvents()

            ' Line breaks are removed from the entered text before it is sent as an order ID, so a
            ' key pasted over several lines still matches.
            Dim ActivationNumber As String = AppState.License.QlmLicenseObject.GetActivationKeyFromOrderID(AppState.License.QlmLicenseObject.DefaultWebServiceUrl, Replace(e.activationKey, UiStrings.KeyLineBreak(), UiStrings.EmptyValue(), 1, -1, CompareMethod.Binary), riskDetected)

            Trace.TraceInformation("New Activation Number: " & MaskKey(ActivationNumber))
            Trace.TraceInformation("New Error Message: " & riskDetected)

            ' The returned key is activated only when the server reply contains "no error" and the
            ' key is not empty. Either way the status label then shows the original message.
            If riskDetected.Contains("no error") And Not ActivationNumber = UiStrings.EmptyValue() Then
                Trace.TraceInformation("Activation Number Found")
                ActivateKey(ActivationNumber)
            End If

            _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(1).Text = e.message

        ElseIf e.message.Contains("Purchase") Then

            MsgBox(e.message)
            _licenseWizard.Close()

            ' Returning here keeps the status labels below from being made visible on a wizard
            ' that has already closed.
            Exit Sub
        End If

        _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(1).Visible = True
        _licenseWizard.qlmWizardControl.Controls(1).Controls(0).Controls(0).Controls(2).Visible = True

    End Sub

    ''' <summary>
    ''' Activates LicenseKey for this computer's ID and version on the default licence service. A
    ''' reply that contains an activation-key element counts as success: the key pair is stored and
    ''' the wizard is closed. When the reply instead matches one of the phrases handled in
    ''' OnActivate, the key is released and activated once more; a second failure leaves the wizard
    ''' open.
    ''' </summary>
    Private Sub ActivateKey(ByVal LicenseKey As String)
        Dim remark As String

        AppState.License.QlmLicenseObject.ActivateLicense(AppState.License.QlmLicenseObject.DefaultWebServiceUrl,
        LicenseKey, AppState.License.QlmLicenseObject.ComputerID, AppState.License.QlmLicenseObject.ComputerIdentifier, AppState.License.QlmLicenseObject.Version, UiStrings.EmptyValue(),
        remark)

        Trace.TraceInformation("Reinstall open: " & remark)

        Dim ActivationKey As String

        If remark.Contains(UiStrings.ActivationKeyStartTag()) Then

            Trace.TraceInformation("We Have a SUCCESS!!!")

            ' The activation key is the text between the start tag and "</ActivationKey>" in the
            ' reply, and StoreKeys saves it with the licence key that was used.
            ActivationKey = CStr(AppState.GetBetween(remark, UiStrings.ActivationKeyStartTag(), "</ActivationKey>", False))
            AppState.License.QlmLicenseObject.StoreKeys(LicenseKey, ActivationKey)
            _licenseWizard.Close()
            Exit Sub
        End If

        If LCase(remark).Contains("already activated") Or LCase(remark).Contains("prepopulated") Or LCase(remark).Contains("contacting server") Or LCase(remark).Contains("therapeutic") Then
            ' The reply string is reused for each result, so the trace lines show the release
            ' result first and then the result of the second activation.
            AppState.License.QlmLicenseObject.ReleaseLicense(AppState.License.QlmLicenseObject.DefaultWebServiceUrl, LicenseKey, UiStrings.EmptyValue(), remark)
            Trace.TraceInformation(UiStrings.ReleaseResultLabel() & remark)

            AppState.License.QlmLicenseObject.ActivateLicense(AppState.License.QlmLicenseObject.DefaultWebServiceUrl,
            LicenseKey, AppState.License.QlmLicenseObject.ComputerID, AppState.License.QlmLicenseObject.ComputerIdentifier, AppState.License.QlmLicenseObject.Version, UiStrings.EmptyValue(),
            remark)
            Trace.TraceInformation(UiStrings.ReactivateResultLabel() & remark)

            If remark.Contains(UiStrings.ActivationKeyStartTag()) Then
                Trace.TraceInformation("We Have a SUCCESS!!!")

                ActivationKey = CStr(AppState.GetBetween(remark, UiStrings.ActivationKeyStartTag(), "</ActivationKey>", False))
                AppState.License.QlmLicenseObject.StoreKeys(LicenseKey, ActivationKey)
                _licenseWizard.Close()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Shows only the last four characters of a key, so "ABCD-1234-WXYZ" is logged as "****WXYZ".
    ''' Empty, Nothing, or four-character-or-shorter keys all give "****", so no part of them
    ''' appears.
    ''' </summary>
    Private Shared Function MaskKey(ByVal key As String) As String
        If String.IsNullOrEmpty(key) OrElse key.Length <= 4 Then
            Return "****"
        End If
        Return "****" & key.Substring(key.Length - 4)
    End Function

    Public Sub ExtractResourceToFile(ResourceName As String, OutputFileName As String)
        Dim ResourceNames As String() = Assembly.GetExecutingAssembly().GetManifestResourceNames()

        ' The resource name must match the manifest name exactly; when no resource matches,
        ' GetManifestResourceStream returns Nothing and CopyTo throws.
        Using resourceStream As Stream = Assembly.GetExecutingAssembly().GetManifestResourceStream(ResourceName)
            Using resourceFile As New FileStream(OutputFileName, FileMode.Create, FileAccess.Write)
                resourceStream.CopyTo(resourceFile)
            End Using
        End Using
    End Sub

#End Region

#Region " Temp Hidden "
#Region " Checking Online Tracking "

    Private Function IsTampered() As Boolean

    End Function

#End Region

#End Region

#Region " REG ACTIONS "
    ''' <summary>
    ''' Checks whether a per-user and a per-machine registry key can be opened for writing.
    ''' AppState.StartupStage works as a progress marker: each step sets the next value from 31 to 39, so
    ''' its last value shows how far the check got. A missing key only yields Nothing and a trace
    ''' line, while a denied write access throws and ends with 399.
    ''' </summary>
    Private Sub CheckRegistryAccess()

        Try
            AppState.StartupStage = 31
            Trace.TraceInformation("Checking Registry Temp Locked")

            ' Opening with writable set to True is what makes this a write-access test; without
            ' that permission the call throws instead of returning Nothing.
            Dim currentUserKey As RegistryKey = Registry.CurrentUser.OpenSubKey("SOFTWARE\Microsoft\Windows\Shell\BagMRU", True)

            AppState.StartupStage = 32

            Trace.TraceInformation("RXmn60aR2if")
            If currentUserKey Is Nothing Then
                AppState.StartupStage = 33

                Trace.TraceInformation(UiStrings.RegistryUserKeyMissing())
            Else
                AppState.StartupStage = 34
                Trace.TraceInformation(UiStrings.RegistryUserKeyFound())
                currentUserKey.Close()

            End If

            AppState.StartupStage = 35
            Trace.TraceInformation(UiStrings.RegistryMachineKeyCheck())

            Dim localMachineKey As RegistryKey = Registry.LocalMachine.OpenSubKey(UiStrings.MachineRegistryPath(), True)

            AppState.StartupStage = 36
            Trace.TraceInformation(UiStrings.RegistryMachineKeyOpened())

            If localMachineKey Is Nothing Then
                AppState.StartupStage = 37
                Trace.TraceInformation(UiStrings.RegistryMachineKeyMissing())
            Else
                AppState.StartupStage = 38
                Trace.TraceInformation(UiStrings.RegistryMachineKeyFound())
                localMachineKey.Close()

            End If

            AppState.StartupStage = 39
            Trace.TraceInformation(UiStrings.RegistryCheckDone())

        Catch ex As Exception

            AppState.StartupStage = 399
            Trace.TraceInformation("RX3n56b0: " & ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Replaces DatabaseHelper.Connection with a new SQLite connection, so every later
    ''' DatabaseHelper query uses the file chosen here. A new database file is opened and then given
    ''' the configured password through ChangePassword. The current file is opened with no Password
    ''' in the connection string before ChangePassword is applied with the empty value.
    ''' </summary>
    Private Sub OpenLicenseDatabase(ByVal NewDB As Boolean)

        DatabaseHelper.Connection = New SQLiteConnection()

        If NewDB Then
            DatabaseHelper.Connection.ConnectionString = "Data Source=" & AppState.AppDirectory & UiStrings.NewDatabaseFile()
            DatabaseHelper.Connection.Open()

            DatabaseHelper.Connection.ChangePassword(UiStrings.DatabasePassword())
        Else
            DatabaseHelper.Connection.ConnectionString = "Data Source=" & AppState.AppDirectory & UiStrings.CurrentDatabaseFile()
            DatabaseHelper.Connection.Open()
            DatabaseHelper.Connection.ChangePassword(UiStrings.EmptyValue())

        End If

    End Sub


    ''' <summary>
    ''' Runs on every click of the home navigation button. It asks the licence service for the
    ''' latest release and compares its build with the running version part by part. The result
    ''' is stored in AppState.TotalNewVersionAvailable; when it is
    ''' True, CheckForUpdate runs and the header text changes.
    ''' </summary>
    Private Sub CheckForUpdates() Handles btnNavHome.Click

        Try

            Dim NewVersion As String
            Dim LocalVersion As Version = New Version(Application.ProductVersion)
            _currentTarget = LocalVersion.Major & UiStrings.VersionSeparator() & LocalVersion.Minor & UiStrings.VersionSeparator() & LocalVersion.Build & UiStrings.VersionSeparator() & LocalVersion.Revision

            Dim DownloadUrl As String

            Dim FileName As String

            Dim LatestVersion As String

            ' The newest release comes back through the ByRef LatestVersion argument, and its version
            ' is read from the <Build> element of that text.
            AppState.License.QlmLicenseObject.GetLatestVersion(AppState.License.QlmLicenseObject.DefaultWebServiceUrl, 5, 3, 0,
            DownloadUrl, FileName, LatestVersion)

            Trace.TraceInformation("Current Version: " & _currentTarget)
            Trace.TraceInformation("Release Version: " & LatestVersion)

            NewVersion = AppState.GetBetween(LatestVersion, "<Build>", "</Build>", False)

            Try

                If LocalVersion < New Version(NewVersion) Then

                    AppState.TotalNewVersionAvailable = True

                Else
                    AppState.TotalNewVersionAvailable = False

                End If

            Catch ex As Exception

                AppState.TotalNewVersionAvailable = False

            End Try

            Trace.TraceInformation("New Version Available: " & AppState.TotalNewVersionAvailable)

            If AppState.TotalNewVersionAvailable = True Then
                Call CheckForUpdate()
                lblHeader.Text = UiStrings.NewsHeader()
            End If
        Catch ex As Exception
            ' A failure of the service call or of the XML extraction lands here, leaving
            ' TotalNewVersionAvailable with whatever value it had before.
            Trace.TraceInformation("No New Updates Available")

        End Try


    End Sub

    Private Sub CheckForUpdatesToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles CheckForUpdatesToolStripMenuItem.Click
        Dim frmUpdate As New UpdateForm
        frmUpdate.AutoStart = True
        frmUpdate.ShowDialog()
    End Sub

    Private Sub LicenseInformationToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles LicenseInformationToolStripMenuItem.Click
        Dim frmLicence As New LicenceKeyForm
        frmLicence.ShowDialog()
    End Sub

    Private Sub BuyNowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles BuyNowToolStripMenuItem.Click
        Dim frmPurchase As New PurchaseForm
        frmPurchase.ShowDialog()
    End Sub


#End Region


End Class
