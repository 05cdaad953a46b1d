' Loads the clinical pathway maintenance page into the embedded browser. The address comes from
' the src attribute of /SystemSetting/ClinicalPathway in SystemSetting.xml, next to the
' executable.
Namespace ClinicalPathWay
Public Class CPAdminForm
    Private Const CONST_STRING_CPADMINSRC As String = "http://203.0.113.58:8081/clinicalpathway/"
    Private Sub CPAdminForm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim strSource As String = String.Empty
        Dim strConfigPath As String = String.Empty
        Dim xmlConfig As CommonLib.XMLParser
        strConfigPath = SystemData.GlobalData.g_strExecutable & "\SystemSetting.xml"
        xmlConfig = New CommonLib.XMLParser()
        ' A settings file that fails to load, an exception while reading the attribute, or an
        ' empty value all fall back to the built-in default address.
        If xmlConfig.LoadFile(strConfigPath) Then
            Try
                strSource = xmlConfig.GetAttribContent("/SystemSetting/ClinicalPathway", "src")
                If String.IsNullOrEmpty(strSource) Then
                    strSource = CONST_STRING_CPADMINSRC
                End If
            Catch ex As Exception
                strSource = CONST_STRING_CPADMINSRC
            End Try
        Else
            strSource = CONST_STRING_CPADMINSRC
        End If
        wbCPAdmin.Navigate(strSource)
    End Sub
End Class
End Namespace
