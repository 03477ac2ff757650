<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class ActivationForm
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
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(ActivationForm))
        Me.tmrActivate = New System.Windows.Forms.Timer(Me.components)
        Me.txtLicenceKey = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnActivate = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnCancel = New Nevron.UI.WinForm.Controls.NButton()
        Me.bwERROR = New System.ComponentModel.BackgroundWorker()
        Me.btnPaste = New Nevron.UI.WinForm.Controls.NButton()
        Me.SuspendLayout()
        '
        'txtLicenceKey
        '
        Me.txtLicenceKey.Font = New System.Drawing.Font(System.Windows.Forms.Application.StartupPath, 9.75!)
        Me.txtLicenceKey.Location = New System.Drawing.Point(23, 60)
        Me.txtLicenceKey.Name = System.Windows.Forms.Application.StartupPath
        Me.txtLicenceKey.Size = New System.Drawing.Size(507, 20)
        Me.txtLicenceKey.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Font = New System.Drawing.Font(System.Windows.Forms.Application.StartupPath, 9.75!)
        Me.Label1.Location = New System.Drawing.Point(20, 25)
        Me.Label1.Name = System.Windows.Forms.Application.StartupPath
        Me.Label1.Size = New System.Drawing.Size(538, 32)
        Me.Label1.TabIndex = 28
        Me.Label1.Text = System.Windows.Forms.Application.StartupPath
        '
        'btnActivate
        '
        Me.btnActivate.Font = New System.Drawing.Font(System.Windows.Forms.Application.StartupPath, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnActivate.Location = New System.Drawing.Point(196, 108)
        Me.btnActivate.Name = System.Windows.Forms.Application.StartupPath
        Me.btnActivate.Palette.BaseScheme = CType(29, Nevron.UI.WinForm.Controls.ColorScheme)
        Me.btnActivate.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnActivate.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnActivate.Palette.CaptionText = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnActivate.Palette.CheckedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnActivate.Palette.CheckedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnActivate.Palette.Control = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnActivate.Palette.ControlBorder = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnActivate.Palette.ControlDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnActivate.Palette.ControlLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnActivate.Palette.ControlText = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.btnActivate.Palette.Highlight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnActivate.Palette.HighlightDark = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnActivate.Palette.HighlightLight = System.Drawing.Color.FromArgb(CType(CType(55, Byte), Integer), CType(CType(80, Byte), Integer), CType(CType(106, Byte), Integer))
        Me.btnActivate.Palette.HighlightText = System.Drawing.Color.FromArgb(CType(CType(105, Byte), Integer), CType(CType(124, Byte), Integer), CType(CType(142, Byte), Integer))
        Me.btnActivate.Palette.Menu = System.Drawing.Color.FromArgb(CType(CType(119, Byte), Integer), CType(CType(191, Byte), Integer), CType(CType(167, Byte), Integer))
        Me.btnActivate.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnActivate.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnActivate.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnActivate.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnActivate.Size = New System.Drawing.Size(83, 25)
        Me.btnActivate.TabIndex = 213
        Me.btnActivate.Text = System.Windows.Forms.Application.StartupPath
        Me.btnActivate.UseVisualStyleBackColor = False
        '
        'btnCancel
        '
        Me.btnCancel.Font = New System.Drawing.Font(System.Windows.Forms.Application.StartupPath, 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(299, 108)
        Me.btnCancel.Name = System.Windows.Forms.Application.StartupPath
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
        Me.btnCancel.Size = New System.Drawing.Size(83, 25)
        Me.btnCancel.TabIndex = 214
        Me.btnCancel.Text = System.Windows.Forms.Application.StartupPath
        Me.btnCancel.UseVisualStyleBackColor = False
        '
        'btnPaste
        '
        Me.btnPaste.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.btnPaste.ButtonProperties.ShowFocusRect = False
        Me.btnPaste.ButtonProperties.TooltipInfo.BetweenDelay = 1
        Me.btnPaste.ButtonProperties.TooltipInfo.CaptionText = System.Windows.Forms.Application.StartupPath
        Me.btnPaste.ButtonProperties.TooltipInfo.InitialDelay = 1
        Me.btnPaste.Image = CType(resources.GetObject(System.Windows.Forms.Application.StartupPath), System.Drawing.Image)
        Me.btnPaste.Location = New System.Drawing.Point(536, 59)
        Me.btnPaste.Name = System.Windows.Forms.Application.StartupPath
        Me.btnPaste.Size = New System.Drawing.Size(22, 22)
        Me.btnPaste.TabIndex = 215
        Me.btnPaste.UseVisualStyleBackColor = False
        '
        'ActivationForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(193, Byte), Integer), CType(CType(201, Byte), Integer), CType(CType(209, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(580, 163)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPaste)
        Me.Controls.Add(Me.btnActivate)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtLicenceKey)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject(System.Windows.Forms.Application.StartupPath), System.Drawing.Icon)
        Me.KeyPreview = True
        Me.Name = System.Windows.Forms.Application.StartupPath
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = System.Windows.Forms.Application.StartupPath
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents tmrActivate As System.Windows.Forms.Timer
    Friend WithEvents txtLicenceKey As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnActivate As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnCancel As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents bwERROR As System.ComponentModel.BackgroundWorker
    Friend WithEvents btnPaste As Nevron.UI.WinForm.Controls.NButton
End Class
