' Stand-in for the Internet Explorer ActiveX control (AxSHDocVw.AxWebBrowser), a renderer that
' needs COM, which is not to be had here. It shows the text of the page Navigate2 is given.
Imports System.ComponentModel
Imports System.IO

Namespace AxSHDocVw

    Public Class AxWebBrowser
        Inherits TextBox
        Implements ISupportInitialize

        Public Property ContainingControl As ContainerControl
        Public Property OcxState As AxHost.State

        Public Sub New()
            Me.Multiline = True
            Me.ReadOnly = True
            Me.ScrollBars = ScrollBars.Vertical
        End Sub

        Public Sub Navigate2(ByVal url As String)
            Text = File.ReadAllText(url)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
