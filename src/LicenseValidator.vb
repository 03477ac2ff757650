''' <summary>
''' Wraps a licensing-library license object: it reads the stored activation and computer keys,
''' reports evaluation state, and validates activation online. Each key property calls ReadKeys
''' afresh and returns one of the two keys. CheckActivationStatus returns False without any request
''' when no activation key is stored. Otherwise it sends that key, this machine's ID, the given
''' computer name and the library version to the library's default web service. It passes the raw
''' reply back through errorMessage and returns True only when a computer key was already stored and
''' appears between ActivationKey tags in the reply.
''' </summary>
Public Class LicenseValidator

    Public ReadOnly Property QlmLicenseObject As New QlmLicenseLib.QlmLicense()
    Public ReadOnly Property EvaluationRemainingDays As Integer

    Public ReadOnly Property ActivationKey As String
        Get
            Dim key As String = String.Empty, machineKey As String = String.Empty
            QlmLicenseObject.ReadKeys(key, machineKey)
            Return key
        End Get
    End Property

    Public ReadOnly Property ComputerKey As String
        Get
            Dim key As String = String.Empty, machineKey As String = String.Empty
            QlmLicenseObject.ReadKeys(key, machineKey)
            Return machineKey
        End Get
    End Property

    Public ReadOnly Property IsEvaluation As Boolean
        Get
            Return QlmLicenseObject.IsEvaluation()
        End Get
    End Property

    Public Function CheckActivationStatus(ByVal computerName As String, ByRef needsActivation As Boolean, ByRef errorMessage As String) As Boolean
        Dim key As String = ActivationKey
        Dim storedComputerKey As String = ComputerKey
        needsActivation = String.IsNullOrEmpty(storedComputerKey)
        If String.IsNullOrEmpty(key) Then
            errorMessage = "No license key is stored on " & computerName & "."
            Return False
        End If
        Dim response As String = String.Empty
        QlmLicenseObject.ActivateLicense(QlmLicenseObject.DefaultWebServiceUrl, key, QlmLicenseObject.ComputerID, computerName, QlmLicenseObject.Version, String.Empty, response)
        errorMessage = response
        Return Not needsActivation AndAlso InStr(response, "<ActivationKey>" & storedComputerKey & "</ActivationKey>") > 0
    End Function

End Class
