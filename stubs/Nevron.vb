' Stand-in for the Nevron UI library: licensing, shared value types, enums, palette and render settings.
Namespace Nevron

    Public Class NLicense
        Public Sub New(key As String)
        End Sub
    End Class

    Public NotInheritable Class NLicenseManager
        Public Shared ReadOnly Property Instance As New NLicenseManager()
        Public Property LockLicense As Boolean

        ''' <summary>
        ''' Empty body: the license is neither checked nor registered in this stub, unlike Nevron's
        ''' license manager, which applies it.
        ''' </summary>
        Public Sub SetLicense(license As NLicense)
        End Sub
    End Class

End Namespace

Namespace Nevron.System.Win32
    Public NotInheritable Class NWin32
    End Class
End Namespace

Namespace Nevron.UI.WinForm.Layout
    Public NotInheritable Class NLayout
    End Class
End Namespace

Namespace Nevron.GraphicsCore

    Public Enum FontStyleEx
        Regular = 0
    End Enum

    Public Structure NSize
        Public Property Width As Single
        Public Property Height As Single

        Public Sub New(width As Single, height As Single)
            Me.Width = width
            Me.Height = height
        End Sub
    End Structure

End Namespace

Namespace Nevron.UI

    Public Class NThemeFontInfo
        Public ReadOnly Property Name As String
        Public ReadOnly Property Size As Single
        Public ReadOnly Property Style As Nevron.GraphicsCore.FontStyleEx

        Public Sub New(name As String, size As Single)
            Me.New(name, size, Nevron.GraphicsCore.FontStyleEx.Regular)
        End Sub

        Public Sub New(name As String, size As Single, style As Nevron.GraphicsCore.FontStyleEx)
            Me.Name = name
            Me.Size = size
            Me.Style = style
        End Sub

        Friend Function CreateFont() As Font
            Return New Font(Name, Size, CType(Style, FontStyle))
        End Function
    End Class

    Public Class NBoundableElement
        Friend Owner As Control
        Private _minimumSize As Nevron.GraphicsCore.NSize

        Public Property MinimumSize As Nevron.GraphicsCore.NSize
            Get
                Return _minimumSize
            End Get
            Set(value As Nevron.GraphicsCore.NSize)
                _minimumSize = value
                Changed()
            End Set
        End Property

        Protected Sub Changed()
            If Owner IsNot Nothing Then
                Owner.PerformLayout()
                Owner.Invalidate()
            End If
        End Sub
    End Class

End Namespace

