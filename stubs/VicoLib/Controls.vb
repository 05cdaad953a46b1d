' Stand-in for VicoLib's controls, which cannot be had: plain Windows Forms controls with the members the
' program's designers set.
Imports System.Drawing
Imports System.Windows.Forms

Namespace VicoLib

    ''' <summary>
    ''' A clickable label that draws imgPicture and, after it, strContent in ftContentFont.
    ''' </summary>
    Public Class ImageLabel
        Inherits Label

        Private _imgPicture As Image
        Public Property imgPicture() As Image
            Get
                Return _imgPicture
            End Get
            Set(ByVal value As Image)
                _imgPicture = value
                Invalidate()
            End Set
        End Property

        Private _strContent As String = String.Empty
        Public Property strContent() As String
            Get
                Return _strContent
            End Get
            Set(ByVal value As String)
                _strContent = value
                Invalidate()
            End Set
        End Property

        Private _ftContentFont As Font = Control.DefaultFont
        Public Property ftContentFont() As Font
            Get
                Return _ftContentFont
            End Get
            Set(ByVal value As Font)
                _ftContentFont = value
                Invalidate()
            End Set
        End Property

        Public Property AnimateClickMode() As Boolean
        Public Property bPushed() As Boolean

        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            Dim nLeft As Integer = 2
            If _imgPicture IsNot Nothing Then
                e.Graphics.DrawImage(_imgPicture, nLeft, (Height - _imgPicture.Height) \ 2)
                nLeft += _imgPicture.Width + 2
            End If
            TextRenderer.DrawText(e.Graphics, _strContent, _ftContentFont, New Rectangle(nLeft, 0, Width - nLeft, Height), If(Enabled, ForeColor, SystemColors.GrayText), TextFormatFlags.Left Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

    Public Class VicoTrapeziaLabel
        Inherits Label

        Public Property TopLineWidth() As Integer
    End Class

    Public Class ExtendedTextbox
        Inherits TextBox

        Public Enum KeystrokeOption
            None
            ALLSTROKES
            DefaultKeys
        End Enum

        Public Enum TextLanguageOption
            All
            CHINESESIMPLIFIED
            SimplifiedChinese
            _NONE
        End Enum

        Public Property DecimalPoint() As Boolean
        Public Property KeyStrokes() As KeystrokeOption
        Public Property MaxByteLength() As Integer
        Public Property MaximumNum() As Double
        Public Property MinimumNum() As Double
        Public Property MinusSign() As Boolean
        Public Property TextLanguage() As TextLanguageOption
    End Class

    Public Class ExtendedComboBox
        Inherits ComboBox

        Public Enum TextLanguageOption
            All
        End Enum

        Public Property DecimalPoint() As Boolean
        Public Property IsInDataGridView() As Boolean
        Public Property KeyStrokes() As ExtendedTextbox.KeystrokeOption
        Public Property MaxByteLength() As Integer
        Public Property MaximumNum() As Double
        Public Property MinimumNum() As Double
        Public Property MinusSign() As Boolean
        Public Property TextLanguage() As TextLanguageOption
    End Class

End Namespace
