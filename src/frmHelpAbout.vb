' Fills an About box when it loads with the product version, a licence line chosen from the trial
' status for the app key, and the serial number in dash-separated groups. The Load handler stores
' each link label's target as link data, and the two click handlers pass that data to
' Process.Start, so the targets are set only at load.
Option Compare Text
Option Strict On
Option Explicit On
Imports Rennozo.Common

Public Class frmHelpAbout

    Private app As String = "TI12"

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmHelpAbout_Load(ByVal sender As System.Object, _
    ByVal e As System.EventArgs) Handles MyBase.Load

        Me.lblHelp.Text = "Rennozo - Time " & _
                          vbCrLf & "Version " & _
                          Application.ProductVersion & vbCrLf & vbCrLf & _
                          "Developed by Rennozo Software"
        Dim licenseText As String = Nothing
        Dim status As Security.TrialStatus = Security.GetTrialStatus(app)

        ' Any status other than FullyLicensed, including every trial state, is shown as the
        ' evaluation version.
        If status = Security.TrialStatus.FullyLicensed Then
            licenseText = "Fully Licensed"
        Else
            licenseText = "Evaluation Version"
        End If

        Me.lblHelp.Text = Me.lblHelp.Text & vbCrLf & vbCrLf & licenseText
        Dim number As String = Nothing
        number = Security.GetSerialNumber(app)
        number = Security.Scramble(number)
        ' Scramble must return at least 20 characters or Substring throws; ABCDEFGHIJKLMNOPQRST
        ' shows as ABCD-EFGH-IJKL-MNOP-QRST, and anything past 20 characters is dropped.
        Me.txtSerialNumber.Text = number.Substring(0, 4) & "-" & _
                                  number.Substring(4, 4) & "-" & _
                                  number.Substring(8, 4) & "-" & _
                                  number.Substring(12, 4) & "-" & _
                                  number.Substring(16, 4)

        Dim email As String = "mailto:info@vendorsites.example"
        ' The link covers the label's first 24 characters, and the third argument becomes the
        ' LinkData that the click handler reads.
        Me.llEmail.Links.Add(0, 24, email)
        Dim web As String = "www.vendorsites.example"
        Me.llWeb.Links.Add(0, 23, web)

    End Sub

    Private Sub llWeb_LinkClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles llWeb.LinkClicked

        Dim target As String

        target = CStr(e.Link.LinkData)
        System.Diagnostics.Process.Start(target)

    End Sub

    Private Sub llEmail_LinkClicked(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) _
    Handles llEmail.LinkClicked

        Dim target As String

        target = CStr(e.Link.LinkData)
        System.Diagnostics.Process.Start(target)

    End Sub
End Class