Namespace Nevron.UI.WinForm.Controls

    Public Enum ColorScheme
        Custom
        Desert
        Green
        Yellow
        Office2010Blue
        ToolbarButton
    End Enum

    Public Enum FillStyle
        Solid
        SolidFill
        Gradient
        TwoColors
        LinearHorizontal
        LinearVertical
        GlossyVertical
    End Enum

    ''' <summary>
    ''' Only the ControlDark and ControlText setters call Applied, so setting any other color here
    ''' changes nothing on screen, whereas Nevron controls draw with their palette colors.
    ''' </summary>
    Public Class NPalette
        Friend Applied As Action
        Private _controlDark As Color
        Private _controlText As Color

        Public Property BaseScheme As ColorScheme
        Public Property Scheme As ColorScheme
        Public Property Border As Color
        Public Property Caption As Color
        Public Property CaptionText As Color
        Public Property CheckedDark As Color
        Public Property CheckedLight As Color
        Public Property Control As Color
        Public Property ControlBorder As Color
        Public Property ControlLight As Color
        Public Property Highlight As Color
        Public Property HighlightDark As Color
        Public Property HighlightLight As Color
        Public Property HighlightText As Color
        Public Property Menu As Color
        Public Property MenuText As Color
        Public Property PressedDark As Color
        Public Property PressedLight As Color
        Public Property SelectedBorder As Color
        Public Property Window As Color
        Public Property WindowText As Color

        Public Property ControlDark As Color
            Get
                Return _controlDark
            End Get
            Set(value As Color)
                _controlDark = value
                Applied?.Invoke()
            End Set
        End Property

        Public Property ControlText As Color
            Get
                Return _controlText
            End Get
            Set(value As Color)
                _controlText = value
                Applied?.Invoke()
            End Set
        End Property
    End Class

    Public Class NRenderInfo
        Public Property Color As Color
        Public Property Draw As Boolean
        Public Property FillStyle As FillStyle
        Public Property Gradient1 As Color
        Public Property Gradient2 As Color
    End Class

    Public Class NTooltipInfo
        Public Property BetweenDelay As Integer
        Public Property CaptionText As String
        Public Property InitialDelay As Integer
    End Class

    Public Class NButtonProperties
        Public Property BorderOffset As Integer
        Public Property ShowFocusRect As Boolean
        Public Property WrapText As Boolean
        Public ReadOnly Property TooltipInfo As New NTooltipInfo()
    End Class

    Public Class NListProperties
        Public Property ColumnOnLeft As Boolean
    End Class

    Public Class NGrouperItemStyle
        Public Property FontInfo As Nevron.UI.NThemeFontInfo
    End Class

    Public Class NGrouperItem
        Inherits Nevron.UI.NBoundableElement

        Private _text As String = ""
        Public Property ContentAlign As ContentAlignment = ContentAlignment.MiddleLeft
        Public Property TreatAsOneEntity As Boolean
        Public ReadOnly Property Style As New NGrouperItemStyle()

        Public Property Text As String
            Get
                Return _text
            End Get
            Set(value As String)
                _text = value
                Changed()
            End Set
        End Property
    End Class

    Public Class NListBoxItem
        Implements IConvertible

        Public Property Text As String

        Public Sub New(text As String, imageIndex As Integer, checked As Boolean, indent As Integer, size As Size)
            Me.Text = text
        End Sub

        Public Overrides Function ToString() As String
            Return Text
        End Function

        Public Overrides Function Equals(obj As Object) As Boolean
            If TypeOf obj Is NListBoxItem Then Return String.Equals(Text, DirectCast(obj, NListBoxItem).Text)
            If TypeOf obj Is String Then Return String.Equals(Text, DirectCast(obj, String))
            Return False
        End Function

        Public Overrides Function GetHashCode() As Integer
            Return If(Text Is Nothing, 0, Text.GetHashCode())
        End Function

        Private ReadOnly Property Value As IConvertible
            Get
                Return If(Text, "")
            End Get
        End Property

        Public Function GetTypeCode() As TypeCode Implements IConvertible.GetTypeCode
            Return TypeCode.String
        End Function

        Public Overloads Function ToString(provider As IFormatProvider) As String Implements IConvertible.ToString
            Return Text
        End Function

        Private Function ToBoolean(provider As IFormatProvider) As Boolean Implements IConvertible.ToBoolean
            Return Value.ToBoolean(provider)
        End Function

        Private Function ToChar(provider As IFormatProvider) As Char Implements IConvertible.ToChar
            Return Value.ToChar(provider)
        End Function

        Private Function ToSByte(provider As IFormatProvider) As SByte Implements IConvertible.ToSByte
            Return Value.ToSByte(provider)
        End Function

        Private Function ToByte(provider As IFormatProvider) As Byte Implements IConvertible.ToByte
            Return Value.ToByte(provider)
        End Function

        Private Function ToInt16(provider As IFormatProvider) As Short Implements IConvertible.ToInt16
            Return Value.ToInt16(provider)
        End Function

        Private Function ToUInt16(provider As IFormatProvider) As UShort Implements IConvertible.ToUInt16
            Return Value.ToUInt16(provider)
        End Function

        Private Function ToInt32(provider As IFormatProvider) As Integer Implements IConvertible.ToInt32
            Return Value.ToInt32(provider)
        End Function

        Private Function ToUInt32(provider As IFormatProvider) As UInteger Implements IConvertible.ToUInt32
            Return Value.ToUInt32(provider)
        End Function

        Private Function ToInt64(provider As IFormatProvider) As Long Implements IConvertible.ToInt64
            Return Value.ToInt64(provider)
        End Function

        Private Function ToUInt64(provider As IFormatProvider) As ULong Implements IConvertible.ToUInt64
            Return Value.ToUInt64(provider)
        End Function

        Private Function ToSingle(provider As IFormatProvider) As Single Implements IConvertible.ToSingle
            Return Value.ToSingle(provider)
        End Function

        Private Function ToDouble(provider As IFormatProvider) As Double Implements IConvertible.ToDouble
            Return Value.ToDouble(provider)
        End Function

        Private Function ToDecimal(provider As IFormatProvider) As Decimal Implements IConvertible.ToDecimal
            Return Value.ToDecimal(provider)
        End Function

        Private Function ToDateTime(provider As IFormatProvider) As Date Implements IConvertible.ToDateTime
            Return Value.ToDateTime(provider)
        End Function

        Private Function ToType(conversionType As Type, provider As IFormatProvider) As Object Implements IConvertible.ToType
            Return Value.ToType(conversionType, provider)
        End Function
    End Class

End Namespace
