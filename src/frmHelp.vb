' Loads Help\help.htm from the application's startup folder into the embedded browser when the
' form opens; the Close button just dismisses the form.
Option Compare Text
Option Strict On
Option Explicit On

Public Class frmHelp

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmHelp_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim HTML As String = Application.StartupPath + _
                "\Help\help.htm"

        Me.AxWebBrowser1.Navigate2(HTML)
    End Sub
End Class
