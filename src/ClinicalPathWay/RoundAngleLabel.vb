' Label that paints a filled rounded rectangle with a one-pixel border behind its text. OnPaint
' draws four corner circles, covers their inner parts with edge strips and a centre rectangle,
' joins the arcs with straight lines, and then lets the base Label draw the text on top. Each
' appearance setter replaces the radius, pen or brush and invalidates the control so the change is
' repainted.
Imports System.ComponentModel
Namespace ClinicalPathWay
Public Class RoundAngleLabel
    Inherits System.Windows.Forms.Label

    Public Sub New()
        MyBase.New()

        ' 该调用是设计器所必需的。
        InitializeComponent()

        ' 在 InitializeComponent() 调用之后添加任何初始化。
        Me.AutoSize = False
    End Sub

    ''' <summary>
    ''' The default pen and brush are the shared system instances; the colour setters swap in new
    ''' objects rather than changing these.
    ''' </summary>
    Dim m_penLine As Pen = System.Drawing.Pens.LimeGreen
    Dim m_brFill As SolidBrush = CType(Brushes.Lime, SolidBrush)
    ''' <summary>
    ''' -1 means the radius is worked out from the client size on each paint; any other value is
    ''' used as it is.
    ''' </summary>
    Dim m_nRadius As Integer = -1

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        ' One less than the client size, so lines drawn at nWidth and nHeight land on the last
        ' visible pixel column and row.
        Dim nWidth As Integer = Me.ClientSize.Width - 1
        Dim nHeight As Integer = Me.ClientSize.Height - 1

        Dim nR As Integer = m_nRadius
        If nR = -1 Then
            nR = nWidth
            If nWidth > nHeight Then
                nR = nHeight
            End If
            ' The auto radius is a fifth of the shorter side: a 101 by 41 client area gives nR =
            ' 40 / 5 = 8.
            nR = nR / 5
        End If

        ' With a 101 by 41 client area (nWidth 100, nHeight 40, nR 8), the corner circles are 16
        ' by 16 at x 0 or 84 and y 0 or 24, and the centre rectangle is 84 by 24 at (8, 8).
        With e.Graphics
            ' 填充左上角
            .FillEllipse(m_brFill, 0, 0, nR * 2, nR * 2)
            ' 填充左下角 
            .FillEllipse(m_brFill, 0, nHeight - nR * 2, nR * 2, nR * 2)
            ' 填充右上角
            .FillEllipse(m_brFill, nWidth - nR * 2, 0, nR * 2, nR * 2)
            ' 填充右下角
            .FillEllipse(m_brFill, nWidth - nR * 2, nHeight - nR * 2, nR * 2, nR * 2)

            ' 画四个角的边框
            .DrawEllipse(m_penLine, 0, 0, nR * 2, nR * 2)
            .DrawEllipse(m_penLine, 0, nHeight - nR * 2, nR * 2, nR * 2)
            .DrawEllipse(m_penLine, nWidth - nR * 2, 0, nR * 2, nR * 2)
            .DrawEllipse(m_penLine, nWidth - nR * 2, nHeight - nR * 2, nR * 2, nR * 2)

            ' 填充上下左右
            .FillRectangle(m_brFill, nR, 1, nWidth - nR * 2, nR)
            ' The strips and the centre paint over the inner parts of the corner outlines, so only
            ' the outer quarter arcs stay visible.
            .FillRectangle(m_brFill, 0, nR, nR, nHeight - nR * 2)
            .FillRectangle(m_brFill, nR, nHeight - nR, nWidth - nR * 2, nHeight)
            .FillRectangle(m_brFill, nWidth - nR, nR, nWidth, nHeight - nR * 2)

            ' 填充中央
            .FillRectangle(m_brFill, nR, nR, nWidth - nR * 2, nHeight - nR * 2)

            ' 画上下左右的边框
            .DrawLine(m_penLine, nR, 0, nWidth - nR, 0)
            ' Straight edges start and end nR in from each corner, so they meet the ends of the
            ' visible quarter arcs.
            .DrawLine(m_penLine, 0, nR, 0, nHeight - nR)
            .DrawLine(m_penLine, nWidth, nR, nWidth, nHeight - nR)
            .DrawLine(m_penLine, nR, nHeight, nWidth - nR, nHeight)
        End With

        ' Called last so the base Label draws its text over the painted shape.
        MyBase.OnPaint(e)
    End Sub

    <Description("圆角半径，等于-1时自动计算")> _
    Public Property nAngleRadius() As Integer
        Get
            Return m_nRadius
        End Get
        Set(ByVal Value As Integer)
            ' Invalidate forces a repaint with the new radius. A value of 0 gives zero-size corner
            ' circles and a square outline.
            m_nRadius = Value
            Invalidate()
        End Set
    End Property

    <Description("边框颜色")> _
    Public Property clrBorder() As System.Drawing.Color
        Get
            Return m_penLine.Color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            ' A new one-pixel pen is created on each set, and the getter reads its colour back.
            m_penLine = New Pen(Value, 1)
            Invalidate()
        End Set
    End Property

    <Description("填充色")> _
    Public Property clrFill() As System.Drawing.Color
        Get
            Return m_brFill.Color
        End Get
        Set(ByVal Value As System.Drawing.Color)
            m_brFill = New SolidBrush(Value)
            Invalidate()
        End Set
    End Property

End Class
End Namespace
