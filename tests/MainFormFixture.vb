Imports System.Data.SQLite

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Starts each job test behind the licence check: a temporary data folder with the shipped database open, and
''' MainForm created and shown without its start-up (Load), as the program has it once the check has passed.
''' </summary>
Public Class MainFormFixture
    Implements IDisposable

    Public ReadOnly Folder As String = Path.Combine(Path.GetTempPath(), "automation-test-" & Guid.NewGuid().ToString("N"))
    Private _form As MainForm

    Public Class MainFormBehindLicence
        Inherits MainForm
        Protected Overrides Sub OnLoad(e As EventArgs)
        End Sub
    End Class

    Public Sub New()
        Directory.CreateDirectory(Folder)
        AppState.AppDirectory = Folder
        AppState.CurrentAccount = ""
        File.Copy(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "automation.db"), Path.Combine(Folder, "automation.db"))
        DatabaseHelper.Connection = New SQLiteConnection("Data Source=" & Path.Combine(Folder, "automation.db"))
        DatabaseHelper.Connection.Open()
    End Sub

    Public ReadOnly Property Form As MainForm
        Get
            If _form Is Nothing Then
                _form = New MainFormBehindLicence()
                _form.Show()
                Pump(0.2)
            End If
            Return _form
        End Get
    End Property

    Public Shared Sub Pump(seconds As Double)
        Dim until As Date = Now.AddSeconds(seconds)
        Do
            Application.DoEvents()
            Threading.Thread.Sleep(10)
        Loop While Now < until
    End Sub

    Public Overridable Sub Dispose() Implements IDisposable.Dispose
        If _form IsNot Nothing Then _form.Dispose()
        DatabaseHelper.Connection.Close()
        SQLiteConnection.ClearAllPools()
        Try
            Directory.Delete(Folder, True)
        Catch
        End Try
    End Sub
End Class
