' Show, Hide and the Visible setter are routed through a timer, so the panel grows to its target
' size or shrinks to nothing in fixed steps instead of appearing at once. Show and Hide only work
' out the per-tick step sizes, set m_bCurVisible to pick growing or shrinking, and start the
' timer; all the resizing happens in tmShowing_Tick. eDirection decides which sides change and
' whether Location moves with Size so that one corner or edge stays still. Hide keeps the base
' control visible until the shrink ends and only then calls the base Hide. With bAnimateShowing
' off, all three go straight to the base Control members.
Imports System.ComponentModel
Namespace ClinicalPathWay
''' <summary>
''' Panel that animates Show, Hide and Visible by resizing itself one step per timer tick until it
''' reaches m_szOriSize or zero.
''' </summary>
Public Class AnimateShowingPanel

    ''' <summary>
    ''' Each value decides, in the tick handler, which corner or edge stays still. The four diagonal
    ''' values change both width and height, the Up/Down values change only height with width held
    ''' at the target, and the Left/Right values change only width with height held at the target.
    ''' LeftUp_To_RightDown, Up_To_Down and Left_To_Right leave Location alone; the others move it
    ''' by the same step so that the named starting corner or edge stays fixed.
    ''' </summary>
    Public Enum Enum_ShowingType
        LeftUp_To_RightDown
        LeftDown_To_RightUp
        RightUp_To_LeftDown
        RightDown_To_LeftUp
        Up_To_Down
        Down_To_Up
        Left_To_Right
        Right_To_Left
    End Enum

    ''' <summary>
    ''' Target size for the grow animation: growing stops once both sides reach it, and the
    ''' edge-only directions pin their unchanged side to it.
    ''' </summary>
    Private m_szOriSize As Size
    ''' <summary>
    ''' True while growing and False while shrinking; Show or Hide sets it just before starting the
    ''' timer, and every tick reads it.
    ''' </summary>
    Private m_bCurVisible As Boolean

    ''' <summary>
    ''' Each animated Show or Hide call works these out again from m_szOriSize.
    ''' </summary>
    Private m_nWidthIncrement As Integer
    Private m_nHeightIncrement As Integer
    Private m_nAcceleration As Integer

#Region "Properties"

    Private _bAnimateShowing As Boolean
    <Description("显示动画效果")> _
    Public Property bAnimateShowing() As Boolean
        Get
            Return _bAnimateShowing
        End Get
        Set(ByVal Value As Boolean)
            _bAnimateShowing = Value
        End Set
    End Property

    Private _eDirection As Enum_ShowingType
    <Description("显示方向")> _
    Public Property eDirection() As Enum_ShowingType
        Get
            Return _eDirection
        End Get
        Set(ByVal Value As Enum_ShowingType)
            _eDirection = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the timer's Interval directly, so it sets the time between animation steps,
    ''' and a smaller value makes the same number of steps finish sooner.
    ''' </summary>
    <Description("显示速度")> _
    Public Property nIntervel() As Integer
        Get
            Return tmShowing.Interval
        End Get
        Set(ByVal Value As Integer)
            tmShowing.Interval = Value
        End Set
    End Property

