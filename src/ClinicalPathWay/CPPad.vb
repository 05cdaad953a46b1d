Imports IHDWSAccess.IHDExtended.IHDClinicalPathway

Namespace ClinicalPathWay
''' <summary>
''' Draws a pathway instance as a graph: one CPNode per phase, laid out level by level from the first
''' phase along toPhases, joined by link lines, with a time separator between the levels.
''' </summary>
Public Class CPPad
    Inherits System.Windows.Forms.Panel

    ''' <summary>
    ''' Raised by Node_Click after its loop has set bSelected on the clicked node and cleared it on
    ''' every other one.
    ''' </summary>
    Public Event CPNodeClicked(ByVal clsNode As CPNode)

    ''' <summary>
    ''' Start of the first column and top of every column. OnPaint draws each column's time label 16
    ''' pixels (20 - 4) above the column's first node, so a first node at 20 gets its label at 4.
    ''' </summary>
    Private Const CONST_INT_MARGIN As Integer = 20
    ''' <summary>
    ''' Horizontal gap between columns. The dashed separator sits at its middle, 20 pixels left of
    ''' the next column.
    ''' </summary>
    Private Const CONST_INT_LEVELSPACE As Integer = 40
    Private Const CONST_INT_NODESPACE As Integer = 10

    ''' <summary>
    ''' Holds the nodes in creation order, which is breadth-first and so by nondecreasing nLevel.
    ''' The layout and OnPaint find where a column starts by a level change from the previous entry.
    ''' </summary>
    Private m_clsNodeList As New List(Of CPNode)

