' Stand-in for the web browser control AxSHDocVw.AxWebBrowser, which cannot be had here: a plain label that
' shows and keeps the address Navigate sends it to, with the members the designer sets.
Imports System.Windows.Forms

Namespace AxSHDocVw

    Public Class AxWebBrowser
        Inherits Label
        Implements System.ComponentModel.ISupportInitialize

        Public Property OcxState() As AxHost.State

        Public Sub Navigate(ByVal strURL As String)
            Text = strURL
        End Sub

        Public Sub BeginInit() Implements System.ComponentModel.ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements System.ComponentModel.ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