#End Region


    ''' <summary>
    ''' Shadows rather than overrides, so the animation runs only when the call goes through an
    ''' AnimateShowingPanel reference; a call through a Control variable reaches the base Show
    ''' directly. Growth starts from the panel's current size, not from zero.
    ''' </summary>
    Public Shadows Sub Show()
        If _bAnimateShowing Then
            ' 一共17帧动画，每帧加速度为2
            m_nWidthIncrement = Me.m_szOriSize.Width / 17
            m_nHeightIncrement = Me.m_szOriSize.Height / 17
            m_nAcceleration = 2
            ' The base Show comes before the timer starts, so the panel is on screen while it
            ' grows.
            MyBase.Show()
            m_bCurVisible = True
            tmShowing.Start()
        Else
            MyBase.Show()
        End If
    End Sub

    Public Shadows Sub Hide()
        If _bAnimateShowing Then
            m_nWidthIncrement = Me.m_szOriSize.Width / 17
            m_nHeightIncrement = Me.m_szOriSize.Height / 17
            m_nAcceleration = 2
            ' The base Show is called here on purpose, because the panel must stay visible while
            ' it shrinks; the tick handler calls the base Hide only once the size reaches zero.
            MyBase.Show()
            m_bCurVisible = False
            tmShowing.Start()
        Else
            MyBase.Hide()
        End If
    End Sub

    ''' <summary>
    ''' The getter reports the base Visible, which stays True during an animated hide until the
    ''' final tick calls the base Hide.
    ''' </summary>
    Public Shadows Property Visible() As Boolean
        Get
            Return MyBase.Visible
        End Get
        Set(ByVal bVal As Boolean)
            If _bAnimateShowing Then
                If bVal Then
                    Show()
                Else
                    Hide()
                End If
            Else
                MyBase.Visible = bVal
            End If
        End Set
    End Property

    ''' <summary>
    ''' Each tick makes one step. While growing, it adds the step to the affected sides until both
    ''' width and height reach the target, then snaps to the exact target and stops, which takes up
    ''' any overshoot from rounding. While shrinking, it subtracts the step until the relevant side
    ''' or sides reach zero, then sets a zero size, stops and hides the base control.
    ''' </summary>
    Private Sub tmShowing_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmShowing.Tick
        Dim bOK As Boolean = False
        If m_bCurVisible Then
            ' Example: a 170 by 85 target gives steps of 10 and 5, so a panel starting at 0 by 0
            ' reaches the target after 17 ticks, and the 18th tick snaps and stops.
            If Me.Width >= m_szOriSize.Width AndAlso Me.Height >= m_szOriSize.Height Then
                Me.Size = m_szOriSize
                tmShowing.Stop()
            Else
                Select Case _eDirection
                    Case Enum_ShowingType.LeftUp_To_RightDown
                        Me.Size = New Size(Me.Width + m_nWidthIncrement, Me.Height + m_nHeightIncrement)
                    Case Enum_ShowingType.LeftDown_To_RightUp
                        Me.Size = New Size(Me.Width + m_nWidthIncrement, Me.Height + m_nHeightIncrement)
                        ' Moving the top up by the same step as the height grows keeps the bottom
                        ' edge fixed.
                        Me.Location = New System.Drawing.Point(Me.Location.X, Me.Location.Y - m_nHeightIncrement)
                    Case Enum_ShowingType.RightUp_To_LeftDown
                        Me.Size = New Size(Me.Width + m_nWidthIncrement, Me.Height + m_nHeightIncrement)
                        Me.Location = New System.Drawing.Point(Me.Location.X - m_nWidthIncrement, Me.Location.Y)
                    Case Enum_ShowingType.RightDown_To_LeftUp
                        Me.Size = New Size(Me.Width + m_nWidthIncrement, Me.Height + m_nHeightIncrement)
                        Me.Location = New System.Drawing.Point(Me.Location.X - m_nWidthIncrement, Me.Location.Y - m_nHeightIncrement)
                    Case Enum_ShowingType.Up_To_Down
                        Me.Size = New Size(m_szOriSize.Width, Me.Height + m_nHeightIncrement)
                    Case Enum_ShowingType.Down_To_Up
                        Me.Size = New Size(m_szOriSize.Width, Me.Height + m_nHeightIncrement)
                        Me.Location = New System.Drawing.Point(Me.Location.X, Me.Location.Y - m_nHeightIncrement)
                    Case Enum_ShowingType.Left_To_Right
                        Me.Size = New Size(Me.Width + m_nWidthIncrement, m_szOriSize.Height)
                    Case Enum_ShowingType.Right_To_Left
                        Me.Size = New Size(Me.Width + m_nWidthIncrement, m_szOriSize.Height)
                        Me.Location = New System.Drawing.Point(Me.Location.X - m_nWidthIncrement, Me.Location.Y)
                End Select
            End If
        Else
            ' Diagonal directions finish only when both sides are at or below zero; vertical ones
            ' test only the height and horizontal ones only the width, since their other side is
            ' held at the target.
            If _eDirection = Enum_ShowingType.LeftUp_To_RightDown OrElse _
                _eDirection = Enum_ShowingType.LeftDown_To_RightUp OrElse _
                _eDirection = Enum_ShowingType.RightUp_To_LeftDown OrElse _
                _eDirection = Enum_ShowingType.RightDown_To_LeftUp Then
                If Me.Width <= 0 AndAlso Me.Height <= 0 Then
                    bOK = True
                End If
            ElseIf _eDirection = Enum_ShowingType.Up_To_Down OrElse _
                _eDirection = Enum_ShowingType.Down_To_Up Then
                If Me.Height <= 0 Then
                    bOK = True
                End If
            Else
                If Me.Width <= 0 Then
                    bOK = True
                End If
            End If
            If bOK Then
                ' Setting an exact zero size before the base Hide leaves the panel at 0 by 0 for
                ' the next animated Show.
                Me.Size = New Size(0, 0)
                tmShowing.Stop()
                MyBase.Hide()
            Else
                Select Case _eDirection
                    Case Enum_ShowingType.LeftUp_To_RightDown
                        Me.Size = New Size(Me.Width - m_nWidthIncrement, Me.Height - m_nHeightIncrement)
                    Case Enum_ShowingType.LeftDown_To_RightUp
                        Me.Size = New Size(Me.Width - m_nWidthIncrement, Me.Height - m_nHeightIncrement)
                        ' Moving the top down by the step as the height shrinks keeps the bottom
                        ' edge where it was.
                        Me.Location = New System.Drawing.Point(Me.Location.X, Me.Location.Y + m_nHeightIncrement)
                    Case Enum_ShowingType.RightUp_To_LeftDown
                        Me.Size = New Size(Me.Width - m_nWidthIncrement, Me.Height - m_nHeightIncrement)
                        Me.Location = New System.Drawing.Point(Me.Location.X + m_nWidthIncrement, Me.Location.Y)
                    Case Enum_ShowingType.RightDown_To_LeftUp
                        Me.Size = New Size(Me.Width - m_nWidthIncrement, Me.Height - m_nHeightIncrement)
                        Me.Location = New System.Drawing.Point(Me.Location.X + m_nWidthIncrement, Me.Location.Y + m_nHeightIncrement)
                    Case Enum_ShowingType.Up_To_Down
                        Me.Size = New Size(m_szOriSize.Width, Me.Height - m_nHeightIncrement)
                    Case Enum_ShowingType.Down_To_Up
                        Me.Size = New Size(m_szOriSize.Width, Me.Height - m_nHeightIncrement)
                        Me.Location = New System.Drawing.Point(Me.Location.X, Me.Location.Y + m_nHeightIncrement)
                    Case Enum_ShowingType.Left_To_Right
                        Me.Size = New Size(Me.Width - m_nWidthIncrement, m_szOriSize.Height)
                    Case Enum_ShowingType.Right_To_Left
                        Me.Size = New Size(Me.Width - m_nWidthIncrement, m_szOriSize.Height)
                        Me.Location = New System.Drawing.Point(Me.Location.X + m_nWidthIncrement, Me.Location.Y)
                End Select
            End If
        End If
    End Sub
End Class
End Namespace
