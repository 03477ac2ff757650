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

    ' Acts on the next modal dialog (a form or a message box) once it is shown.
    Protected Function OnNextDialog(act As Action(Of System.Windows.Forms.Form)) As Timer
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim dlg = Application.OpenForms.Cast(Of System.Windows.Forms.Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible)
                               If dlg Is Nothing Then Return
                               t.Stop()
                               act(dlg)
                           End Sub
        t.Start()
        Return t
    End Function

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
