' Builds a dialog that lists clinical pathway items needing a reason and collects the reason text
' typed for each. BindDataSource clears the shared clsItemInsList, then flows one CPReasonItem per
' group or per item across pnlReasonItemPad, left to right, wrapping rows and adding a header line
' for essential and out-of-path sections. When OK is clicked, clsItemInsList is rebuilt from the
' panel's reason controls: each item instance gets the typed reason and reason type.
' bReasonAllWrited then tells the caller whether any reason control was left empty.
Imports IHDWSAccess
Imports CommonLib
Imports CommonLib.GlobalType
Imports VicoLib
Imports IHDWSAccess.IHDExtended
Namespace ClinicalPathWay
Public Class CPReasonForm
    Inherits VicoForm

#Region "Member"


#End Region

#Region "Property"

    ''' <summary>
    ''' Holds item instances across both phases: BindDataSource fills it with every bound item, and
    ''' btnOK_Click replaces that with only the items whose reason was filled in.
    ''' </summary>
    Private _clsItemInsList As New UnitItemInstanceList

    Public Property clsItemInsList As UnitItemInstanceList
        Get
            Return _clsItemInsList
        End Get
        Set(value As UnitItemInstanceList)
            _clsItemInsList = value
        End Set
    End Property

    ''' <summary>
    ''' Starts True and is only ever set to False, in btnOK_Click, so after one OK with an empty
    ''' reason it stays False for this form instance.
    ''' </summary>
    Private _bReasonAllWrited As Boolean = True
    Public Property bReasonAllWrited As Boolean
        Get
            Return _bReasonAllWrited
        End Get
        Set(value As Boolean)
            _bReasonAllWrited = value
        End Set
    End Property

#End Region

