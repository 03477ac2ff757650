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

    ' Runs SQL with its values as the parameters @p0, @p1, …
    Protected Shared Sub Execute(sql As String, ParamArray values() As Object)
        Using command As SQLiteCommand = DatabaseHelper.Connection.CreateCommand()
            command.CommandText = sql
            For i As Integer = 0 To values.Length - 1
                command.Parameters.AddWithValue("@p" & i, values(i))
            Next
            command.ExecuteNonQuery()
        End Using
    End Sub

    ' Hands the next modal dialogs (forms or message boxes), one after another, to the steps in order.
    Protected Shared Function OnNextDialog(ParamArray steps() As Action(Of System.Windows.Forms.Form)) As Timer
        Dim handled As New HashSet(Of System.Windows.Forms.Form)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               Dim dlg = Application.OpenForms.Cast(Of System.Windows.Forms.Form)().LastOrDefault(Function(f) f.Modal AndAlso f.Visible AndAlso Not handled.Contains(f))
                               If dlg Is Nothing Then Return
                               handled.Add(dlg)
                               If handled.Count = steps.Length Then t.Stop()
                               steps(handled.Count - 1)(dlg)
                           End Sub
        t.Start()
        Return t
    End Function

    ' The click's dialog, closed at once.
    Protected Shared Function DialogOpenedBy(click As Action) As System.Windows.Forms.Form
        Dim opened As System.Windows.Forms.Form = Nothing
        Using OnNextDialog(Sub(f)
                               opened = f
                               f.Close()
                           End Sub)
            click()
        End Using
        Return opened
    End Function

    ' Mono's message box form keeps its text in msgbox_text.
    Public Shared Function MessageText(box As System.Windows.Forms.Form) As String
        Return CStr(box.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).GetValue(box))
    End Function

    Protected Shared Sub Answer(box As System.Windows.Forms.Form, button As String)
        box.Controls.OfType(Of Button)().First(Function(b) b.Text.Replace("&", "") = button).PerformClick()
    End Sub

    ' Types a path into Mono's file dialog and confirms it.
    Protected Shared Sub ChooseFile(dialog As System.Windows.Forms.Form, file As String)
        dialog.Controls.OfType(Of ComboBox)().First(Function(c) c.DropDownStyle = ComboBoxStyle.DropDown).Text = file
        dialog.Controls.OfType(Of Button)().First(Function(b) b.Text = "Open" Or b.Text = "Save").PerformClick()
    End Sub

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
