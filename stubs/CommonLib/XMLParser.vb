' Stand-in for the host's CommonLib.XMLParser, which cannot be had: reads an attribute of an XML file
' through System.Xml.
Imports System.Xml

Namespace CommonLib

    Public Class XMLParser

        Private m_xmlDoc As New XmlDocument

        Public Function LoadFile(ByVal strFile As String) As Boolean
            Try
                m_xmlDoc.Load(strFile)
                Return True
            Catch ex As Exception
                Return False
            End Try
        End Function

        Public Function GetAttribContent(ByVal strXPath As String, ByVal strAttrib As String) As String
            Dim xmlElement As XmlElement = TryCast(m_xmlDoc.SelectSingleNode(strXPath), XmlElement)
            If xmlElement Is Nothing Then Return String.Empty
            Return xmlElement.GetAttribute(strAttrib)
        End Function

    End Class

End Namespace
