''' <summary>
''' Upgrades the shipped database, expects schema version 5, then expects the licence activation
''' check for this machine to fail with a non-empty message.
''' </summary>
Public Class DatabaseTests
    Inherits MainFormFixture

    <Fact>
    Public Sub StartUpUpgradesTheShippedDatabaseAndTheLicenceCheckRefuses()
        DatabaseHelper.UpgradeDatabase()
        Assert.Equal(5, DatabaseHelper.GetSchemaVersion())

        Dim needsActivation As Boolean
        Dim message As String = ""
        Assert.False(AppState.License.CheckActivationStatus(Environment.MachineName, needsActivation, message))
        Assert.NotEqual("", message)
    End Sub
End Class
