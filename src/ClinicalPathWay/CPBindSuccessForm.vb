' Shows a summary of a patient bound to a clinical pathway and offers a way on to the pathway
' manager. Each string property reads and writes a label's text directly, so callers set them
' before showing the form. Clicking the button raises GotoCPManager with the BindCP action for the
' hosting code to handle.
Imports CommonLib.GlobalEnum
Imports VicoLib
Imports CommonLib.ClassBizParmeter
Namespace ClinicalPathWay
Public Class CPBindSuccessForm
    Inherits VicoForm

    ''' <summary>
    ''' Subscribers receive the action that led here, so they can tell which step to continue from.
    ''' </summary>
    Public Event GotoCPManager(ByVal eEvent As CommonLib.GlobalEnum.Enum_Action)

    Private Sub btnGotoCPManager_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGotoCPManager.Click
        RaiseEvent GotoCPManager(CommonLib.GlobalEnum.Enum_Action.BindCP)
    End Sub

    ''' <summary>
    ''' Only calls the base paint, so drawing matches VicoForm.
    ''' </summary>
    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

    ''' <summary>
    ''' No backing field is kept; the label text is the stored value, so getting returns whatever
    ''' the label currently shows.
    ''' </summary>
    Public Property strPatientName() As String
        Get
            Return lblPatientName.Text
        End Get
        Set(ByVal value As String)
            lblPatientName.Text = value
        End Set
    End Property
    Public Property strPatientID() As String
        Get
            Return lblPatientID.Text
        End Get
        Set(ByVal value As String)
            lblPatientID.Text = value
        End Set
    End Property
    Public Property strVisitID() As String
        Get
            Return lblVisitID.Text
        End Get
        Set(ByVal value As String)
            lblVisitID.Text = value
        End Set
    End Property
    Public Property strSex() As String
        Get
            Return lblSex.Text
        End Get
        Set(ByVal value As String)
            lblSex.Text = value
        End Set
    End Property
    Public Property strInpNo() As String
        Get
            Return lblInpNo.Text
        End Get
        Set(ByVal value As String)
            lblInpNo.Text = value
        End Set
    End Property
    Public Property strDiagnosis() As String
        Get
            Return lblDiagnosis.Text
        End Get
        Set(ByVal value As String)
            lblDiagnosis.Text = value
        End Set
    End Property
    Public Property strCPName() As String
        Get
            Return lblCPName.Text
        End Get
        Set(ByVal value As String)
            lblCPName.Text = value
        End Set
    End Property
End Class
End Namespace
