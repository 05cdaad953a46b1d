Imports IHDWSAccess.IHDExtended
Imports IHDWSAccess.IHDExtended.IHDClinicalPathway

Namespace ClinicalPathWay
''' <summary>
''' One variance reason entry of CPReasonForm: a title, the reason text, and a pick list of the
''' common reasons of its type that fills the text.
''' </summary>
Public Class CPReasonItem

    ''' <summary>
    ''' Reads and writes the label directly; no value is kept apart from it.
    ''' </summary>
    Public Property strTitle() As String
        Get
            Return lblTitle.Text
        End Get
        Set(ByVal value As String)
            lblTitle.Text = value
        End Set
    End Property

    Public Property strContent() As String
        Get
            Return txtContent.Text
        End Get
        Set(ByVal value As String)
            txtContent.Text = value
        End Set
    End Property

    ''' <summary>
    ''' Kept for the caller; nothing in this class reads it.
    ''' </summary>
    Private _clsUnitItemIns As UnitItemInstance
    Public Property clsUnitItemIns() As UnitItemInstance
        Get
            Return _clsUnitItemIns
        End Get
        Set(ByVal value As UnitItemInstance)
            _clsUnitItemIns = value
        End Set
    End Property

    Private _clsCommonReasonList As CommonReasonList
    Public Property clsCommonReasonList() As CommonReasonList
        Get
            Return _clsCommonReasonList
        End Get
        Set(ByVal value As CommonReasonList)
            _clsCommonReasonList = value
            ' This setter and the one for eReasonType both rebuild the list, so the two can be set
            ' in either order.
            BindReasonList()
        End Set
    End Property

    Private _eReasonType As CPCommonLib.Enum_ReasonType
    Public Property eReasonType() As CPCommonLib.Enum_ReasonType
        Get
            Return _eReasonType
        End Get
        Set(ByVal value As CPCommonLib.Enum_ReasonType)
            _eReasonType = value
            BindReasonList()
        End Set
    End Property

    ''' <summary>
    ''' Only the pick list is switched; the text box is not touched.
    ''' </summary>
    Public Property bReasonDictEnable() As Boolean
        Get
            Return cmbReason.Enabled
        End Get
        Set(ByVal value As Boolean)
            cmbReason.Enabled = value
        End Set
    End Property

    ''' <summary>
    ''' The pick list holds the common reasons of the entry's reason type.
    ''' </summary>
    Private Sub BindReasonList()
        ' Clearing drops any selection. If that raises SelectedIndexChanged, SelectedItem is
        ' Nothing and the handler leaves the text alone.
        cmbReason.Items.Clear()
        If _clsCommonReasonList Is Nothing Then Exit Sub
        For Each clsReason As CommonReason In _clsCommonReasonList
            ' Only the contents strings go in, so a picked entry carries no link back to its
            ' CommonReason.
            If clsReason.reasonType = _eReasonType Then cmbReason.Items.Add(clsReason.contents)
        Next
    End Sub

    Private Sub cmbReason_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbReason.SelectedIndexChanged
        ' Picking a reason replaces whatever was typed.
        If cmbReason.SelectedItem IsNot Nothing Then txtContent.Text = cmbReason.SelectedItem.ToString()
    End Sub

End Class
End Namespace
