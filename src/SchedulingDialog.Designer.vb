<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class SchedulingDialog
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(SchedulingDialog))
        Me.Label1 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.chkSchedulingStartImmediately = New Nevron.UI.WinForm.Controls.NCheckBox()
        Me.cboSchedulingStartAMPM = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.txtSchedulingStartHH = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.txtSchedulingStartMM = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cboSchedulingAction = New Nevron.UI.WinForm.Controls.NComboBox()
        Me.txtSchedulingInterval = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.radSchedulingOff = New System.Windows.Forms.RadioButton()
        Me.radSchedulingOn = New System.Windows.Forms.RadioButton()
        Me.NGrouper1 = New Nevron.UI.WinForm.Controls.NGrouper()
        Me.btnOK = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnCancel = New Nevron.UI.WinForm.Controls.NButton()
        Me.GroupBox2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        CType(Me.NGrouper1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NGrouper1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font("Open Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(28, 83)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(402, 62)
        Me.Label1.TabIndex = 64
        Me.Label1.Text = "The following settings change the frequency at which your account checks and up d" & _
    "ates the Shared Item Grid for users who elect to have their own shared rows. It " & _
    "also sets an imaginary interval of time at which enterprise-based Workflows are " & _
    "processed."
        '
        'GroupBox2
        '
        Me.GroupBox2.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox2.Controls.Add(Me.chkSchedulingStartImmediately)
        Me.GroupBox2.Controls.Add(Me.cboSchedulingStartAMPM)
        Me.GroupBox2.Controls.Add(Me.txtSchedulingStartHH)
        Me.GroupBox2.Controls.Add(Me.txtSchedulingStartMM)
        Me.GroupBox2.Controls.Add(Me.Label8)
        Me.GroupBox2.Controls.Add(Me.cboSchedulingAction)
        Me.GroupBox2.Controls.Add(Me.txtSchedulingInterval)
        Me.GroupBox2.Controls.Add(Me.Label7)
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Label4)
        Me.GroupBox2.Controls.Add(Me.Label3)
        Me.GroupBox2.Controls.Add(Me.Label2)
        Me.GroupBox2.Font = New System.Drawing.Font("Open Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox2.Location = New System.Drawing.Point(31, 264)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(399, 176)
        Me.GroupBox2.TabIndex = 66
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "Custom Settings"
        '
        'chkSchedulingStartImmediately
        '
        Me.chkSchedulingStartImmediately.AutoSize = True
        Me.chkSchedulingStartImmediately.ButtonProperties.BorderOffset = 2
        Me.chkSchedulingStartImmediately.Location = New System.Drawing.Point(349, 41)
        Me.chkSchedulingStartImmediately.Name = "chkSchedulingStartImmediately"
        Me.chkSchedulingStartImmediately.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.chkSchedulingStartImmediately.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.chkSchedulingStartImmediately.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.chkSchedulingStartImmediately.Size = New System.Drawing.Size(15, 14)
        Me.chkSchedulingStartImmediately.TabIndex = 3
        '
        'cboSchedulingStartAMPM
        '
        Me.cboSchedulingStartAMPM.Items.AddRange(New Object() {New Nevron.UI.WinForm.Controls.NListBoxItem("AM", -1, False, 0, New System.Drawing.Size(0, 0)), New Nevron.UI.WinForm.Controls.NListBoxItem("PM", -1, False, 0, New System.Drawing.Size(0, 0))})
        Me.cboSchedulingStartAMPM.ListProperties.ColumnOnLeft = False
        Me.cboSchedulingStartAMPM.Location = New System.Drawing.Point(193, 39)
        Me.cboSchedulingStartAMPM.Name = "cboSchedulingStartAMPM"
        Me.cboSchedulingStartAMPM.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.cboSchedulingStartAMPM.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.cboSchedulingStartAMPM.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboSchedulingStartAMPM.Size = New System.Drawing.Size(56, 19)
        Me.cboSchedulingStartAMPM.TabIndex = 2
        Me.cboSchedulingStartAMPM.Text = "AM"
        '
        'txtSchedulingStartHH
        '
        Me.txtSchedulingStartHH.Location = New System.Drawing.Point(104, 39)
        Me.txtSchedulingStartHH.Name = "txtSchedulingStartHH"
        Me.txtSchedulingStartHH.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.txtSchedulingStartHH.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtSchedulingStartHH.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSchedulingStartHH.Size = New System.Drawing.Size(30, 19)
        Me.txtSchedulingStartHH.TabIndex = 0
        Me.txtSchedulingStartHH.Text = "12"
        Me.txtSchedulingStartHH.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'txtSchedulingStartMM
        '
        Me.txtSchedulingStartMM.Location = New System.Drawing.Point(151, 39)
        Me.txtSchedulingStartMM.Name = "txtSchedulingStartMM"
        Me.txtSchedulingStartMM.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.txtSchedulingStartMM.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtSchedulingStartMM.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSchedulingStartMM.Size = New System.Drawing.Size(30, 19)
        Me.txtSchedulingStartMM.TabIndex = 1
        Me.txtSchedulingStartMM.Text = "00"
        Me.txtSchedulingStartMM.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(255, 41)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(88, 15)
        Me.Label8.TabIndex = 70
        Me.Label8.Text = "Immediately"
        '
        'cboSchedulingAction
        '
        Me.cboSchedulingAction.Items.AddRange(New Object() {New Nevron.UI.WinForm.Controls.NListBoxItem("job queue", -1, False, 0, New System.Drawing.Size(0, 0)), New Nevron.UI.WinForm.Controls.NListBoxItem("item", -1, False, 0, New System.Drawing.Size(0, 0)), New Nevron.UI.WinForm.Controls.NListBoxItem("shared item", -1, False, 0, New System.Drawing.Size(0, 0)), New Nevron.UI.WinForm.Controls.NListBoxItem("file folder", -1, False, 0, New System.Drawing.Size(0, 0))})
        Me.cboSchedulingAction.ListProperties.ColumnOnLeft = False
        Me.cboSchedulingAction.Location = New System.Drawing.Point(104, 81)
        Me.cboSchedulingAction.Name = "cboSchedulingAction"
        Me.cboSchedulingAction.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.cboSchedulingAction.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.cboSchedulingAction.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.cboSchedulingAction.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboSchedulingAction.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cboSchedulingAction.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cboSchedulingAction.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.cboSchedulingAction.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.cboSchedulingAction.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.cboSchedulingAction.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.cboSchedulingAction.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.cboSchedulingAction.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.cboSchedulingAction.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.cboSchedulingAction.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.cboSchedulingAction.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.cboSchedulingAction.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.cboSchedulingAction.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cboSchedulingAction.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.cboSchedulingAction.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.cboSchedulingAction.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.cboSchedulingAction.Size = New System.Drawing.Size(174, 23)
        Me.cboSchedulingAction.TabIndex = 4
        Me.cboSchedulingAction.Text = "AM"
        '
        'txtSchedulingInterval
        '
        Me.txtSchedulingInterval.Location = New System.Drawing.Point(104, 126)
        Me.txtSchedulingInterval.Name = "txtSchedulingInterval"
        Me.txtSchedulingInterval.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.txtSchedulingInterval.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtSchedulingInterval.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtSchedulingInterval.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSchedulingInterval.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtSchedulingInterval.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtSchedulingInterval.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingInterval.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.txtSchedulingInterval.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingInterval.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingInterval.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.txtSchedulingInterval.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingInterval.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingInterval.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.txtSchedulingInterval.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.txtSchedulingInterval.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.txtSchedulingInterval.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtSchedulingInterval.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.txtSchedulingInterval.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.txtSchedulingInterval.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.txtSchedulingInterval.Size = New System.Drawing.Size(30, 19)
        Me.txtSchedulingInterval.TabIndex = 68
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(141, 128)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 15)
        Me.Label7.TabIndex = 5
        Me.Label7.Text = "Minutes"
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(31, 128)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(49, 15)
        Me.Label6.TabIndex = 58
        Me.Label6.Text = "Interval:"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(31, 85)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(43, 15)
        Me.Label4.TabIndex = 54
        Me.Label4.Text = "Action"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(141, 41)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(10, 15)
        Me.Label3.TabIndex = 1
        Me.Label3.Text = ":"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(31, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(62, 15)
        Me.Label2.TabIndex = 50
        Me.Label2.Text = "Start Time"
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.Controls.Add(Me.radSchedulingOff)
        Me.GroupBox1.Controls.Add(Me.radSchedulingOn)
        Me.GroupBox1.Font = New System.Drawing.Font("Open Sans", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(31, 159)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(399, 72)
        Me.GroupBox1.TabIndex = 65
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "Enable Imaginary Scheduling Service"
        '
        'radSchedulingOff
        '
        Me.radSchedulingOff.AutoSize = True
        Me.radSchedulingOff.Location = New System.Drawing.Point(207, 31)
        Me.radSchedulingOff.Name = "radSchedulingOff"
        Me.radSchedulingOff.Size = New System.Drawing.Size(40, 19)
        Me.radSchedulingOff.TabIndex = 1
        Me.radSchedulingOff.Text = "Off"
        Me.radSchedulingOff.UseVisualStyleBackColor = True
        '
        'radSchedulingOn
        '
        Me.radSchedulingOn.AutoSize = True
        Me.radSchedulingOn.Checked = True
        Me.radSchedulingOn.Location = New System.Drawing.Point(140, 31)
        Me.radSchedulingOn.Name = "radSchedulingOn"
        Me.radSchedulingOn.Size = New System.Drawing.Size(41, 19)
        Me.radSchedulingOn.TabIndex = 0
        Me.radSchedulingOn.TabStop = True
        Me.radSchedulingOn.Text = "On"
        Me.radSchedulingOn.UseVisualStyleBackColor = True
        '
        'NGrouper1
        '
        Me.NGrouper1.Controls.Add(Me.Label1)
        Me.NGrouper1.Controls.Add(Me.GroupBox2)
        Me.NGrouper1.Controls.Add(Me.btnOK)
        Me.NGrouper1.Controls.Add(Me.GroupBox1)
        Me.NGrouper1.Controls.Add(Me.btnCancel)
        Me.NGrouper1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NGrouper1.FooterItem.ContentAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NGrouper1.FooterItem.MinimumSize = New Nevron.GraphicsCore.NSize(0, 40)
        Me.NGrouper1.FooterItem.Text = ""
        Me.NGrouper1.HeaderFillInfo.Color = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.HeaderFillInfo.FillStyle = Nevron.UI.WinForm.Controls.FillStyle.SolidFill
        Me.NGrouper1.HeaderItem.MinimumSize = New Nevron.GraphicsCore.NSize(0, 60)
        Me.NGrouper1.HeaderItem.Style.FontInfo = New Nevron.UI.NThemeFontInfo("Open Sans", 17.0!, CType(0, Nevron.GraphicsCore.FontStyleEx))
        Me.NGrouper1.HeaderItem.Text = "Scheduled Tasks"
        Me.NGrouper1.HeaderItem.TreatAsOneEntity = False
        Me.NGrouper1.Location = New System.Drawing.Point(0, 0)
        Me.NGrouper1.Name = "NGrouper1"
        Me.NGrouper1.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.NGrouper1.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.NGrouper1.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.NGrouper1.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NGrouper1.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper1.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper1.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.NGrouper1.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.NGrouper1.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.NGrouper1.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.NGrouper1.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.NGrouper1.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper1.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper1.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.NGrouper1.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NGrouper1.ShadowInfo.Draw = False
        Me.NGrouper1.Size = New System.Drawing.Size(458, 513)
        Me.NGrouper1.TabIndex = 89
        Me.NGrouper1.Text = "Scheduled Tasks"
        '
        'btnOK
        '
        Me.btnOK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnOK.ButtonProperties.ShowFocusRect = False
        Me.btnOK.Location = New System.Drawing.Point(144, 480)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.btnOK.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnOK.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnOK.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOK.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOK.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnOK.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOK.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOK.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.btnOK.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOK.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOK.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnOK.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.btnOK.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.btnOK.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnOK.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOK.Size = New System.Drawing.Size(77, 26)
        Me.btnOK.TabIndex = 0
        Me.btnOK.Text = "OK"
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnCancel.ButtonProperties.ShowFocusRect = False
        Me.btnCancel.Location = New System.Drawing.Point(227, 480)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.btnCancel.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnCancel.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnCancel.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnCancel.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnCancel.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCancel.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnCancel.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCancel.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCancel.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.btnCancel.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCancel.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCancel.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnCancel.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.btnCancel.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.btnCancel.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnCancel.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnCancel.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnCancel.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnCancel.Size = New System.Drawing.Size(77, 26)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'SchedulingDialog
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(458, 513)
        Me.ControlBox = False
        Me.Controls.Add(Me.NGrouper1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Name = "SchedulingDialog"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Scheduled Tasks"
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.NGrouper1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NGrouper1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents radSchedulingOff As System.Windows.Forms.RadioButton
    Friend WithEvents radSchedulingOn As System.Windows.Forms.RadioButton
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents chkSchedulingStartImmediately As Nevron.UI.WinForm.Controls.NCheckBox
    Friend WithEvents cboSchedulingStartAMPM As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents txtSchedulingStartHH As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents txtSchedulingStartMM As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents cboSchedulingAction As Nevron.UI.WinForm.Controls.NComboBox
    Friend WithEvents txtSchedulingInterval As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents NGrouper1 As Nevron.UI.WinForm.Controls.NGrouper
    Friend WithEvents btnOK As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnCancel As Nevron.UI.WinForm.Controls.NButton
End Class
