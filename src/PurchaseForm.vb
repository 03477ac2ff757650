''' <summary>
''' Paired with the designer file, which creates the two labels and three buttons and wires them to
''' the handlers below. The window has no control box, so NButton3 is the in-form way to dismiss it.
''' </summary>
Public Class PurchaseForm
    Private Sub Label8_Click(sender As Object, e As EventArgs)

    End Sub

    ''' <summary>
    ''' Tries one launch and falls back to a second if it fails. Each path writes its own trace
    ''' message, so the log shows which route ran.
    ''' </summary>
    Private Sub btnBuyUnlimited_Click(sender As Object, e As EventArgs) Handles btnBuyUnlimited.Click
        Try
            ' Passing a single string lets the shell choose the handler for it. If this throws,
            ' the trace line below is skipped and control jumps to the Catch.
            System.Diagnostics.Process.Start(Resources.UiStrings.dgh())
            Trace.TraceInformation(Resources.UiStrings.dgi())
        Catch ex As Exception
            ' Here the same string becomes the command-line argument of the program named by dgj.
            ' An exception from this call is not caught and propagates out of the handler.
            System.Diagnostics.Process.Start(Resources.UiStrings.dgj(), Resources.UiStrings.dgh())
            Trace.TraceInformation(Resources.UiStrings.dgk())
        End Try
    End Sub

    Private Sub PurchaseForm_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' AppState.CenterForm receives the form before theming, so ApplyTheme runs afterwards and may
        ' overwrite any property the two both set.
        AppState.CenterForm(Me)
        ApplyTheme()
    End Sub

    ''' <summary>
    ''' Sets properties by name at run time through CallByName, so the code compiles without knowing
    ''' each control's type. Only direct children of the form are visited, not controls nested
    ''' inside containers.
    ''' </summary>
    Private Sub ApplyTheme()
        ' Any failing statement, such as a control with no property named by PaletteProperty, is
        ' skipped and the next one runs, so one missing property never stops the rest of the theme.
        On Error Resume Next
        For Each ctl In Me.Controls
            ' Each line reads the object behind PaletteProperty from the control, then assigns one named
            ' property on that object. The three-argument FromArgb makes every color fully opaque.
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteBaseSchemeMember(), CallType.Let, CType(29, Nevron.UI.WinForm.Controls.ColorScheme))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteBorderMember(), CallType.Let, Color.FromArgb(65, 131, 111))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteCaptionMember(), CallType.Let, Color.FromArgb(65, 131, 111))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteCaptionTextMember(), CallType.Let, Color.FromArgb(255, 255, 255))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteCheckedDarkMember(), CallType.Let, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteCheckedLightMember(), CallType.Let, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteControlMember(), CallType.Let, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteControlBorderMember(), CallType.Let, Color.FromArgb(65, 131, 111))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteControlDarkMember(), CallType.Let, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteControlLightMember(), CallType.Let, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteControlTextMember(), CallType.Let, Color.FromArgb(193, 201, 209))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteHighlightMember(), CallType.Let, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteHighlightDarkMember(), CallType.Let, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteHighlightLightMember(), CallType.Let, Color.FromArgb(55, 80, 106))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteHighlightTextMember(), CallType.Let, Color.FromArgb(105, 124, 142))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteMenuMember(), CallType.Let, Color.FromArgb(119, 191, 167))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteMenuTextMember(), CallType.Let, Color.FromArgb(0, 0, 0))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PalettePressedDarkMember(), CallType.Let, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PalettePressedLightMember(), CallType.Let, Color.FromArgb(63, 92, 122))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteSelectedBorderMember(), CallType.Let, Color.FromArgb(107, 182, 159))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteWindowMember(), CallType.Let, Color.FromArgb(255, 255, 255))
            CallByName(CallByName(ctl, Resources.UiStrings.PaletteProperty(), CallType.Get), Resources.UiStrings.PaletteWindowTextMember(), CallType.Let, Color.FromArgb(0, 0, 0))
            ' Labels also get ForeColorProperty set directly on the control itself, not on the
            ' PaletteProperty object.
            If (TypeOf ctl Is Label) Then
                CallByName(ctl, Resources.UiStrings.ForeColorProperty(), CallType.Let, Color.WhiteSmoke)
            End If
        Next
        ' This runs after the loop, so the form's own background is set even when every control
        ' line failed.
        Me.BackColor = Color.FromArgb(108, 127, 146)
    End Sub

    ''' <summary>
    ''' Me.Close raises the usual FormClosing and FormClosed events before the dialog goes away.
    ''' </summary>
    Private Sub NButton3_Click(sender As Object, e As EventArgs) Handles NButton3.Click
        Me.Close()
    End Sub

    Private Sub btnBuySingle_Click(sender As Object, e As EventArgs) Handles btnBuySingle.Click

    End Sub

End Class
