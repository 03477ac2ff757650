''' <summary>
''' Shows the welcome dialog and, when it is dismissed, stores whether it should appear again. Load
''' reads CompactMode once, so callers must set it before showing the form. Load then calls
''' AppState.CenterForm and ApplyTheme, which restyles the controls with fixed
''' colours. Only the OK click handler writes and saves the setting, then closes the form.
''' </summary>
Public Class WelcomeDialog

    Public CompactMode As Boolean


    Private Sub WelcomeDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        If CompactMode = True Then
            Me.Text = Resources.UiStrings.HowItWorksTitle()
            Me.NGrouper1.HeaderItem.Text = Resources.UiStrings.HowItWorksHeaderText()
            Me.chkDontShowAgain.Visible = False
            ' The hidden checkbox keeps its Top, so with Top 293 the form becomes 383 high,
            ' trimming it to just below where the option was.
            Me.Height = Me.chkDontShowAgain.Top + 90

        End If

        AppState.CenterForm(Me)
        ApplyTheme()

    End Sub

    Private Sub ApplyTheme()
        ' Each control is reached late-bound through Object, so any property it lacks raises an
        ' error that is skipped rather than stopping the loop.
        On Error Resume Next
        Dim ctrol As Object
        ' Me.Controls holds only NGrouper1, so this loop restyles the grouper.
        For Each ctrol In Me.Controls
            If ctrol IsNot Me.chkDontShowAgain Then
                ctrol.PropColorScheme = 29
                ctrol.PalBorder = Color.FromArgb(65, 131, 111)
                ctrol.PalHighlightBorder = Color.FromArgb(65, 131, 111)
                ctrol.PalMenu = Color.FromArgb(255, 255, 255)
                ctrol.PalCaption = Color.FromArgb(63, 92, 122)
                ctrol.PalControl = Color.FromArgb(63, 92, 122)
                ctrol.PalControlBorder = Color.FromArgb(55, 80, 106)
                ctrol.PalControlDark = Color.FromArgb(65, 131, 111)
                ctrol.PalControlLight = Color.FromArgb(55, 80, 106)
                ctrol.PalControlText = Color.FromArgb(55, 80, 106)
                ctrol.PalHighlight = Color.FromArgb(193, 201, 209)
                ctrol.PalHighlightDark = Color.FromArgb(55, 80, 106)
                ctrol.PalHighlightLight = Color.FromArgb(55, 80, 106)
                ctrol.PalHighlightText = Color.FromArgb(105, 124, 142)
                ctrol.PalMenu = Color.FromArgb(119, 191, 167)
                ctrol.PalPressedDark = Color.FromArgb(0, 0, 0)
                ctrol.PalPressedLight = Color.FromArgb(63, 92, 122)
                ctrol.PalSelectedBorder = Color.FromArgb(63, 92, 122)
                ctrol.PalWindow = Color.FromArgb(107, 182, 159)
                ctrol.PalCaptionText = Color.FromArgb(255, 255, 255)
                ctrol.PalFore = Color.FromArgb(0, 0, 0)
            End If
            If TypeOf ctrol Is Label Then
                ctrol.BackColor = Color.WhiteSmoke
            End If

        Next
        Me.BackColor = Color.FromArgb(108, 127, 146)
        ' Overrides the designer's light checkbox text colour so the label reads in black.
        chkDontShowAgain.Palette.ControlText = Color.Black
    End Sub


    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click
        ' In compact mode the checkbox is hidden, so the stored choice is kept.
        If CompactMode = False Then AppSettingsModule.Settings.WelcomeDontShowAgain = chkDontShowAgain.Checked
        AppSettingsModule.Settings.Save()

        Me.Close()
    End Sub

    Private Sub NGrouper1_Click(sender As Object, e As EventArgs) Handles NGrouper1.Click

    End Sub
End Class
