' Stand-in for the WindowAutomation library: the program only declares a field of this type.
Namespace WindowAutomation

    Public Class WindowHandles
    End Class

End Namespace
