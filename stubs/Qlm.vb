' Stand-in for the QLM licence library and wizard (QlmLicenseLib, QlmControls): a licence server that always refuses; GetLatestVersion reads the release record (<Build>, <DownloadUrl>, <FileName>) from latestversion.xml at the service's address.
Imports System.IO
Imports System.Net

Namespace QlmLicenseLib

    Public Class QlmLicense
        Friend Const Refusal As String = "The licence server refused the request: no key is accepted."

        Private _licenseKey As String = String.Empty
        Private _activationKey As String = String.Empty

        ' The licence web service's address: the program's setting QlmWebServiceUrl (App.config), the stand-in server on this machine.
        Public Property DefaultWebServiceUrl As String = If(Global.System.Configuration.ConfigurationManager.AppSettings("QlmWebServiceUrl"), String.Empty)
        Public Property ComputerID As String = String.Empty
        Public Property ComputerIdentifier As String = String.Empty
        Public Property Version As String = String.Empty

        ''' <summary>
        ''' Keys come only from an earlier StoreKeys call on this same object, and nothing is read
        ''' from the machine, so a new instance yields empty keys; the real library reads keys that
        ''' were stored earlier on the machine.
        ''' </summary>
        Public Sub ReadKeys(ByRef licenseKey As String, ByRef activationKey As String)
            licenseKey = _licenseKey
            activationKey = _activationKey
        End Sub

        Public Sub StoreKeys(licenseKey As String, activationKey As String)
            _licenseKey = licenseKey
            _activationKey = activationKey
        End Sub

        ''' <summary>
        ''' Always False, unlike the real library, which answers from the stored license.
        ''' </summary>
        Public Function IsEvaluation() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' The feature number is ignored and the answer is always False, so no feature is ever
        ''' enabled in this stub, unlike the real library, which checks the license's features.
        ''' </summary>
        Public Function IsFeatureEnabled(feature As Integer) As Boolean
            Return False
        End Function

        Public Function IsFeatureEnabledEx(featureSet As Integer, feature As Integer) As Boolean
            Return False
        End Function

        Public Function GetUserData(webServiceUrl As String, licenseKey As String, ByRef message As String) As String
            message = Refusal
            Return String.Empty
        End Function

        Public Sub SetUserData(webServiceUrl As String, licenseKey As String, userData As String, ByRef response As String)
            response = Refusal
        End Sub

        ''' <summary>
        ''' All arguments are ignored and no web service is contacted; the response is always the
        ''' refusal text rather than the server's reply, so activation cannot succeed in this stub.
        ''' </summary>
        Public Sub ActivateLicense(webServiceUrl As String, licenseKey As String, computerID As String, computerName As String, version As String, userData As String, ByRef response As String)
            response = Refusal
        End Sub

        Public Sub ReleaseLicense(webServiceUrl As String, licenseKey As String, computerID As String, ByRef response As String)
            response = Refusal
        End Sub

        Public Function GetActivationKeyFromOrderID(webServiceUrl As String, orderID As String, ByRef response As String) As String
            response = Refusal
            Return String.Empty
        End Function

        Public Sub GetSubscriptionExpiryDate(webServiceUrl As String, activationKey As String, computerKey As String, ByRef expiryDate As String)
            expiryDate = String.Empty
        End Sub

        Public Sub GetLatestVersion(webServiceUrl As String, productID As Integer, majorVersion As Integer, minorVersion As Integer, ByRef downloadUrl As String, ByRef fileName As String, ByRef latestVersion As String)
            downloadUrl = String.Empty
            fileName = String.Empty
            latestVersion = String.Empty
            If Not (webServiceUrl.StartsWith("http://", StringComparison.OrdinalIgnoreCase) Or webServiceUrl.StartsWith("https://", StringComparison.OrdinalIgnoreCase)) Then Return
            Try
                Dim request = CType(WebRequest.Create(New Uri(New Uri(webServiceUrl), "latestversion.xml")), HttpWebRequest)
                request.Timeout = 15000
                Using response = request.GetResponse(), reader As New StreamReader(response.GetResponseStream())
                    latestVersion = reader.ReadToEnd()
                End Using
                downloadUrl = Element(latestVersion, "DownloadUrl")
                fileName = Element(latestVersion, "FileName")
            Catch ex As WebException
            End Try
        End Sub

        Private Shared Function Element(text As String, name As String) As String
            Dim first As Integer = text.IndexOf("<" & name & ">", StringComparison.Ordinal)
            If first < 0 Then Return String.Empty
            first += name.Length + 2
            Dim last As Integer = text.IndexOf("</" & name & ">", first, StringComparison.Ordinal)
            Return If(last < 0, String.Empty, text.Substring(first, last - first).Trim())
        End Function
    End Class

End Namespace

Namespace QlmControls.v10

    Public Class ActivateEventArgs
        Inherits EventArgs

        Public Sub New(message As String, activationKey As String)
            Me.message = message
            Me.activationKey = activationKey
        End Sub

        Public ReadOnly Property message As String
        Public ReadOnly Property activationKey As String
    End Class

End Namespace

