<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class LicenceKeyForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(LicenceKeyForm))
        Me.btnOK = New Nevron.UI.WinForm.Controls.NButton()
        Me.btnPaste = New Nevron.UI.WinForm.Controls.NButton()
        Me.txtLicenceKey = New Nevron.UI.WinForm.Controls.NTextBox()
        Me.NGrouper1 = New Nevron.UI.WinForm.Controls.NGrouper()
        Me.lblSubscriptionExpiry = New System.Windows.Forms.Label()
        CType(Me.NGrouper1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.NGrouper1.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnOK
        '
        Me.btnOK.ButtonProperties.ShowFocusRect = False
        resources.ApplyResources(Me.btnOK, "btnOK")
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Palette.BaseScheme = Nevron.UI.WinForm.Controls.ColorScheme.ToolbarButton
        Me.btnOK.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.btnOK.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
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
        Me.btnOK.Palette.MenuText = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOK.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.btnOK.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.btnOK.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.btnOK.Palette.WindowText = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.btnOK.UseVisualStyleBackColor = False
        '
        'btnPaste
        '
        Me.btnPaste.ButtonProperties.ShowFocusRect = False
        Me.btnPaste.ButtonProperties.TooltipInfo.BetweenDelay = 1
        Me.btnPaste.ButtonProperties.TooltipInfo.CaptionText = Global.Automation.My.Resources.Main.CopyToClipboard
        Me.btnPaste.ButtonProperties.TooltipInfo.InitialDelay = 1
        resources.ApplyResources(Me.btnPaste, "btnPaste")
        Me.btnPaste.Name = "btnPaste"
        Me.btnPaste.UseVisualStyleBackColor = False
        '
        'txtLicenceKey
        '
        resources.ApplyResources(Me.txtLicenceKey, "txtLicenceKey")
        Me.txtLicenceKey.Name = "txtLicenceKey"
        Me.txtLicenceKey.ReadOnly = True
        '
        'NGrouper1
        '
        Me.NGrouper1.Controls.Add(Me.lblSubscriptionExpiry)
        Me.NGrouper1.Controls.Add(Me.btnOK)
        resources.ApplyResources(Me.NGrouper1, "NGrouper1")
        Me.NGrouper1.FillInfo.Color = System.Drawing.Color.FromArgb(CType(CType(210, Byte), Integer), CType(CType(216, Byte), Integer), CType(CType(221, Byte), Integer))
        Me.NGrouper1.FillInfo.FillStyle = Nevron.UI.WinForm.Controls.FillStyle.Solid
        Me.NGrouper1.FooterItem.ContentAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.NGrouper1.FooterItem.MinimumSize = New Nevron.GraphicsCore.NSize(0, 35)
        Me.NGrouper1.FooterItem.Text = resources.GetString("NGrouper1.FooterItem.Text")
        Me.NGrouper1.HeaderFillInfo.Color = System.Drawing.Color.DarkRed
        Me.NGrouper1.HeaderFillInfo.FillStyle = Nevron.UI.WinForm.Controls.FillStyle.Gradient
        Me.NGrouper1.HeaderItem.MinimumSize = New Nevron.GraphicsCore.NSize(0, 60)
        Me.NGrouper1.HeaderItem.Style.FontInfo = New Nevron.UI.NThemeFontInfo("Tahoma", 13.0!, Nevron.GraphicsCore.FontStyleEx.Regular)
        Me.NGrouper1.HeaderItem.Text = resources.GetString("NGrouper1.HeaderItem.Text")
        Me.NGrouper1.HeaderItem.TreatAsOneEntity = False
        Me.NGrouper1.Name = "NGrouper1"
        Me.NGrouper1.Palette.BaseScheme = Nevron.UI.WinForm.Controls.ColorScheme.ToolbarButton
        Me.NGrouper1.Palette.Border = System.Drawing.Color.FromArgb(CType(CType(65, Byte), Integer), CType(CType(131, Byte), Integer), CType(CType(111, Byte), Integer))
        Me.NGrouper1.Palette.Caption = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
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
        Me.NGrouper1.Palette.MenuText = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NGrouper1.Palette.PressedDark = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper1.Palette.PressedLight = System.Drawing.Color.FromArgb(CType(CType(63, Byte), Integer), CType(CType(92, Byte), Integer), CType(CType(122, Byte), Integer))
        Me.NGrouper1.Palette.SelectedBorder = System.Drawing.Color.FromArgb(CType(CType(107, Byte), Integer), CType(CType(182, Byte), Integer), CType(CType(159, Byte), Integer))
        Me.NGrouper1.Palette.Window = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.NGrouper1.Palette.WindowText = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.NGrouper1.ShadowInfo.Draw = False
        '
        'lblSubscriptionExpiry
        '
        Me.lblSubscriptionExpiry.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.lblSubscriptionExpiry, "lblSubscriptionExpiry")
        Me.lblSubscriptionExpiry.Name = "lblSubscriptionExpiry"
        '
        'LicenceKeyForm
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPaste)
        Me.Controls.Add(Me.txtLicenceKey)
        Me.Controls.Add(Me.NGrouper1)
        Me.Name = "frmAccountDetails"
        CType(Me.NGrouper1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.NGrouper1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnOK As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents btnPaste As Nevron.UI.WinForm.Controls.NButton
    Friend WithEvents txtLicenceKey As Nevron.UI.WinForm.Controls.NTextBox
    Friend WithEvents NGrouper1 As Nevron.UI.WinForm.Controls.NGrouper
    Friend WithEvents lblSubscriptionExpiry As Label
End Class
