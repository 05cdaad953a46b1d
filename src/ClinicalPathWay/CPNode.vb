' A control that shows one node of a clinical pathway diagram as an icon picture box with a title
' label beside it and a tooltip. Nodes link to a parent and a child list and carry a phase and
' phase instance, so together they form a tree in which level 0 is the start node. The icon
' depends on node type, level and activation, so the setters of eNodeType, nLevel and bActivated
' each call setNodeImage again. In compact mode, setting the title or activation measures the
' label and resizes the control so icon and text sit side by side. Hover and selection share one
' highlight color, and hover is skipped while selected so that leaving with the mouse never clears
' a selection.
Imports IHDWSAccess.IHDExtended

Namespace ClinicalPathWay
Public Class CPNode
    Private _szOriginal As Size
    Private _clsPhaseIns As IHDClinicalPathway.PhaseInstance
    Private _clsPhase As IHDClinicalPathway.Phase
    Private _clsChildNodeList As List(Of CPNode)
    Private _clsParentNode As CPNode
    Private _strLastingTime As String
    Private _strTime As String
    Private _CompactMode As Boolean 'whether it's in compact mode
    Private _nLevel As Integer
    Private _bCircle As Boolean
    Private _bExecuted As Boolean
    Private _bActivated As Boolean
    Private _eNodeType As Enum_NodeType
    Private _bSelected As Boolean
    ''' <summary>
    ''' Used for both selection and hover, so a hovered node looks like a selected one except that
    ''' it has no border.
    ''' </summary>
    Private CONST_COLOR_SELECTED As Color = Color.SkyBlue

