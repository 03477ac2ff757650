Partial Class MainForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Ignores sender and e and only calls ResetEvaluationFields, so it can be attached to any
    ''' event that uses the standard EventHandler signature.
    ''' </summary>
    Private Sub RunPrimaryAction(sender As Object, e As EventArgs)
        ResetEvaluationFields()
    End Sub

    ''' <summary>
    ''' Likewise discards its arguments and forwards to OnKeyTextChanged, so any standard event can
    ''' trigger that reaction.
    ''' </summary>
    Private Sub RunSecondaryAction(sender As Object, e As EventArgs)
        OnKeyTextChanged()
    End Sub
End Class
