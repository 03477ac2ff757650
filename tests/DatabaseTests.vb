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

    <Fact>
    Public Sub AccountInsertedThroughTheHelperIsCountedAndRead()
        DatabaseHelper.ExecuteWithBlobs(Resources.UiStrings.AccountDatabase(), Resources.UiStrings.AccountInsertQuery(),
            "'anna" & Resources.UiStrings.AccountInsertPasswordPart() & "secret" & Resources.UiStrings.AccountInsertEnd(), Nothing, Nothing, False)

        Dim criteria As String = Resources.UiStrings.AccountWhereUsername() & "anna" & Resources.UiStrings.SqlQuote()
        Assert.Equal(1, DatabaseHelper.SelectInteger(Resources.UiStrings.AccountDatabase(), Resources.UiStrings.AccountCountColumn(), criteria))
        Assert.Equal("0", DatabaseHelper.SelectString(Resources.UiStrings.AccountDatabase(), Resources.UiStrings.ProxyEnabledColumn(), criteria))
    End Sub
End Class
