Imports System.ComponentModel
Imports EO.WebBrowser
Imports Nevron
Imports Nevron.UI.WinForm.Controls
Imports Resources

Partial Public Class MainForm
    Inherits Form

    ''' <summary>
    ''' Read once per form instance; field initializers like this run before the constructor body,
    ''' so before any of the license calls below.
    ''' </summary>
    Private _alertMessage As String = UiStrings.AlertMessageText()
    Private _activeProfile As HttpSession = New HttpSession()
    ''' <summary>
    ''' Untyped ArrayList, so every element comes back as Object and must be cast by whoever reads
    ''' it.
    ''' </summary>
    Private _gatheredItems As ArrayList = New ArrayList()
    Private _headers As ArrayList = New ArrayList()
    ''' <summary>
    ''' Holds the integer that RegisterUserCommand returns for the configured command name, obtained
    ''' once when the form is constructed.
    ''' </summary>
    Private _copyLinkCommandId As Integer = CommandIds.RegisterUserCommand(UiStrings.ContextCommandName())


    ''' <summary>
    ''' Registers the component licenses and then builds the designer layout.
    ''' </summary>
    Public Sub New()
        ' The licenses must be registered before InitializeComponent, because that call creates
        ' the Nevron and EO.WebBrowser controls; swapping the order would construct those controls
        ' before any license is registered.
        Dim license = New NLicense(UiStrings.ChartLicenseKey())
        NLicenseManager.Instance.SetLicense(license)
        NLicenseManager.Instance.LockLicense = True
        EO.WebBrowser.Runtime.AddLicense(UiStrings.BrowserLicenseKey())

        InitializeComponent()
    End Sub

End Class
