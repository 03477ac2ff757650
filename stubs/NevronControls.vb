' Stand-in for the Nevron UI library: its Windows Forms controls, each built on the control it replaces.
Namespace Nevron.UI.WinForm.Controls

    Public Class NButton
        Inherits Button

        Public ReadOnly Property Palette As New NPalette()
        Public ReadOnly Property ButtonProperties As New NButtonProperties()

        Public Sub New()
            Palette.Applied = AddressOf ApplyPalette
        End Sub

        Private Sub ApplyPalette()
            If Not Palette.ControlDark.IsEmpty Then BackColor = Palette.ControlDark
            If Not Palette.ControlText.IsEmpty Then ForeColor = Palette.ControlText
        End Sub
    End Class

    Public Class NTextBox
        Inherits TextBox

        Public ReadOnly Property Palette As New NPalette()
    End Class

    Public Class NCheckBox
        Inherits CheckBox

        Private _transparentBackground As Boolean
        Public ReadOnly Property Palette As New NPalette()
        Public ReadOnly Property ButtonProperties As New NButtonProperties()

        Public Property TransparentBackground As Boolean
            Get
                Return _transparentBackground
            End Get
            Set(value As Boolean)
                _transparentBackground = value
                If value Then BackColor = Color.Transparent
            End Set
        End Property
    End Class

    Public Class NRadioButton
        Inherits RadioButton
    End Class

    Public Class NComboBox
        Inherits ComboBox

        Public ReadOnly Property Palette As New NPalette()
        Public ReadOnly Property ListProperties As New NListProperties()
    End Class

    Public Class NListBox
        Inherits ListBox
    End Class

    Public Class NListView
        Inherits ListView
    End Class

    Public Class NProgressBarProperties
        Private ReadOnly _owner As ProgressBar
        Private _text As String = ""
        Private _showText As Boolean

        Friend Sub New(owner As ProgressBar)
            _owner = owner
        End Sub

        Public Property Value As Integer
            Get
                Return _owner.Value
            End Get
            Set(value As Integer)
                _owner.Value = value
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return _owner.Maximum
            End Get
            Set(value As Integer)
                _owner.Maximum = value
            End Set
        End Property

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                _owner.Invalidate()
            End Set
        End Property

        Public Property ShowText As Boolean
            Get
                Return _showText
            End Get
            Set(value As Boolean)
                _showText = value
                _owner.Invalidate()
            End Set
        End Property
    End Class

    Public Class NProgressBar
        Inherits ProgressBar

        Public ReadOnly Property Properties As NProgressBarProperties

        Public Sub New()
            Properties = New NProgressBarProperties(Me)
        End Sub

        Protected Overrides Sub WndProc(ByRef m As Message)
            MyBase.WndProc(m)
            If m.Msg = &HF AndAlso Properties IsNot Nothing AndAlso Properties.ShowText AndAlso Not String.IsNullOrEmpty(Properties.Text) Then
                Using g = CreateGraphics()
                    TextRenderer.DrawText(g, Properties.Text, Font, ClientRectangle, ForeColor, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
                End Using
            End If
        End Sub
    End Class

    Public Class NNavigationPaneBand
        Inherits Panel

        Protected Overrides Sub OnTextChanged(e As EventArgs)
            MyBase.OnTextChanged(e)
            If Parent IsNot Nothing Then Parent.Invalidate()
        End Sub
    End Class

    Public Class NNavigationPane
        Inherits Control

        Private _selectedIndex As Integer
        Public Property ButtonSize As New Size(0, 32)
        Public Property MinClientSize As New Size(0, 0)
        Public Event SelectedBandChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public ReadOnly Property Bands As List(Of NNavigationPaneBand)
            Get
                Return Controls.OfType(Of NNavigationPaneBand)().ToList()
            End Get
        End Property

        Public Property SelectedIndex As Integer
            Get
                Return _selectedIndex
            End Get
            Set(value As Integer)
                If value = _selectedIndex Then Return
                _selectedIndex = value
                ArrangeBands()
                RaiseEvent SelectedBandChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Private ReadOnly Property ButtonsTop As Integer
            Get
                Return ClientSize.Height - Bands.Count * ButtonSize.Height
            End Get
        End Property

        Private Sub ArrangeBands()
            Dim list = Bands
            For i = 0 To list.Count - 1
                If i = _selectedIndex Then
                    list(i).Bounds = New Rectangle(0, 0, ClientSize.Width, Math.Max(0, ButtonsTop))
                    list(i).Visible = True
                Else
                    list(i).Visible = False
                End If
            Next
            Invalidate()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            ArrangeBands()
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim list = Bands
            Dim top = ButtonsTop
            For i = 0 To list.Count - 1
                Dim r As New Rectangle(0, top + i * ButtonSize.Height, ClientSize.Width - 1, ButtonSize.Height - 1)
                Using b As New SolidBrush(If(i = _selectedIndex, SystemColors.ControlLight, SystemColors.Control))
                    e.Graphics.FillRectangle(b, r)
                End Using
                e.Graphics.DrawRectangle(SystemPens.ControlDark, r)
                TextRenderer.DrawText(e.Graphics, Trim(list(i).Text), Font, r, ForeColor, TextFormatFlags.Left Or TextFormatFlags.VerticalCenter Or TextFormatFlags.SingleLine)
            Next
        End Sub

        Protected Overrides Sub OnMouseClick(e As MouseEventArgs)
            MyBase.OnMouseClick(e)
            If ButtonSize.Height <= 0 OrElse e.Y < ButtonsTop Then Return
            Dim i = (e.Y - ButtonsTop) \ ButtonSize.Height
            If i < Bands.Count Then SelectedIndex = i
        End Sub
    End Class

    Public Class NTabControl
        Inherits TabControl

        Public ReadOnly Property Palette As New NPalette()
        ''' <summary>
        ''' Padding, Selectable, ShowFocusRect, TabWidthPadding and Palette are stored but never
        ''' used for layout or drawing in this stub, and Shadows leaves TabControl.Padding
        ''' untouched.
        ''' </summary>
        Public Shadows Property Padding As Padding
        Public Property Selectable As Boolean
        Public Property ShowFocusRect As Boolean
        Public Property TabWidthPadding As Integer
    End Class

    Public Class NTabPage
        Inherits TabPage
    End Class

    Public Class NGrouper
        Inherits Panel
        Implements Global.System.ComponentModel.ISupportInitialize

        Public ReadOnly Property Palette As New NPalette()
        Public ReadOnly Property HeaderItem As New NGrouperItem()
        Public ReadOnly Property FooterItem As New NGrouperItem()
        Public ReadOnly Property FillInfo As New NRenderInfo()
        Public ReadOnly Property HeaderFillInfo As New NRenderInfo()
        Public ReadOnly Property HeaderStrokeInfo As New NRenderInfo()
        ''' <summary>
        ''' In this stub, HeaderStrokeInfo and ShadowInfo are kept but never drawn, and of Palette
        ''' only CaptionText is read.
        ''' </summary>
        Public ReadOnly Property ShadowInfo As New NRenderInfo()

        Public Sub New()
            HeaderItem.Owner = Me
            FooterItem.Owner = Me
            SetStyle(ControlStyles.ResizeRedraw Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.UserPaint, True)
        End Sub

        Public Sub BeginInit() Implements Global.System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements Global.System.ComponentModel.ISupportInitialize.EndInit
        End Sub

        Private Function ItemHeight(item As NGrouperItem) As Integer
            Dim h = CInt(item.MinimumSize.Height)
            If item.Text <> "" Then h = Math.Max(h, Font.Height + 8)
            Return h
        End Function

        ' Docked children fill the band between header and footer; anchored ones keep the places the designer gave them.
        Public Overrides ReadOnly Property DisplayRectangle As Rectangle
            Get
                Dim top = ItemHeight(HeaderItem)
                Return New Rectangle(0, top, ClientSize.Width, Math.Max(0, ClientSize.Height - top - ItemHeight(FooterItem)))
            End Get
        End Property

        Private Shared Sub Fill(g As Graphics, r As Rectangle, info As NRenderInfo)
            Dim c1 = If(info.Gradient1.IsEmpty, info.Color, info.Gradient1)
            Dim c2 = If(info.Gradient2.IsEmpty, info.Color, info.Gradient2)
            If c1.IsEmpty OrElse c2.IsEmpty OrElse r.Width <= 0 OrElse r.Height <= 0 Then Return
            Using b As New Global.System.Drawing.Drawing2D.LinearGradientBrush(r, c1, c2, If(info.FillStyle = FillStyle.LinearHorizontal, 0.0F, 90.0F))
                g.FillRectangle(b, r)
            End Using
        End Sub

        Private Sub DrawItem(g As Graphics, item As NGrouperItem, r As Rectangle, color As Color)
            If item.Text = "" OrElse r.Height <= 0 Then Return
            Dim a = CInt(item.ContentAlign)
            Dim flags = TextFormatFlags.SingleLine Or TextFormatFlags.EndEllipsis
            flags = flags Or If((a And &H444) <> 0, TextFormatFlags.Right, If((a And &H222) <> 0, TextFormatFlags.HorizontalCenter, TextFormatFlags.Left))
            flags = flags Or If(a < &H10, TextFormatFlags.Top, If(a >= &H100, TextFormatFlags.Bottom, TextFormatFlags.VerticalCenter))
            r.Inflate(-8, 0)
            If item.Style.FontInfo Is Nothing Then
                TextRenderer.DrawText(g, item.Text, Font, r, color, flags)
            Else
                Using f = item.Style.FontInfo.CreateFont()
                    TextRenderer.DrawText(g, item.Text, f, r, color, flags)
                End Using
            End If
        End Sub

        Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
            MyBase.OnPaintBackground(e)
            Fill(e.Graphics, ClientRectangle, FillInfo)
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim header As New Rectangle(0, 0, ClientSize.Width, DisplayRectangle.Top)
            Fill(e.Graphics, header, HeaderFillInfo)
            DrawItem(e.Graphics, HeaderItem, header, If(Palette.CaptionText.IsEmpty, ForeColor, Palette.CaptionText))
            DrawItem(e.Graphics, FooterItem, New Rectangle(0, DisplayRectangle.Bottom, ClientSize.Width, ClientSize.Height - DisplayRectangle.Bottom), ForeColor)
        End Sub
    End Class

    Public Class NFileLookup
        Inherits Control

        Private ReadOnly _box As New TextBox()
        Private ReadOnly _browse As New Button()

        Public Sub New()
            _box.Dock = DockStyle.Fill
            _browse.Dock = DockStyle.Right
            _browse.Width = 28
            _browse.Text = "..."
            AddHandler _browse.Click, AddressOf Browse
            Controls.Add(_box)
            Controls.Add(_browse)
            Height = _box.PreferredHeight
        End Sub

        Public Overrides Property Text As String
            Get
                If _box Is Nothing Then Return MyBase.Text
                Return _box.Text
            End Get
            Set(value As String)
                If _box Is Nothing Then
                    MyBase.Text = value
                Else
                    _box.Text = value
                End If
            End Set
        End Property

        Private Sub Browse(sender As Object, e As EventArgs)
            Using dlg As New OpenFileDialog()
                dlg.FileName = _box.Text
                If dlg.ShowDialog(FindForm()) = DialogResult.OK Then _box.Text = dlg.FileName
            End Using
        End Sub
    End Class

End Namespace
