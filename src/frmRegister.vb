' Checks a license string typed into a registration form and stores it if it matches this
' installation. The OK handler removes dashes and rejects empty or wrong-length input. It then
' unscrambles the text and checks it against the serial number from Security, using the same
' software name throughout. On success it stores the string and closes the form; Cancel just
' closes it.
Option Compare Text

Public Class frmRegister

    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Dim SoftwareName As String = "TI12"
        Dim bValid As Boolean = False

        Dim LicenseString As String
        Dim SerialNumber As String = Security.GetSerialNumber(SoftwareName)

        ' Dashes are removed before the length check, so "ABCDE-FGHIJ-KLMNO-PQRST" counts as 20
        ' characters.
        LicenseString = txtLicenseString.Text.Replace("-", "")

        If LicenseString.Length = 0 Then
            'display error message
            MsgBox("Please enter the license string", MsgBoxStyle.Information, "License String Empty")
            txtLicenseString.Focus()
            Exit Sub
        End If 'Length>0

        ' Only input of exactly 20 characters reaches unscrambling; any other length leaves the
        ' form open.
        If LicenseString.Length <> 20 Then
            MsgBox("The license string you have entered is invalid. Please re-enter the license string supplied by Rennozo Software", MsgBoxStyle.Information, "License String Invalid")
            txtLicenseString.Focus()
            Exit Sub
        End If

        Dim UnScrambledString As String

        UnScrambledString = Security.UnScramble(LicenseString)

        bValid = Security.IsLicenseValid(SerialNumber, UnScrambledString)

        If bValid Then
            Dim sMsg As String = "Thank you for purchasing a license for Rennozo - Time. " & _
                                 "This software is now fully licensed."
            MsgBox(sMsg, MsgBoxStyle.Information, "Fully Licensed")
            ' The unscrambled string is stored, not the typed text.
            Security.AddLicenseString(SoftwareName, UnScrambledString)
            Me.Close()
        Else
            Dim sMsg As String = "The license string you have entered does not appear to be valid. " & _
                                 "Please check the string you have entered. If you have purchased a license from " & _
                                 "Rennozo Software and this is the license string they sent you, please " & _
                                 "email info@vendor.example stating the serial number for this software " & _
                                 "and the license string you have been supplied with"
            ' The form stays open so the user can retry.
            MsgBox(sMsg, MsgBoxStyle.Information, "License String Invalid")
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

End Class
