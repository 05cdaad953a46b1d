' Stand-in for the host's CommonLib controls, which cannot be had: plain Windows Forms controls with the
' members the program's designers set.
Imports System.Drawing
Imports System.Windows.Forms

Namespace CommonLib

    Public Class SkinButton
        Inherits Button

        Public Enum BtnType
            Skin
            Normal
            [Default]
        End Enum

        Public Property ActiveColor() As Color
        Public Property ButtonType() As BtnType
        Public Property DisabledColor() As Color
        Public Property HoverColor() As Color

        ''' <summary>
        ''' Draws its own face and caption, so that a caption taller than the button still shows.
        ''' </summary>
        Protected Overrides Sub OnPaint(ByVal e As PaintEventArgs)
            ' Unlike a plain Windows Forms Button, this override never calls the base OnPaint.
            ' FlatStyle, BackColor, Image and the focus cue are therefore never drawn, and
            ' handlers of the Paint event are never raised.
            ControlPaint.DrawButton(e.Graphics, ClientRectangle, If(Enabled, ButtonState.Normal, ButtonState.Inactive))
            TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, If(Enabled, ForeColor, DisabledColor), TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
        End Sub
    End Class

    Public Class VicoDataGridView
        Inherits DataGridView

        Public Property ColumnHeaderBackColor() As Color
        Public Property ColumnHeaderForeColor() As Color
        Public Property IsEnterKeyPressed() As Boolean
        Public Property IsLeftKeyPressed() As Boolean
        Public Property IsRightKeyPressed() As Boolean
        Public Property MouseRightClickSelectRow() As Boolean
        Public Property ProcessEscAndEnter() As Boolean
    End Class

    Public Class DataGridViewExtendedTextBoxColumn
        Inherits DataGridViewTextBoxColumn

        Public Property DecimalPoint() As Boolean
        Public Property Editable() As Boolean
        Public Property KeyStrokes() As VicoLib.ExtendedTextbox.KeystrokeOption
        Public Property MaxByteLength() As Integer
        Public Property MaximumNum() As Double
        Public Property MinimumNum() As Double
        Public Property MinusSign() As Boolean
        ''' <summary>
        ''' TextAlign is only a stored value here. A DataGridViewTextBoxColumn aligns its cells
        ''' through DefaultCellStyle.Alignment, and setting this property leaves that untouched.
        ''' </summary>
        Public Property TextAlign() As HorizontalAlignment
        Public Property TextLanguage() As VicoLib.ExtendedTextbox.TextLanguageOption
    End Class

End Namespace