#Region "Properties"
    Public Enum Enum_NodeType
        Normal = 0
        Merged = 1
        Repeatable = 2
    End Enum

    Public Property CompactMode() As Boolean
        Get
            Return _CompactMode
        End Get
        Set(ByVal value As Boolean)
            _CompactMode = value
        End Set
    End Property

    Public Property strTime() As String
        Get
            Return _strTime
        End Get
        Set(ByVal value As String)
            _strTime = value
        End Set
    End Property

    Public Property strLastingTime() As String
        Get
            Return _strLastingTime
        End Get
        Set(ByVal value As String)
            _strLastingTime = value
        End Set
    End Property
    ''' <summary>
    ''' No backing field: the getter reads the label text, so the title and the label can never
    ''' disagree.
    ''' </summary>
    Public Property strTitle() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value

            If _CompactMode Then 'In compact mode
                tlpTitle.SetToolTip(pbNode, value)
                pbNode.Location = New Point(0, 1)
                lblTitle.AutoSize = True
                ' The 500-wide bitmap exists only to obtain a Graphics object, and the width limit
                ' of 500 caps the measured width. With a 20x20 icon and a title measuring 80 px,
                ' the control becomes 20+80+10 = 110 wide and 22 high.
                Dim nLabelWidth As Integer = CInt(Graphics.FromImage(New Bitmap(500, lblTitle.Height)).MeasureString(lblTitle.Text, lblTitle.Font, 500).Width)
                Me.Size = New Size(pbNode.Width + nLabelWidth + 10, pbNode.Height + 2)
                ' The label starts right after the icon and is centered against it. With an icon
                ' 20 high and a label 12 high, Y is CInt((1+20-12)/2) = CInt(4.5) = 4, because
                ' CInt rounds halves to even.
                lblTitle.Location = New Point(pbNode.Location.X + pbNode.Width, CInt((pbNode.Location.Y + pbNode.Height - lblTitle.Height) / 2))
            Else
                ' Outside compact mode the tooltip is dropped, and neither the size nor the layout
                ' is touched.
                tlpTitle.RemoveAll()
            End If
        End Set
    End Property
    Public Property eNodeType() As Enum_NodeType
        Get
            Return _eNodeType
        End Get
        Set(ByVal value As Enum_NodeType)
            _eNodeType = value
            ' Redraws the icon right away, because the image is chosen from the type together with
            ' the current level and activation.
            setNodeImage(value)
        End Set
    End Property

    Public Property bSelected() As Boolean
        Get
            Return _bSelected
        End Get
        Set(ByVal value As Boolean)
            _bSelected = value

            ' A selected node gets the highlight color plus a single border, and an unselected one
            ' gets a transparent background with no border.
            If value Then
                Me.BackColor = CONST_COLOR_SELECTED
                Me.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
            Else
                Me.BackColor = Color.Transparent
                Me.BorderStyle = System.Windows.Forms.BorderStyle.None
            End If

            ' The tooltip is cleared and then set again from the label text, so in compact mode it
            ' always matches the current title.
            If _CompactMode Then 'In compact mode
                tlpTitle.RemoveAll()
                tlpTitle.SetToolTip(pbNode, strTitle)
            Else
                tlpTitle.RemoveAll()
            End If
        End Set
    End Property

    Public Property bActivated() As Boolean
        Get
            Return _bActivated
        End Get
        Set(ByVal value As Boolean)
            _bActivated = value
            ' An activated node shows a bold 10 pt title, and any other node a regular 9 pt one. A
            ' new Font is created on each set.
            If value = True Then
                lblTitle.Font = New Font("SimSun", 10, FontStyle.Bold)
            Else
                lblTitle.Font = New Font("SimSun", 9, FontStyle.Regular)
            End If
            ' The activated flag decides between the plain and the activated icon variant, so the
            ' icon must be refreshed here.
            setNodeImage(_eNodeType)

            ' The font size just changed, which changes the label width, so the compact layout is
            ' recomputed with the same arithmetic as in strTitle.
            If _CompactMode = True Then
                pbNode.Location = New Point(0, 1)
                lblTitle.AutoSize = True
                Dim nLabelWidth As Integer = CInt(Graphics.FromImage(New Bitmap(500, lblTitle.Height)).MeasureString(lblTitle.Text, lblTitle.Font, 500).Width)
                Me.Size = New Size(pbNode.Width + nLabelWidth + 10, pbNode.Height + 2)
                lblTitle.Location = New Point(pbNode.Location.X + pbNode.Width, CInt((pbNode.Location.Y + pbNode.Height - lblTitle.Height) / 2))

            End If
        End Set
    End Property

    Public Property bExecuted() As Boolean
        Get
            Return _bExecuted
        End Get
        Set(ByVal value As Boolean)
            _bExecuted = value
        End Set
    End Property

    Public Property bCircle() As Boolean
        Get
            Return _bCircle
        End Get
        Set(ByVal value As Boolean)
            _bCircle = value
        End Set
    End Property

    Public Property nLevel() As Integer
        Get
            Return _nLevel
        End Get
        Set(ByVal value As Integer)
            _nLevel = value
            ' Level 0 uses the start icons and any other level uses the plain ones, so a level
            ' change can switch the image.
            setNodeImage(_eNodeType)
        End Set
    End Property
    ''' <summary>
    ''' Center of the node in its parent's coordinates. At Location (100,40) with size 110x22 this
    ''' gives (155,51).
    ''' </summary>
    Public ReadOnly Property ptMiddlePos() As Point
        Get
            Return New Point(CInt(Me.Location.X + Me.Width / 2), CInt(Me.Location.Y + Me.Height / 2))
        End Get
    End Property
    ''' <summary>
    ''' Middle of the right edge, where outgoing connectors start. For the same node this gives
    ''' (210,51).
    ''' </summary>
    Public ReadOnly Property ptStartPos() As Point
        Get
            Return New Point(Me.Location.X + Me.Width, CInt(Me.Location.Y + Me.Height / 2))
        End Get
    End Property
    ''' <summary>
    ''' Middle of the left edge, where incoming connectors end. For the same node this gives
    ''' (100,51).
    ''' </summary>
    Public ReadOnly Property ptEndPos() As Point
        Get
            Return New Point(Me.Location.X, CInt(Me.Location.Y + Me.Height / 2))
        End Get
    End Property

    Public Property clsParentNode() As CPNode
        Get
            Return _clsParentNode
        End Get
        Set(ByVal value As CPNode)
            _clsParentNode = value
        End Set
    End Property
    ''' <summary>
    ''' The list is exposed as is, so callers add and remove children on it directly. clsParentNode
    ''' on each child is set separately and is not kept in step here.
    ''' </summary>
    Public Property clsChildNodeList() As List(Of CPNode)
        Get
            Return _clsChildNodeList
        End Get
        Set(ByVal value As List(Of CPNode))
            _clsChildNodeList = value
        End Set
    End Property
    Public Property clsPhase() As IHDWSAccess.IHDExtended.IHDClinicalPathway.Phase
        Get
            Return _clsPhase
        End Get
        Set(ByVal value As IHDWSAccess.IHDExtended.IHDClinicalPathway.Phase)
            _clsPhase = value
        End Set
    End Property
    Public Property clsPhaseIns() As IHDWSAccess.IHDExtended.IHDClinicalPathway.PhaseInstance
        Get
            Return _clsPhaseIns
        End Get
        Set(ByVal value As IHDWSAccess.IHDExtended.IHDClinicalPathway.PhaseInstance)
            _clsPhaseIns = value
        End Set
    End Property
