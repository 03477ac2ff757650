Imports System.Windows.Forms

''' <summary>
''' The dialog reads its stored values into the controls on Load and writes the same properties back
''' on OK, so any new setting must be added to both SchedulingDialog_Load and btnOK_Click.
''' </summary>
Public Class SchedulingDialog

    Private Sub GroupBox2_Enter(sender As Object, e As EventArgs) Handles GroupBox2.Enter

    End Sub

    ''' <summary>
    ''' The colours are applied first, then each stored setting is copied onto its control; because
    ''' checking a radio button clears the other in its group, radSchedulingOff wins if both stored
    ''' flags are True.
    ''' </summary>
    Private Sub SchedulingDialog_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        FormatEntireFormNevron()

        Me.radSchedulingOn.Checked = AppSettingsModule.Settings.radSchedulingOn
        Me.radSchedulingOff.Checked = AppSettingsModule.Settings.radSchedulingOff
        Me.txtSchedulingStartHH.Text = AppSettingsModule.Settings.txtSchedulingStartHH
        Me.txtSchedulingStartMM.Text = AppSettingsModule.Settings.txtSchedulingStartMM
        Me.cboSchedulingStartAMPM.SelectedItem = AppSettingsModule.Settings.cboSchedulingStartAMPM
        Me.chkSchedulingStartImmediately.Checked = AppSettingsModule.Settings.chkSchedulingStartImmediately
        Me.cboSchedulingAction.SelectedItem = AppSettingsModule.Settings.cboSchedulingAction
        Me.txtSchedulingInterval.Text = AppSettingsModule.Settings.txtSchedulingInterval

    End Sub

    ''' <summary>
    ''' Each control is typed as Object, so Palette is resolved at run time, and On Error Resume
    ''' Next lets any control without that property skip the failing lines and carry on.
    ''' </summary>
    Private Sub FormatEntireFormNevron()

        On Error Resume Next

        ' Only the form's direct children are visited; the controls nested inside NGrouper1 and
        ' the group boxes are not reached by this loop.
        For Each c As Object In Me.Controls
            c.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
            c.Palette.Border = Color.FromArgb(65, 131, 111)
            c.Palette.Caption = Color.FromArgb(65, 131, 111)
            c.Palette.CaptionText = Color.FromArgb(255, 255, 255)
            c.Palette.CheckedDark = Color.FromArgb(63, 92, 122)
            c.Palette.CheckedLight = Color.FromArgb(63, 92, 122)
            c.Palette.Control = Color.FromArgb(55, 80, 106)
            c.Palette.ControlBorder = Color.FromArgb(65, 131, 111)
            c.Palette.ControlDark = Color.FromArgb(55, 80, 106)
            c.Palette.ControlLight = Color.FromArgb(55, 80, 106)
            c.Palette.ControlText = Color.FromArgb(193, 201, 209)
            c.Palette.Highlight = Color.FromArgb(55, 80, 106)
            c.Palette.HighlightDark = Color.FromArgb(55, 80, 106)
            c.Palette.HighlightLight = Color.FromArgb(55, 80, 106)
            c.Palette.HighlightText = Color.FromArgb(105, 124, 142)
            c.Palette.Menu = Color.FromArgb(119, 191, 167)
            c.Palette.MenuText = Color.FromArgb(0, 0, 0)
            c.Palette.PressedDark = Color.FromArgb(63, 92, 122)
            c.Palette.PressedLight = Color.FromArgb(63, 92, 122)
            c.Palette.SelectedBorder = Color.FromArgb(107, 182, 159)
            c.Palette.Window = Color.FromArgb(255, 255, 255)
            c.Palette.WindowText = Color.FromArgb(0, 0, 0)

            ' A Label has no Palette, so all its palette lines fail and are skipped before this
            ' check sets its background.
            If TypeOf c Is Label Then
                c.BackColor = Color.WhiteSmoke
            End If

        Next c

        Me.BackColor = Color.FromArgb(108, 127, 146)

    End Sub

    ''' <summary>
    ''' The HH, MM and action checks, the start-time parse and the interval check run only when
    ''' scheduling is On.
    ''' </summary>
    Private Sub btnOK_Click(sender As Object, e As EventArgs) Handles btnOK.Click

        If Me.radSchedulingOn.Checked = True Then

            If Not IsNumeric(Me.txtSchedulingStartHH.Text) Then
                MsgBox("Please input a number into the HH field.")
                Me.txtSchedulingStartHH.Focus()
                Exit Sub
            End If

            If Not IsNumeric(Me.txtSchedulingStartMM.Text) Then
                MsgBox("Please input a number into the MM field.")
                Me.txtSchedulingStartMM.Focus()
                Exit Sub
            End If

            ' "AM" is the action combo's initial text, so an action the user never changed is
            ' rejected here.
            If Me.cboSchedulingAction.Text = "AM" Then
                MsgBox("Please select a valid action.")
                Me.cboSchedulingAction.Focus()
                Exit Sub
            End If

            Try
                ' Only whether the conversion succeeds matters; for example "12" and "00" with AM give
                ' "12:00 AM", which parses, and any text that fails to convert lands in the Catch.
                Dim myChk As Date = CDate(Me.txtSchedulingStartHH.Text & ":" & Me.txtSchedulingStartMM.Text & " " & Me.cboSchedulingStartAMPM.Text)
            Catch ex As Exception
                MsgBox("Please input a valid format in the start time fields.")
                Exit Sub
            End Try

            ' IsNumeric also accepts values such as "1.5" or "-5", so those pass this check.
            If Not IsNumeric(Me.txtSchedulingInterval.Text) Then
                MsgBox("Please input a number in the interval field.")
                Me.txtSchedulingInterval.Focus()
                Exit Sub
            End If

        End If

        ' Nothing is written until every check has passed, and Save is called only after all the
        ' properties are set.
        AppSettingsModule.Settings.radSchedulingOn = Me.radSchedulingOn.Checked
        AppSettingsModule.Settings.radSchedulingOff = Me.radSchedulingOff.Checked
        AppSettingsModule.Settings.txtSchedulingStartHH = Me.txtSchedulingStartHH.Text
        AppSettingsModule.Settings.txtSchedulingStartMM = Me.txtSchedulingStartMM.Text
        AppSettingsModule.Settings.cboSchedulingStartAMPM = CStr(Me.cboSchedulingStartAMPM.SelectedItem)
        AppSettingsModule.Settings.chkSchedulingStartImmediately = Me.chkSchedulingStartImmediately.Checked
        AppSettingsModule.Settings.cboSchedulingAction = CStr(Me.cboSchedulingAction.SelectedItem)
        AppSettingsModule.Settings.txtSchedulingInterval = Me.txtSchedulingInterval.Text
        AppSettingsModule.Settings.Save()

        Me.Close()

    End Sub

    ''' <summary>
    ''' Closes without touching the settings, so edits made in the dialog are lost.
    ''' </summary>
    Private Sub btnCancel_Click(sender As Object, e As EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
