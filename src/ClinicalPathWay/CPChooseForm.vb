' Lets the user pick a clinical pathway for a department and diagnosis. The caller sets strDeptID,
' strDiagCode, strDiagCodeType and optionally bOnlyBrief before the form loads. On Load the form
' queries pathways for the department, and for a derived second code when there is one, then adds
' one grid row per pathway with the pathway object in the row's Tag. clsPathway returns the Tag of
' the current row, so the caller reads it after the dialog closes.
Imports CommonLib.GlobalType
Imports CommonLib.GlobalFunc

Namespace ClinicalPathWay
Public Class CPChooseForm

#Region "属性"

    ''' <summary>
    '''     科室代码
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property strDeptID() As String

    ''' <summary>
    '''     诊断编码
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property strDiagCode() As String

    ''' <summary>
    '''     诊断编码类型
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property strDiagCodeType() As String

    ''' <summary>
    '''     是否只获取简要信息
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Property bOnlyBrief() As Boolean = True

    ''' <summary>
    '''     获取选择的路径信息
    ''' </summary>
    ''' <value></value>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public ReadOnly Property clsPathway() As IHDWSAccess.IHDExtended.IHDClinicalPathway.Pathway
        Get
            'path
            If Me.dgvPathList.CurrentRow IsNot Nothing Then
                ' The cast holds because Load stores a Pathway in the Tag of every row it adds.
                Return CType(Me.dgvPathList.CurrentRow.Tag,  _
                             IHDWSAccess.IHDExtended.IHDClinicalPathway.Pathway)
            Else
                Return Nothing
            End If
        End Get
    End Property

#End Region

#Region "事件"

    Private Sub CPChooseForm_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        'pl
        Dim clsPathwayList As IHDWSAccess.IHDExtended.PathwayList

        'rn
        Dim nIndex As Integer

        'str
        Dim strTmp As String

        ' strDeptID must be non-null unless it equals "310634", since its Length is read outside
        ' the Try.
        strTmp = strDeptID

        '310634医学影像
        If strTmp = "310634" Then
            '改用对应科室的路径
            strTmp = "2118"
        Else
            ' Codes longer than four characters are cut to their first four. For example, "211801"
            ' becomes "2118", which is then queried as a second department.
            If strTmp.Length > 4 Then
                strTmp = strTmp.Substring(0, 4)
            End If
        End If

        'qry
        clsPathwayList = New IHDWSAccess.IHDExtended.PathwayList

        Try
            'exec
            IHDObject.clsClinicalPathwayAdmin.QueryPathway( _
                            String.Empty, strDeptID, strDiagCode, strDiagCodeType, String.Empty, Me.bOnlyBrief, clsPathwayList)

            ' The second query runs only when a different code was derived. Its results are
            ' appended, so the department's own pathways come first in the grid.
            If strTmp <> strDeptID Then
                '查上级科室路径
                '双路径
                Dim clsPathwayList2 As New IHDWSAccess.IHDExtended.PathwayList
                IHDObject.clsClinicalPathwayAdmin.QueryPathway( _
                            String.Empty, strTmp, strDiagCode, strDiagCodeType, String.Empty, Me.bOnlyBrief, clsPathwayList2)
                clsPathwayList.AddRange(clsPathwayList2.ToArray)
            End If

        Catch ex As Exception
            ' A failure in either query shows the error and returns with the grid empty, so
            ' clsPathway then returns Nothing.
            MeDNAMsgBox(Me, "临床路径列表获取失败！", _
                           GetIHDWSExceptionString(ex), _
                           MessageBoxButtons.OK, MessageBoxIcon.Error, _
                           "集成医疗终端", MessageBoxDefaultButton.Button1)
            Exit Sub
        End Try

        'li
        For Each _Pathway As IHDWSAccess.IHDExtended.IHDClinicalPathway.Pathway In clsPathwayList

            'add
            nIndex = Me.dgvPathList.Rows.Add()
            Me.dgvPathList.Rows(nIndex).Cells(colPathName.Index).Value = _Pathway.name
            Me.dgvPathList.Rows(nIndex).Tag = _Pathway

            '背景
            If _Pathway.preferred Then
                Me.dgvPathList.Rows(nIndex).DefaultCellStyle.BackColor = Me.lblRecommandedColor.clrFill
                ' Each preferred pathway is made current in turn, so when several are preferred,
                ' the last one added stays selected.
                Me.dgvPathList.CurrentCell = Me.dgvPathList.Rows(nIndex).Cells(colPathName.Index)
            End If

        Next
    End Sub

#End Region

End Class
End Namespace
