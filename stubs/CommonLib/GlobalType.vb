' Stand-in for the host's CommonLib global types and functions, which cannot be had: the patient and
' visit the host hands in, the clinical pathway service object, and the host's message box.
Imports System.Windows.Forms

Namespace CommonLib

    Public Class GlobalType

        Public Structure Struct_PatientInfo
            Public strPatientID As String
            Public strName As String
            Public strSex As String

            Public ReadOnly Property IsValid() As Boolean
                Get
                    Return Not String.IsNullOrEmpty(strPatientID)
                End Get
            End Property
        End Structure

        Public Structure Struct_INPVisitInfo
            Public nVisitID As Integer
            Public strINP_NO As String
            Public strDiagnosis As String
        End Structure

        Public Structure Struct_VisitInfo
            Public struINPVisitInfo As Struct_INPVisitInfo

            Public ReadOnly Property IsValid() As Boolean
                Get
                    Return struINPVisitInfo.nVisitID > 0
                End Get
            End Property
        End Structure

        Public Class IHDObject
            Public Shared clsClinicalPathwayAdmin As New IHDWSAccess.IHDExtended.ClinicalPathwayAdmin
        End Class

    End Class

    Public Class GlobalFunc

        ''' <summary>
        ''' A message box showing the title above the detail.
        ''' </summary>
        Public Shared Function MeDNAMsgBox(ByVal owner As IWin32Window, ByVal strTitle As String, ByVal strDetail As String, ByVal buttons As MessageBoxButtons, ByVal icon As MessageBoxIcon, ByVal strCaption As String, ByVal defaultButton As MessageBoxDefaultButton) As DialogResult
            Dim strText As String = strTitle
            If Not String.IsNullOrEmpty(strDetail) Then strText &= Environment.NewLine & strDetail
            Return MessageBox.Show(owner, strText, strCaption, buttons, icon, defaultButton)
        End Function

        Public Shared Function GetIHDWSExceptionString(ByVal ex As Exception) As String
            Return ex.Message
        End Function

    End Class

    Public Class GlobalEnum

        Public Enum Enum_Action
            BindCP
        End Enum

    End Class

End Namespace