#Region "Method"

    ''' <summary>
    ''' Clears the list before the Nothing check, so passing Nothing still leaves clsItemInsList
    ''' empty.
    ''' </summary>
    Public Sub BindDataSource(ByVal clsItemGroupInsList As UnitItemGroupInstanceList)
        clsItemInsList.Clear()
        If clsItemGroupInsList Is Nothing Then Exit Sub
        Dim clsUnNeccessaryReasonList As New CommonReasonList
        Dim clsNeccessaryReasonList As New CommonReasonList
        Dim clsCommenReasonList As New CommonReasonList
        ' A failed query is swallowed and leaves the list empty, which later turns off the reason
        ' dictionary on every created item.
        Try
            IHDObject.clsClinicalPathwayAdmin.QueryCommonReasons(clsCommenReasonList)
        Catch ex As Exception

        End Try
        ' ptOriginal is the left margin each wrapped row returns to, and ptStart is the moving
        ' placement cursor.
        Dim ptOriginal As New Point(20, 15)
        Dim ptStart As New Point(20, 15)
        Dim nReasonItemDistanceWidth As Integer = 30
        Dim nReasonItemDistanceHeight As Integer = 10
        Dim bNeccessaryTileHasWrited As Boolean = False
        Dim bUnNeccessaryTileHasWrited As Boolean = False
        ' Despite the name, this only keeps the height of the most recently placed reason item,
        ' and it is used to step down before a section header.
        Dim nMaxHeight As Integer = 0
        For i As Integer = 0 To clsItemGroupInsList.Count - 1
            clsItemInsList.AddRange(clsItemGroupInsList(i).unitItemIns)
            Dim strItemOptional As String = String.Empty
            ' Each header is written at most once, chosen by the first item of the group, so later
            ' groups of the same kind go under the same header.
            If (Not bNeccessaryTileHasWrited) AndAlso clsItemGroupInsList(i).unitItemIns.Count > 0 AndAlso clsItemGroupInsList(i).unitItemIns(0).isOptional = CPCommonLib.Enum_OptionalIndicator.Essential Then
                strItemOptional = " 必 选 项 目"
                bNeccessaryTileHasWrited = True
            ElseIf (Not bUnNeccessaryTileHasWrited) AndAlso clsItemGroupInsList(i).unitItemIns.Count > 0 AndAlso clsItemGroupInsList(i).unitItemIns(0).isOptional = CPCommonLib.Enum_OptionalIndicator.OutOfPath Then
                strItemOptional = " 新 增 项 目"
                bUnNeccessaryTileHasWrited = True
            End If

            If Not String.IsNullOrEmpty(strItemOptional) Then
                ' A header always starts a new row at the left margin.
                If ptStart.X > ptOriginal.X Then
                    ptStart.X = ptOriginal.X
                End If
                ' Skips the vertical step for the first group, so a leading header sits at Y=15.
                If i > 0 Then
                    ptStart.Y = ptStart.Y + (nMaxHeight + 30)
                End If

                '画大组
                Dim clsReasonItemGroupLine As New Label
                clsReasonItemGroupLine.BackColor = Color.Black
                clsReasonItemGroupLine.AutoSize = False
                clsReasonItemGroupLine.Location = ptStart
                clsReasonItemGroupLine.Height = 1
                clsReasonItemGroupLine.Width = pnlReasonItemPad.Width - 50

                Dim clsReasonItemGroupTitle As New Label
                clsReasonItemGroupTitle.BackColor = Color.White
                clsReasonItemGroupTitle.TextAlign = ContentAlignment.MiddleLeft
                clsReasonItemGroupTitle.AutoSize = False
                clsReasonItemGroupTitle.Size = New Size(100, 15)
                clsReasonItemGroupTitle.Font = New Font("宋体", 9.5, FontStyle.Bold)
                ' Centers the 100x15 title on the panel width and vertically on the 1px line; with
                ' a panel 600 wide the title goes at X=250, straddling the line.
                clsReasonItemGroupTitle.Location = New Point((pnlReasonItemPad.Width - clsReasonItemGroupTitle.Width) / 2, (ptStart.Y - clsReasonItemGroupTitle.Height / 2))
                clsReasonItemGroupTitle.Text = strItemOptional

                pnlReasonItemPad.Controls.Add(clsReasonItemGroupLine)
                pnlReasonItemPad.Controls.Add(clsReasonItemGroupTitle)
                ' Keeps the white title drawn over the black line so the line appears broken
                ' behind the text.
                clsReasonItemGroupTitle.BringToFront()
                ' Moves the cursor 15 below the line so the first item clears the title.
                ptStart.Y = ptStart.Y + 15
                strItemOptional = String.Empty
            End If
            ' Groups of type "C" or "D" get a single reason control for all their items. Other
            ' groups get one control per item.
            If clsItemGroupInsList(i).type = "C" OrElse clsItemGroupInsList(i).type = "D" Then
                Dim clsReasonItem As New CPReasonItem
                AddHandler clsReasonItem.Enter, AddressOf clsReasonItem_Enter
                clsReasonItem.BackColor = pnlReasonItemPad.BackColor
                clsReasonItem.Location = ptStart
                clsReasonItem.strTitle = clsItemGroupInsList(i).name
                ' The reason type comes from the group's first item: essential means an unexecuted
                ' order, out-of-path means a new order.
                If clsCommenReasonList.Count > 0 Then
                    clsReasonItem.clsCommonReasonList = clsCommenReasonList
                    If clsItemGroupInsList(i).unitItemIns.Count > 0 Then
                        If clsItemGroupInsList(i).unitItemIns(0).isOptional = CPCommonLib.Enum_OptionalIndicator.Essential Then '漏执行
                            clsReasonItem.eReasonType = CPCommonLib.Enum_ReasonType.UnexecuteOrder
                        ElseIf clsItemGroupInsList(i).unitItemIns(0).isOptional = CPCommonLib.Enum_OptionalIndicator.OutOfPath Then '新增
                            clsReasonItem.eReasonType = CPCommonLib.Enum_ReasonType.NewOrder
                        End If
                    End If
                Else
                    clsReasonItem.bReasonDictEnable = False
                End If

                ' Stores a separate list in Tag. btnOK_Click uses a non-Nothing Tag to recognise a
                ' whole-group control and writes the reason into every item in it.
                Dim clsUnitItemInsList As New UnitItemInstanceList
                clsUnitItemInsList.AddRange(clsItemGroupInsList(i).unitItemIns)
                clsReasonItem.Tag = clsUnitItemInsList
                ' Wraps when the item would overflow the panel. With a panel 600 wide and items
                ' 250 wide, placements go X=20, X=300, and then the third wraps to X=20, with Y
                ' stepped down by item height plus 10.
                If clsReasonItem.Location.X + clsReasonItem.Width > pnlReasonItemPad.Width Then
                    ptStart = New Point(ptOriginal.X, ptStart.Y + clsReasonItem.Height + nReasonItemDistanceHeight)
                    clsReasonItem.Location = ptStart
                End If
                nMaxHeight = clsReasonItem.Height
                pnlReasonItemPad.Controls.Add(clsReasonItem)

                ' Advances by the item width plus a 30 gap for the next placement.
                ptStart = New Point(ptStart.X + clsReasonItem.Width + nReasonItemDistanceWidth, ptStart.Y)
            Else
                Dim clsReasonItem As CPReasonItem
                For j As Integer = 0 To clsItemGroupInsList(i).unitItemIns.Count - 1
                    clsReasonItem = New CPReasonItem
                    AddHandler clsReasonItem.Enter, AddressOf clsReasonItem_Enter
                    clsReasonItem.BackColor = pnlReasonItemPad.BackColor
                    clsReasonItem.Location = ptStart
                    clsReasonItem.strTitle = clsItemGroupInsList(i).unitItemIns(j).contents
                    If clsCommenReasonList.Count > 0 Then
                        clsReasonItem.clsCommonReasonList = clsCommenReasonList
                        If clsItemGroupInsList(i).unitItemIns.Count > 0 Then
                            If clsItemGroupInsList(i).unitItemIns(0).isOptional = CPCommonLib.Enum_OptionalIndicator.Essential Then '漏执行
                                clsReasonItem.eReasonType = CPCommonLib.Enum_ReasonType.UnexecuteOrder
                            ElseIf clsItemGroupInsList(i).unitItemIns(0).isOptional = CPCommonLib.Enum_OptionalIndicator.OutOfPath Then '新增
                                clsReasonItem.eReasonType = CPCommonLib.Enum_ReasonType.NewOrder
                            End If
                        End If
                    Else
                        clsReasonItem.bReasonDictEnable = False
                    End If
                    ' Per-item controls leave Tag as Nothing and carry their single item here,
                    ' which is the other branch btnOK_Click relies on.
                    clsReasonItem.clsUnitItemIns = clsItemGroupInsList(i).unitItemIns(j)
                    If clsReasonItem.Location.X + clsReasonItem.Width > pnlReasonItemPad.Width Then
                        ptStart = New Point(ptOriginal.X, ptStart.Y + clsReasonItem.Height + nReasonItemDistanceHeight)
                        clsReasonItem.Location = ptStart
                    End If
                    nMaxHeight = clsReasonItem.Height
                    pnlReasonItemPad.Controls.Add(clsReasonItem)
                    ptStart = New Point(ptStart.X + clsReasonItem.Width + nReasonItemDistanceWidth, ptStart.Y)
                Next
            End If
        Next
    End Sub

