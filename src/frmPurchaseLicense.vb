' Shows the user a serial number, read through ObveRix.Security for the app key, passed through
' Scramble and grouped into five dash-separated blocks of four characters. Load also sets the link
' data on two link labels: a mail link that carries the formatted serial number, and a web
' address. Their click handlers pass that data to Process.Start. Two other handlers start a fixed
' web address. Load must run before those labels are clicked, because their handlers read the
' LinkData that Load sets.
Option Compare Text
Option Explicit On
Option Strict On

Imports System.web

Public Class frmPurchaseLicense
    Private app As String = "TI12"
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub


    Private Sub frmPurchaseLicense_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim serialnumber As String
        serialnumber = ObveRix.Security.GetSerialNumber(app)

        serialnumber = ObveRix.Security.Scramble(serialnumber)

        ' Needs at least 20 characters, or Substring throws during Load. For example,
        ' "ABCDEFGHIJKLMNOPQRST" becomes "ABCD-EFGH-IJKL-MNOP-QRST"; any characters after the
        ' twentieth are dropped.
        Dim formattedSerialNumber As String = serialnumber.Substring(0, 4) + "-" + serialnumber.Substring(4, 4) + "-" + serialnumber.Substring(8, 4) + "-" + serialnumber.Substring(12, 4) + "-" + serialnumber.Substring(16, 4)

        txtSerialNumber.Text = formattedSerialNumber

        Dim link As String


        link = "mailto:info@kestrel-labs.example?subject=Please send me a license string for Rennozo - Time&body=I have purchased a license for Rennozo - Time. My serial number is " + formattedSerialNumber + "    Please send me the license string"


        ' Only the first 24 characters of the label text act as this link.
        llEmail.Links.Add(0, 24, link)


        link = "www.kestrel-labs.example"

        ' Here the link span is the first 23 characters of the label.
        llWeb.Links.Add(0, 23, link)

    End Sub

    Private Sub llWeb_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWeb.LinkClicked
        ' LinkData was set in frmPurchaseLicense_Load. Process.Start hands the string to the shell, which
        ' opens the default browser or mail client.
        Dim target As String = CStr(e.Link.LinkData)
        Process.Start(target)
    End Sub

    Private Sub llEmail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llEmail.LinkClicked
        Dim target As String = CStr(e.Link.LinkData)
        Process.Start(target)
    End Sub

    Private Sub picPayPal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPayPal.Click
        Dim target As String

        target = "http://www.kestrel-labs.example"
        ' Only ExecutionEngineException is caught; any other exception from Process.Start
        ' propagates.
        Try

            Process.Start(target)
        Catch ex As ExecutionEngineException
        End Try
    End Sub


    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Dim target As String

        target = "http://www.kestrel-labs.example"
        Try

            Process.Start(target)
        Catch ex As ExecutionEngineException
        End Try

    End Sub
End Class
