' Stand-in for the Gibraltar.Agent logging agent: the session log is a text file in the temp folder, fed by Trace.
Imports System.Diagnostics
Imports System.IO

Namespace Gibraltar

    Public Class AgentInfo
    End Class

End Namespace

Namespace Gibraltar.Agent

    <Flags>
    Public Enum SessionCriteria
        ActiveSession = 64
    End Enum

    Public Class LogMessageAlertEventArgs
        Inherits EventArgs
    End Class

    Public Class LogInitializingEventArgs
        Inherits EventArgs
    End Class

    Public Class Log
        Private Shared ReadOnly _lock As New Object
        Private Shared _sessionFile As String

        Public Shared Event MessageAlert As EventHandler(Of LogMessageAlertEventArgs)
        Public Shared Event Initializing As EventHandler(Of LogInitializingEventArgs)

        Public Shared Sub StartSession(reason As String)
            EnsureSession()
            Trace.TraceInformation(reason)
        End Sub

        Public Shared Sub TraceInformation(message As String)
            EnsureSession()
            Trace.TraceInformation(message)
        End Sub

        Private Shared Sub EnsureSession()
            SyncLock _lock
                If _sessionFile IsNot Nothing Then Return
                RaiseEvent Initializing(Nothing, New LogInitializingEventArgs())
                _sessionFile = Path.Combine(Path.GetTempPath(), "Gibraltar-" & Process.GetCurrentProcess().Id & "-" & DateTime.Now.ToString("yyyyMMdd-HHmmss") & ".log")
                File.WriteAllText(_sessionFile, String.Empty)
                Trace.Listeners.Add(New SessionListener())
            End SyncLock
        End Sub

        Friend Shared Sub Append(text As String)
            SyncLock _lock
                File.AppendAllText(_sessionFile, text)
            End SyncLock
        End Sub

        Friend Shared Function ReadSession() As String
            EnsureSession()
            SyncLock _lock
                Return File.ReadAllText(_sessionFile)
            End SyncLock
        End Function
    End Class

    Friend Class SessionListener
        Inherits TraceListener

        Public Overrides Sub Write(message As String)
            Log.Append(message)
        End Sub

        Public Overrides Sub WriteLine(message As String)
            Log.Append(message & Environment.NewLine)
        End Sub
    End Class

    Public Class Packager
        Public Sub SendToFile(criteria As SessionCriteria, markAsRead As Boolean, fullFileNamePath As String)
            ' Ignores criteria and markAsRead and always writes only this process's plain-text
            ' session file, unlike the agent's packager, which picks the sessions to package by
            ' criteria.
            File.WriteAllText(fullFileNamePath, Log.ReadSession())
        End Sub
    End Class

End Namespace