#End Region

#Region "Navigating in and going out the node "
    ''' <summary>
    ''' Re-raises clicks on the inner icon or label as the control's own Click, so handlers attached
    ''' to the node receive them.
    ''' </summary>
    Private Sub Node_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbNode.Click, lblTitle.Click
        MyBase.OnClick(e)
    End Sub

    ''' <summary>
    ''' display blue background when hovering mouse on the node
    ''' </summary>
    ''' <param name="e">mouse enter event</param>
    ''' <remarks></remarks>
    Private Sub pbNode_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbNode.MouseEnter, lblTitle.MouseEnter
        ' A selected node keeps its highlight and border, so hover only paints unselected nodes.
        If (Not _bSelected) Then
            Me.BackColor = CONST_COLOR_SELECTED
        End If

        ' Calls the base handler directly rather than the override below, so the color logic is
        ' not run twice.
        MyBase.OnMouseEnter(e)
    End Sub

    ''' <summary>
    ''' remove blue background when going out of the node
    ''' </summary>
    ''' <param name="e">mouse leave event</param>
    ''' <remarks></remarks>
    Private Sub lblTitle_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbNode.MouseLeave, lblTitle.MouseLeave
        ' Only clears the background of unselected nodes, so leaving a selected node keeps its
        ' highlight.
        If (Not _bSelected) Then
            Me.BackColor = Color.Transparent
        End If

        MyBase.OnMouseLeave(e)
    End Sub

    ''' <summary>
    ''' Handles the pointer on the control's own surface outside the icon and label, with the same
    ''' selected check as the child handlers.
    ''' </summary>
    Protected Overrides Sub OnMouseEnter(ByVal e As System.EventArgs)
        If (Not _bSelected) Then
            Me.BackColor = CONST_COLOR_SELECTED
        End If

        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(ByVal e As System.EventArgs)
        If (Not _bSelected) Then
            Me.BackColor = Color.Transparent
        End If

        MyBase.OnMouseLeave(e)
    End Sub

#End Region

#Region "Methods"

    ''' <summary>
    ''' The type comes from the argument, but the level and activation come from the fields, so
    ''' those must already be set. For example, level 0 with Merged and activated gives
    ''' mergedPathNode_start_activated. A value outside the three enum members matches no case and
    ''' leaves the image unchanged.
    ''' </summary>
    Private Sub setNodeImage(ByVal eNodeType As Enum_NodeType)
        If _nLevel = 0 Then  ' 起始节点
            Select Case eNodeType
                Case Enum_NodeType.Normal
                    If _bActivated = True Then
                        pbNode.BackgroundImage = My.Resources.normalPathNode_start_activated
                    Else
                        pbNode.BackgroundImage = My.Resources.normalPathNode_start
                    End If
                Case Enum_NodeType.Merged
                    If _bActivated = True Then
                        pbNode.BackgroundImage = My.Resources.mergedPathNode_start_activated
                    Else
                        pbNode.BackgroundImage = My.Resources.mergedPathNode_start
                    End If
                Case Enum_NodeType.Repeatable
                    If _bActivated = True Then
                        pbNode.BackgroundImage = My.Resources.repeatablePathNode_start_activated
                    Else
                        pbNode.BackgroundImage = My.Resources.repeatablePathNode_start
                    End If
            End Select
        Else
            ' Any non-zero level, negative ones included, uses the non-start image set.
            Select Case eNodeType
                Case Enum_NodeType.Normal
                    If _bActivated = True Then
                        pbNode.BackgroundImage = My.Resources.normalPathNode_activated
                    Else
                        pbNode.BackgroundImage = My.Resources.normalPathNode
                    End If
                Case Enum_NodeType.Merged
                    If _bActivated = True Then
                        pbNode.BackgroundImage = My.Resources.mergedPathNode_activated
                    Else
                        pbNode.BackgroundImage = My.Resources.mergedPathNode
                    End If
                Case Enum_NodeType.Repeatable
                    If _bActivated = True Then
                        pbNode.BackgroundImage = My.Resources.repeatablePathNode_activated
                    Else
                        pbNode.BackgroundImage = My.Resources.repeatablePathNode
                    End If
            End Select
        End If
    End Sub

#End Region
End Class
End Namespace