#Region "Properties"
    ''' <summary>
    ''' The three node colours are read only in NewNode, so changing them after a bind recolours
    ''' nothing until BindClinicalPathway runs again.
    ''' </summary>
    Private _clrCurrent As Color
    Public Property clrCurrent() As Color
        Get
            Return _clrCurrent
        End Get
        Set(ByVal value As Color)
            _clrCurrent = value
        End Set
    End Property

    Private _clrExecuted As Color
    Public Property clrExecuted() As Color
        Get
            Return _clrExecuted
        End Get
        Set(ByVal value As Color)
            _clrExecuted = value
        End Set
    End Property

    ''' <summary>
    ''' The line colours are read on every paint. The setters don't invalidate, so a change shows on
    ''' the next repaint.
    ''' </summary>
    Private _clrExecutedLinkLine As Color
    Public Property clrExecutedLinkLine() As Color
        Get
            Return _clrExecutedLinkLine
        End Get
        Set(ByVal value As Color)
            _clrExecutedLinkLine = value
        End Set
    End Property

    Private _clrTimeSeparatorLine As Color
    Public Property clrTimeSeparatorLine() As Color
        Get
            Return _clrTimeSeparatorLine
        End Get
        Set(ByVal value As Color)
            _clrTimeSeparatorLine = value
        End Set
    End Property

    Private _clrUnExecuted As Color
    Public Property clrUnExecuted() As Color
        Get
            Return _clrUnExecuted
        End Get
        Set(ByVal value As Color)
            _clrUnExecuted = value
        End Set
    End Property

    Private _clrUnExecutedLinkLine As Color
    Public Property clrUnExecutedLinkLine() As Color
        Get
            Return _clrUnExecutedLinkLine
        End Get
        Set(ByVal value As Color)
            _clrUnExecutedLinkLine = value
        End Set
    End Property

    Private _clsPathwayInstance As PathwayInstance
    Public Property clsPathwayInstance() As PathwayInstance
        Get
            Return _clsPathwayInstance
        End Get
        Set(ByVal value As PathwayInstance)
            _clsPathwayInstance = value
        End Set
    End Property

    Private _CompactMode As Boolean
    ''' <summary>
    ''' A node takes the mode before its title, so a bound graph is laid out again.
    ''' </summary>
    Public Property CompactMode() As Boolean
        Get
            Return _CompactMode
        End Get
        Set(ByVal value As Boolean)
            _CompactMode = value
            ' Rebuilding disposes every node and resets the scroll position.
            If Not clsPathwayInstance Is Nothing Then BindClinicalPathway(clsPathwayInstance)
        End Set
    End Property
#End Region

#Region "Methods"
    Public Sub BindClinicalPathway(ByVal clsPathwayInstance As PathwayInstance)
        ' Set through the property before any node is made, because NewNode reads phaseInstances
        ' and currentPhaseInstance from it. It is kept even when the bind stops at the check
        ' below.
        Me.clsPathwayInstance = clsPathwayInstance
        For Each clsNode As CPNode In m_clsNodeList
            ' Disposing a child control also removes it from this panel's Controls, so no old node
            ' stays on screen.
            clsNode.Dispose()
        Next
        m_clsNodeList.Clear()
        ' Node locations are client coordinates, which move with scrolling. Resetting the scroll
        ' first makes the margins below count from the top left of the whole area.
        AutoScrollPosition = Point.Empty
        ' Repaints so the old lines and labels go, even when the method returns at the next check.
        Invalidate()
        ' Only phases(0) starts the walk, so a phase not reachable from it along toPhases gets no
        ' node.
        If clsPathwayInstance Is Nothing OrElse clsPathwayInstance.pathway Is Nothing OrElse clsPathwayInstance.pathway.phases Is Nothing OrElse clsPathwayInstance.pathway.phases.Length <= 0 Then Exit Sub

        ' Breadth first from the first phase, so a node's level is its distance from the start. A
        ' phase reached again from another one is merged, and one that leads back is repeatable.
        Dim clsQueue As New Queue(Of CPNode)
        clsQueue.Enqueue(NewNode(clsPathwayInstance.pathway.phases(0), Nothing))
        While clsQueue.Count > 0
            Dim clsNode As CPNode = clsQueue.Dequeue()
            If clsNode.clsPhase.toPhases Is Nothing Then Continue While
            For Each clsPhase As Phase In clsNode.clsPhase.toPhases
                If clsPhase Is Nothing Then Continue For
                ' Matched by id among all nodes made so far, so each phase id gets one node
                ' however many phases lead to it.
                Dim clsChild As CPNode = m_clsNodeList.Find(Function(x) x.clsPhase.id = clsPhase.id)
                If clsChild Is Nothing Then
                    clsChild = NewNode(clsPhase, clsNode)
                    clsQueue.Enqueue(clsChild)
                ElseIf clsChild Is clsNode OrElse clsChild.nLevel < clsNode.nLevel Then
                    clsChild.bCircle = True
                    clsChild.eNodeType = CPNode.Enum_NodeType.Repeatable
                    Continue For
                Else
                    ' A target on the same or a later level is shared. With A→B, A→C, B→D and C→D,
                    ' D is made at level 2 from B, and C links to it too. eNodeType keeps the last
                    ' assignment, while bCircle once set stays set.
                    clsChild.eNodeType = CPNode.Enum_NodeType.Merged
                End If
                clsNode.clsChildNodeList.Add(clsChild)
            Next
        End While

        ' Each level is a column, its nodes stacked below the time line at the top. The queue added
        ' the nodes level by level.
        Dim nLeft As Integer = CONST_INT_MARGIN
        Dim nTop As Integer = CONST_INT_MARGIN
        Dim nWidth As Integer = 0
        For i As Integer = 0 To m_clsNodeList.Count - 1
            If i > 0 AndAlso m_clsNodeList(i).nLevel > m_clsNodeList(i - 1).nLevel Then
                ' The next column starts past the widest node of this one: a first column of width
                ' 100 puts the second at 20 + 100 + 40 = 160.
                nLeft += nWidth + CONST_INT_LEVELSPACE
                nTop = CONST_INT_MARGIN
                nWidth = 0
            End If
            m_clsNodeList(i).Location = New Point(nLeft, nTop)
            nTop += m_clsNodeList(i).Height + CONST_INT_NODESPACE
            nWidth = Math.Max(nWidth, m_clsNodeList(i).Width)
        Next
        Controls.AddRange(m_clsNodeList.ToArray())
    End Sub

    ''' <summary>
    ''' A phase with an instance is executed, and the last instance is the one shown. The phase of
    ''' the current phase instance is activated.
    ''' </summary>
    Private Function NewNode(ByVal clsPhase As Phase, ByVal clsParentNode As CPNode) As CPNode
        Dim clsNode As New CPNode
        clsNode.CompactMode = _CompactMode
        clsNode.clsPhase = clsPhase
        clsNode.clsParentNode = clsParentNode
        ' Never left Nothing, since the walk adds to it and OnPaint enumerates it for every node.
        clsNode.clsChildNodeList = New List(Of CPNode)
        If Not clsParentNode Is Nothing Then clsNode.nLevel = clsParentNode.nLevel + 1
        If Not clsPathwayInstance.phaseInstances Is Nothing Then
            clsNode.clsPhaseIns = Array.FindLast(clsPathwayInstance.phaseInstances, Function(x) Not x.phase Is Nothing AndAlso x.phase.id = clsPhase.id)
        End If
        clsNode.bExecuted = Not clsNode.clsPhaseIns Is Nothing
        If clsNode.bExecuted Then clsNode.strTime = clsNode.clsPhaseIns.startTime
        clsNode.strLastingTime = clsPhase.lastingTime
        ' Matched by id, not by reference, to the phase of the current phase instance.
        clsNode.bActivated = Not clsPathwayInstance.currentPhaseInstance Is Nothing AndAlso Not clsPathwayInstance.currentPhaseInstance.phase Is Nothing AndAlso clsPathwayInstance.currentPhaseInstance.phase.id = clsPhase.id
        clsNode.strTitle = clsPhase.name
        ' Current wins over executed: a current phase that also has an instance gets clrCurrent.
        If clsNode.bActivated Then
            clsNode.pbNode.BackColor = clrCurrent
        ElseIf clsNode.bExecuted Then
            clsNode.pbNode.BackColor = clrExecuted
        Else
            clsNode.pbNode.BackColor = clrUnExecuted
        End If
        AddHandler clsNode.Click, AddressOf Node_Click
        ' Added at creation, so the walk's id lookup sees the node at once and the list stays in
        ' breadth-first order.
        m_clsNodeList.Add(clsNode)
        Return clsNode
    End Function
#End Region

#Region "Event Handler"
    Private Sub Node_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each clsNode As CPNode In m_clsNodeList
            clsNode.bSelected = clsNode Is sender
        Next
        RaiseEvent CPNodeClicked(CType(sender, CPNode))
    End Sub

    ''' <summary>
    ''' Link lines join each node to its children. Between two levels a separator is drawn, and above
    ''' each level the day its executed node ran, else how long its first node lasts.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        For i As Integer = 0 To m_clsNodeList.Count - 1
            Dim clsNode As CPNode = m_clsNodeList(i)
            For Each clsChild As CPNode In clsNode.clsChildNodeList
                ' Each line takes the colour of the state of the node it leads into.
                Using penLink As New Pen(If(clsChild.bExecuted, clrExecutedLinkLine, clrUnExecutedLinkLine), 2)
                    e.Graphics.DrawLine(penLink, clsNode.ptStartPos, clsChild.ptEndPos)
                End Using
            Next
            If i = 0 OrElse clsNode.nLevel > m_clsNodeList(i - 1).nLevel Then
                ' Any executed node of the level gives the label, the first in list order if there
                ' are several.
                Dim clsExecuted As CPNode = m_clsNodeList.Find(Function(x) x.nLevel = clsNode.nLevel AndAlso x.bExecuted)
                e.Graphics.DrawString(If(clsExecuted Is Nothing, clsNode.strLastingTime, clsExecuted.strTime), Font, Brushes.DimGray, clsNode.Location.X, clsNode.Location.Y - CONST_INT_MARGIN + 4)
                If i > 0 Then
                    ' \ binds tighter than -, so this is X - 20, the middle of the gap: 140 for a
                    ' column at 160 whose neighbour ends at 120.
                    Dim nX As Integer = clsNode.Location.X - CONST_INT_LEVELSPACE \ 2
                    Using penSeparator As New Pen(clrTimeSeparatorLine)
                        penSeparator.DashStyle = Drawing2D.DashStyle.Dash
                        e.Graphics.DrawLine(penSeparator, nX, 0, nX, DisplayRectangle.Height)
                    End Using
                End If
            End If
        Next
    End Sub

    Protected Overrides Sub OnScroll(ByVal se As System.Windows.Forms.ScrollEventArgs)
        MyBase.OnScroll(se)
        ' Separators and labels are painted from node locations, which scrolling moves, so the
        ' whole surface is redrawn.
        Invalidate()
    End Sub
#End Region
End Class
End Namespace
