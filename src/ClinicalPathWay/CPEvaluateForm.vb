' Displays a pathway's evaluation items as a checkable list and turns the user's choices into
' results. Assigning clsPathway passes its evaluation items to EvaluateItemList, which converts
' them to unit item instances, binds them to cblEvaluateItems and resizes the panel.
' EvaluateResults reads that same list's checked and unchecked instances back, so items must be
' bound before results are read.
Imports IHDWSAccess.IHDExtended
Imports IHDWSAccess.IHDExtended.IHDClinicalPathway

Namespace ClinicalPathWay
Public Class CPEvaluateForm
    Public ReadOnly Property EvaluateResults() As EvaluationResultList
        Get
            ' Checked items become result "1" and unchecked items "0"; every result carries the
            ' same txtComments text.
            Dim oResults As EvaluationResultList = New EvaluationResultList
            For Each oUnitItemInstance As UnitItemInstance In Me.cblEvaluateItems.clsCheckedItemIns
                Dim oResult As EvaluationResult = New EvaluationResult()
                oResult.evalID = oUnitItemInstance.id
                oResult.result = "1"
                oResult.comments = Me.txtComments.Text
                oResults.Add(oResult)
            Next
            For Each oUnitItemInstance As UnitItemInstance In Me.cblEvaluateItems.clsUnCheckedItemIns
                Dim oResult As EvaluationResult = New EvaluationResult
                oResult.evalID = oUnitItemInstance.id
                oResult.result = "0"
                oResult.comments = Me.txtComments.Text
                oResults.Add(oResult)
            Next
            Return oResults
        End Get
    End Property

    Private _clsPathway As Pathway = New Pathway
    Public Property clsPathway() As Pathway
        Get
            Return Me._clsPathway
        End Get
        Set(ByVal value As Pathway)
            Me._clsPathway = value
            ' A Nothing pathway, or one without evaluation items, collapses the panel to zero
            ' height instead of binding.
            If Not value Is Nothing AndAlso Not value.evaluationItems Is Nothing Then
                Me.EvaluateItemList = value.evaluationItems
            Else
                Me.pnlEvaluateItems.Size = New Size(Me.pnlEvaluateItems.Width, 0)
            End If
        End Set
    End Property

    Public Property EvaluateItemList() As EvaluationItem()
        Get
            ' Rebuilds evaluation items from the bound instances, copying only id, contents and
            ' sortNum.
            Dim oEvaluateItemList As EvaluationItemList = New EvaluationItemList
            For Each oUnitItemIns As UnitItemInstance In Me.cblEvaluateItems.clsItemIns
                Dim oEvaluateItem As EvaluationItem = New EvaluationItem
                oEvaluateItem.id = oUnitItemIns.id
                oEvaluateItem.contents = oUnitItemIns.contents
                oEvaluateItem.sortNum = oUnitItemIns.sortNum
                oEvaluateItemList.Add(oEvaluateItem)
            Next
            Return oEvaluateItemList.ToArray
        End Get
        Set(ByVal value As EvaluationItem())
            Dim oUnitItemInsList As UnitItemInstanceList = New UnitItemInstanceList
            ' A Nothing array throws here; an empty array binds an empty list.
            For Each oEvaluateItem As EvaluationItem In value
                Dim oUnitItemIns As UnitItemInstance = New UnitItemInstance
                oUnitItemIns.id = oEvaluateItem.id
                oUnitItemIns.contents = oEvaluateItem.contents
                oUnitItemIns.sortNum = oEvaluateItem.sortNum
                oUnitItemInsList.Add(oUnitItemIns)
            Next
            ' Old check controls are cleared before rebinding, and only instances are bound, with
            ' no unit item list.
            Me.cblEvaluateItems.Controls.Clear()
            Me.cblEvaluateItems.BindDataSource(CType(Nothing, UnitItemList), oUnitItemInsList)
            ' Height is the list height plus 43, capped at 247: a 150-high list gives 193, while a
            ' 250-high list gives 293, which is cut to 247.
            Me.pnlEvaluateItems.Size = New Size(Me.pnlEvaluateItems.Width, Me.cblEvaluateItems.Height + 43)
            If Me.pnlEvaluateItems.Height > 247 Then
                Me.pnlEvaluateItems.Height = 247
            End If
        End Set
    End Property
    Public Property bIsPass() As Boolean
        Get
            ' The pass flag lives only in the checkbox, with no separate field.
            Return Me.cbIsPass.Checked
        End Get
        Set(ByVal value As Boolean)
            Me.cbIsPass.Checked = value
        End Set
    End Property
End Class
End Namespace
