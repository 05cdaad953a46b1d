' Stand-in for VicoLib's VicoForm, which cannot be had: a plain form whose caption is TitleText, whose
' border follows FormType, and which holds the frame panels that the designers size. The window's own
' border stands for that frame, so the panels stay hidden.
Imports System.Windows.Forms

Namespace VicoLib

    Public Class VicoForm
        Inherits Form

        Public Enum FormTypes
            NonMainForm
            SubForm
            EditForm
            ViewForm
            FixedDialog
        End Enum

        Protected pnl_MainTop As New Panel
        Protected pnl_MainTopMiddle As New Panel
        Protected pnl_MainTopRight As New Panel
        Protected pnl_MainBottom As New Panel
        Protected pnl_MainBottomMiddle As New Panel
        Protected pnl_MainBottomRight As New Panel

        Public Sub New()
            pnl_MainTop.Controls.AddRange(New Control() {pnl_MainTopMiddle, pnl_MainTopRight})
            pnl_MainBottom.Controls.AddRange(New Control() {pnl_MainBottomMiddle, pnl_MainBottomRight})
            Controls.AddRange(New Control() {pnl_MainTop, pnl_MainBottom})
            pnl_MainTop.Visible = False
            pnl_MainBottom.Visible = False
        End Sub

        Private _FormType As FormTypes = FormTypes.NonMainForm
        Public Property FormType() As FormTypes
            Get
                Return _FormType
            End Get
            Set(ByVal value As FormTypes)
                _FormType = value
                Select Case value
                    Case FormTypes.SubForm
                        FormBorderStyle = FormBorderStyle.None
                    Case FormTypes.FixedDialog
                        FormBorderStyle = FormBorderStyle.FixedDialog
                    Case Else
                        FormBorderStyle = FormBorderStyle.Sizable
                End Select
            End Set
        End Property

        Public Property TitleText() As String
            Get
                Return Text
            End Get
            Set(ByVal value As String)
                Text = value
            End Set
        End Property

        ''' <summary>
        ''' Load is raised once, as Windows Forms does, also when Mono shows an embedded form again.
        ''' </summary>
        Private m_bLoaded As Boolean
        Protected Overrides Sub OnLoad(ByVal e As EventArgs)
            If m_bLoaded Then Return
            m_bLoaded = True
            MyBase.OnLoad(e)
        End Sub

        Public Property MinBoxVisible() As Boolean
            Get
                Return MinimizeBox
            End Get
            Set(ByVal value As Boolean)
                MinimizeBox = value
            End Set
        End Property

    End Class

End Namespace
