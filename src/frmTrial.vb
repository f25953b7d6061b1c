Imports System.Web
Imports Rennozo.Common.File
Imports Rennozo.Common.Registry
''' <summary>
''' Form to run for applications that have a trial period or that are not properly licensed.
''' </summary>
''' <remarks>
''' To run this form, simply create this form, set the evaluation status, and call showdialog.
''' When the form is closed, the response field will be set.
''' </remarks>
Public Class frmTrial
    Inherits System.Windows.Forms.Form

    Private app As String = "TI12"
    Private serialNumber As String

    Public Enum evaluationStatus
        ValidTrial
        TrialExpired
        FullyLicensed
    End Enum

    ''' <summary>
    ''' This stays TrialExpired unless the caller sets it before ShowDialog, so Continue is hidden
    ''' by default.
    ''' </summary>
    Public trialStatus As evaluationStatus = evaluationStatus.TrialExpired

    Public Enum responseType
        [Continue]
        Cancel
        FullyLicensed
    End Enum

    ''' <summary>
    ''' This stays Cancel unless Continue is clicked or a registration succeeds; closing the window
    ''' leaves it unchanged.
    ''' </summary>
    Public response As responseType = responseType.Cancel

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

    End Sub

#End Region

    Private Sub frmTrial_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim numDaysRemaining As Long = Security.GetPromoDaysLeft(app)
        lblIntro.Text = "Thank you for evaluating Rennozo - Time"

        'get serial numver
        serialNumber = Security.GetSerialNumber(app)
        'make it pretty
        serialNumber = Security.Scramble(serialNumber)
        Dim MySN As String
        If serialNumber IsNot Nothing Then
            ' Scramble's result must be at least 20 characters, or these Substring calls throw
            ' inside Load; only Nothing falls back to "<missing>".
            MySN = serialNumber.Substring(0, 4) & "-" & _
                serialNumber.Substring(4, 4) & "-" & _
                serialNumber.Substring(8, 4) & "-" & _
                serialNumber.Substring(12, 4) & "-" & _
                serialNumber.Substring(16, 4)
        Else
            MySN = "<missing>"
        End If
        txtSerialNumber.Text = MySN

        ' An expired trial always shows 0 days, whatever GetPromoDaysLeft returned, and offers no
        ' way to continue.
        If trialStatus = evaluationStatus.TrialExpired Then
            'in case
            numDaysRemaining = 0
            btnContinue.Visible = False
        End If

        ' Only exactly 1 takes the singular; 0 reads "There are 0 days".
        If numDaysRemaining = 1 Then
            lblThereAre.Text = "There is"
        Else
            lblThereAre.Text = "There are"
        End If
        lblNumDays.Text = numDaysRemaining.ToString
        If numDaysRemaining = 1 Then
            lblDaysLeft.Text = "day of this evaluation left."
        Else
            lblDaysLeft.Text = "days of this evaluation left."
        End If

        'make it pretty, only works if app is big endian with pure arabic numerals
        lblNumDays.Left = lblThereAre.Left + lblThereAre.Width
        lblDaysLeft.Left = lblNumDays.Left + lblNumDays.Width

        lblPurchase3.Text = "When you receive the license string, click the Register button and enter your license string to fully license this software."

        Dim emailURL As String = "mailto:info@vendorsite.example" & _
            "?subject=" & "Please send me a license string for Rennozo - Time" & _
            "&body=" & "I've purchased a license for Rennozo - Time. " & _
            "My serial number is " & MySN & "    " & _
            "Please send me a license string"

        'attach link to my email address
        llemail.Links.Add(0, 24, emailURL)

        Dim WebURL As String = "www.vendorsite.example"

        'attach link to my web site
        llWebSite.Links.Add(0, 23, WebURL)

    End Sub

    Private Sub btnContinue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnContinue.Click
        response = responseType.Continue
        Me.Close()
    End Sub

    Private Sub llemail_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llemail.LinkClicked
        ' LinkData is the URL string attached in Load.
        Dim link As String = CStr(e.Link.LinkData)
        Process.Start(link)
    End Sub
    Private Sub llWebSite_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles llWebSite.LinkClicked
        Dim link As String = CStr(e.Link.LinkData)
        Process.Start(link)
    End Sub

    Private Sub btnRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRegister.Click
        ' A successful registration leaves the entries fully licensed: answer FullyLicensed and close.
        Dim frmRegister As New frmRegister
        frmRegister.ShowDialog()
        If Security.GetTrialStatus(app) = Security.TrialStatus.FullyLicensed Then
            response = responseType.FullyLicensed
            Me.Close()
        End If
    End Sub

    Private Sub picPayPal_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPayPal.Click
        ' Only ExecutionEngineException is caught; any other failure from Process.Start
        ' propagates.
        Try
            System.Diagnostics.Process.Start("http://www.vendorsite.example")
        Catch ex As System.ExecutionEngineException
            'no browser ready to go
        End Try
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            System.Diagnostics.Process.Start("http://www.vendorsite.example")
        Catch ex As System.ExecutionEngineException
            'no browser ready to go
        End Try
    End Sub
End Class