#End Region

#Region "Event Handler"

    ''' <summary>
    ''' Scrolls the panel so that a reason item receiving focus, for example by tabbing, becomes
    ''' visible.
    ''' </summary>
    Private Sub clsReasonItem_Enter(ByVal sender As Object, ByVal e As System.EventArgs)
        pnlReasonItemPad.ScrollControlIntoView(CType(sender, Control))
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting DialogResult closes the form when it is shown modally, and clsItemInsList is
        ' left as BindDataSource filled it.
        DialogResult = System.Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The list is rebuilt from the panel, so items with empty reasons are dropped from the
        ' result.
        clsItemInsList.Clear()
        ' The panel also holds header labels, so only CPReasonItem controls are handled.
        For Each clsControl As Control In pnlReasonItemPad.Controls
            If TypeOf clsControl Is CPReasonItem Then
                Dim clsReasonItem As CPReasonItem = CType(clsControl, CPReasonItem)
                If clsReasonItem.Tag IsNot Nothing Then
                    Dim clsUnitItemInsList As UnitItemInstanceList = CType(clsReasonItem.Tag, UnitItemInstanceList)
                    For Each clsItemIns As IHDClinicalPathway.UnitItemInstance In clsUnitItemInsList
                        ' The same reason text and type are copied onto every item of the group.
                        If Not String.IsNullOrEmpty(clsReasonItem.strContent) Then
                            clsItemIns.reason = clsReasonItem.strContent
                            clsItemIns.reasonType = CInt(clsReasonItem.eReasonType)
                            clsItemInsList.Add(clsItemIns)
                        End If
                    Next
                Else
                    If Not String.IsNullOrEmpty(clsReasonItem.strContent) Then
                        clsReasonItem.clsUnitItemIns.reason = clsReasonItem.strContent
                        clsReasonItem.clsUnitItemIns.reasonType = CInt(clsReasonItem.eReasonType)
                        clsItemInsList.Add(clsReasonItem.clsUnitItemIns)
                    End If
                End If
                ' Any empty reason control marks the set as incomplete, but OK still closes the
                ' dialog.
                If String.IsNullOrEmpty(clsReasonItem.strContent) Then
                    bReasonAllWrited = False
                End If
            End If
        Next
        ' The caller reads clsItemInsList and bReasonAllWrited after this.
        DialogResult = System.Windows.Forms.DialogResult.OK
    End Sub

    Private Sub pnlReasonItemPad_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pnlReasonItemPad.MouseDown
        ' Clicking empty panel space moves focus from the reason items to the panel.
        pnlReasonItemPad.Focus()
    End Sub
#End Region

End Class
End Namespace