Namespace QlmControls

    Public Class QlmLicenseWizardControl
        Inherits UserControl

        Private ReadOnly _logo As New PictureBox With {.Location = New Point(8, 8), .Size = New Size(40, 40), .BorderStyle = BorderStyle.FixedSingle}
        Private ReadOnly _title As Label = NewLabel(56, 2, 400, "License Activation")
        Private ReadOnly _version As Label = NewLabel(56, 19, 400, "Wizard v10")
        Private ReadOnly _keyBox As New TextBox With {.Location = New Point(110, 62), .Size = New Size(340, 23)}
        Private ReadOnly _result As Label = NewLabel(80, 150, 370, String.Empty)
        Private ReadOnly _activate As New Button With {.Text = "Activate", .Location = New Point(370, 180), .Size = New Size(80, 26)}
        Private ReadOnly _try As New Button With {.Text = "Try", .Location = New Point(8, 8), .Size = New Size(80, 26)}

        Public Event QlmTry As EventHandler
        Public Event QlmActivate As EventHandler(Of v10.ActivateEventArgs)

        Public Property QlmWizardTitle As String = "License Activation"
        Public Property QlmShowWizardVersion As Boolean
        Public Property QlmEvaluationLicenseKey As String = String.Empty

        Public Sub New()
            _result.Height = 28
            Dim header As New Panel With {.Location = New Point(0, 0), .Size = New Size(470, 56)}
            Dim headerInner As New Panel With {.Dock = DockStyle.Fill}
            headerInner.Controls.AddRange(New Control() {_logo, _title, _version, NewLabel(56, 36, 400, "Enter your license key.")})
            header.Controls.Add(headerInner)

            Dim pages As New Panel With {.Location = New Point(0, 56), .Size = New Size(470, 214)}
            Dim keyPage As New Panel With {.Dock = DockStyle.Fill}
            Dim keyContent As New Panel With {.Dock = DockStyle.Fill}
            keyContent.Controls.AddRange(New Control() {
                NewLabel(8, 8, 440, "Activate your license"),
                _result,
                NewLabel(8, 150, 70, "Result:"),
                NewLabel(8, 65, 100, "License key:"),
                NewLabel(110, 38, 340, Environment.MachineName),
                _keyBox,
                NewLabel(8, 95, 440, "Type the license key you received, then press Activate."),
                NewLabel(8, 38, 100, "Computer:"),
                NewLabel(8, 120, 440, "Press Try to continue without a key."),
                NewLabel(8, 185, 350, "Not activated"),
                _activate})
            keyPage.Controls.Add(keyContent)
            Dim infoPage As New Panel With {.Dock = DockStyle.Fill, .Visible = False}
            Dim infoContent As New Panel With {.Dock = DockStyle.Fill}
            For i As Integer = 0 To 6
                infoContent.Controls.Add(NewLabel(8, 8 + i * 24, 440, String.Empty))
            Next
            infoPage.Controls.Add(infoContent)
            pages.Controls.AddRange(New Control() {keyPage, infoPage})

            Dim footer As New Panel With {.Location = New Point(0, 270), .Size = New Size(470, 42)}
            Dim lblStatus As Label = NewLabel(140, 14, 320, String.Empty)
            lblStatus.Name = "lblStatus"
            footer.Controls.AddRange(New Control() {_try, New PictureBox With {.Location = New Point(100, 9), .Size = New Size(24, 24)}, lblStatus})

            Controls.AddRange(New Control() {header, pages, footer})
            Size = New Size(470, 312)
            AddHandler _activate.Click, AddressOf OnActivateClick
            AddHandler _try.Click, AddressOf OnTryClick
        End Sub

        Public Sub PostInitialize()
            _title.Text = QlmWizardTitle
            _version.Visible = QlmShowWizardVersion
        End Sub

        Private Sub OnActivateClick(sender As Object, e As EventArgs)
            ' Activate never checks the typed key here: it always shows the refusal and passes it
            ' on in QlmActivate together with whatever text was entered.
            _result.Text = QlmLicenseLib.QlmLicense.Refusal
            RaiseEvent QlmActivate(Me, New v10.ActivateEventArgs(QlmLicenseLib.QlmLicense.Refusal, _keyBox.Text))
        End Sub

        Private Sub OnTryClick(sender As Object, e As EventArgs)
            RaiseEvent QlmTry(Me, EventArgs.Empty)
        End Sub

        Private Shared Function NewLabel(x As Integer, y As Integer, width As Integer, text As String) As Label
            Return New Label With {.Location = New Point(x, y), .Size = New Size(width, 20), .Text = text}
        End Function
    End Class

    Public Class QlmLicenseWizard
        Inherits Form

        Public qlmWizardControl As New QlmLicenseWizardControl With {.Dock = DockStyle.Fill}

        Public Sub New()
            Text = "License Activation"
            FormBorderStyle = FormBorderStyle.FixedDialog
            StartPosition = FormStartPosition.CenterScreen
            MaximizeBox = False
            MinimizeBox = False
            ClientSize = New Size(470, 312)
            Controls.Add(qlmWizardControl)
        End Sub

        ''' <summary>
        ''' The settings file is ignored and message is always empty, whereas the real wizard loads
        ''' its settings from that file.
        ''' </summary>
        Public Sub LoadSettings(settingsFile As String, ByRef message As String)
            message = String.Empty
        End Sub
    End Class

End Namespace
