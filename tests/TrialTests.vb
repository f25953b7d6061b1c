Imports System.IO
Imports System.Net
Imports ObveRix
Imports Rennozo.Common.File.File
Imports Rennozo.Common.Registry.Registry

Public Class TrialTests
    Inherits ProgramTest

    ''' <summary>
    ''' Serial is generated once for the class, and Promo embeds it unless another serial is given.
    ''' </summary>
    Private Shared ReadOnly Serial As String = Security.GenerateSerialNumber("TI12")
    ''' <summary>
    ''' Changing only the first character gives a serial whose host-name part differs; choosing Q or
    ''' R means it always differs from Serial.
    ''' </summary>
    Private Shared ReadOnly OtherMachineSerial As String = If(Serial.StartsWith("Q"), "R", "Q") & Serial.Substring(1)

    ''' <summary>Writes each entry as the program does, from its "promo#ddMMyyyy#serial#ls" form; Nothing leaves it out.</summary>
    Private Shared Sub WriteEntries(ByVal fileEntry As String, ByVal registryEntry As String)
        ' Both entries are scrambled as the program stores them; the file write replaces the whole
        ' file and adds a line end, and the registry write goes to the local machine hive.
        If fileEntry IsNot Nothing Then WriteToFile(SecurityFile, Security.Scramble(fileEntry))
        If registryEntry IsNot Nothing Then WriteToRegistry(RegistryKey, RegistryValue, Security.Scramble(registryEntry), True)
    End Sub

    Private Shared Function Promo(ByVal days As Integer, Optional ByVal serialNumber As String = Nothing) As String
        ' Builds an entry that ends the trial the given number of days from today, e.g. Promo(1)
        ' is tomorrow, which the program reports as 1 day left.
        Return "promo#" & Date.Today.AddDays(days).ToString("ddMMyyyy") & "#" & If(serialNumber, Serial) & "#ls"
    End Function

    ''' <summary>Starts the program; the evaluation dialog is closed with its close box after answer looked at it.</summary>
    Private Shared Sub StartAndCloseTheDialog(ByVal answer As Action(Of frmTrial), ByVal ParamArray messages() As Action(Of Form))
        Gui.Run(
            Sub()
                ' The main window is built directly rather than through Gui.Open, because an
                ' invalid or closed evaluation makes Load close it.
                Dim main As New frmMain
                ' Closing with Close rather than a button stands for the title-bar close box; any
                ' messages are answered before it, in the order given.
                Dim closeBox As Action(Of Form) = Sub(f)
                                                      answer(CType(f, frmTrial))
                                                      f.Close()
                                                  End Sub
                ' Load closes the main window; Mono then fails to finish showing it, which ends the program there too.
                Record.Exception(Sub() Gui.Answering(Sub() main.Show(), messages.Concat({closeBox}).ToArray()))
                Assert.True(main.IsDisposed)
            End Sub)
    End Sub

    <Fact>
    Public Sub ValidTrialShowsTheDaysLeftAndClosingTheDialogEndsTheProgram()
        WriteEntries(Promo(1), Promo(1))
        StartAndCloseTheDialog(
            Sub(trial)
                Assert.Equal("There is 1 day of this evaluation left.", trial.lblThereAre.Text & " " & trial.lblNumDays.Text & " " & trial.lblDaysLeft.Text)
                Assert.Equal(Shown(Serial), trial.txtSerialNumber.Text)
                Assert.True(trial.btnContinue.Visible)
            End Sub)
    End Sub

    <Fact>
    Public Sub ExpiredTrialSaysSoAndOffersNoContinue()
        ' An end date of yesterday must show 0 days, hide Continue and first raise a message
        ' answered with OK.
        WriteEntries(Promo(-1), Promo(-1))
        StartAndCloseTheDialog(
            Sub(trial)
                Assert.Equal("0", trial.lblNumDays.Text)
                Assert.False(trial.btnContinue.Visible)
            End Sub, Gui.Press("OK"))
        Assert.Contains("The trial has now expired", Gui.Seen(0))
    End Sub

    <Theory>
    <InlineData("01", "promo", "other", "other")>
    <InlineData("02", "junk", "junk", "<missing>")>
    <InlineData("04", "other", "other", "other")>
    Public Sub ChangedEntriesAreLoggedAndShownWithTheSerialAndCode(ByVal code As String, ByVal fileEntry As String, ByVal registryEntry As String, ByVal serialShown As String)
        ' The rows mix a valid entry, one made for another machine and unreadable text; each pair
        ' of entries must log the given code.
        Dim entries As New Dictionary(Of String, String) From {{"promo", Promo(10)}, {"other", Promo(10, OtherMachineSerial)}, {"junk", "junk"}}
        WriteEntries(entries(fileEntry), entries(registryEntry))
        StartAndCloseTheDialog(Sub(trial) Assert.False(trial.btnContinue.Visible), Gui.Press("OK"))
        ' ProgramTest removed log.txt beforehand, so exactly these three lines come from this
        ' start.
        Assert.Equal({"rennozo - time", "security files appear to have been modified", "security code " & code}, File.ReadAllLines(LogFile))
        ' The message shows the other machine's serial in grouped, scrambled form, or the literal
        ' serialShown text when no serial could be read.
        Assert.Contains(If(serialShown = "other", Shown(OtherMachineSerial), serialShown), Gui.Seen(0))
        Assert.EndsWith(vbCrLf & code, Gui.Seen(0))
    End Sub

    <Fact>
    Public Sub RegisterRefusesEmptyShortAndForeignLicenceStrings()
        WriteEntries(Promo(10), Promo(10))
        Gui.Run(
            Sub()
                Dim response As frmTrial.responseType
                Dim main As frmMain = Gui.Open(
                    Sub(f)
                        ' btnRegister opens the register window modally inside this answer;
                        ' because answers run from the message loop, the next queued answer
                        ' handles it before the response is read.
                        Gui.Click(f, "btnRegister")
                        response = CType(f, frmTrial).response
                        Gui.Click(f, "btnContinue")
                    End Sub,
                    Sub(f)
                        ' Each string is refused with one message, answered by the three
                        ' Press("OK") entries in order, so Seen holds the trial dialog, the
                        ' register window and then messages 2 to 4.
                        For Each typed In {"--", "ABCD-EFGH", "AAAAA-AAAAA-AAAAA-AAAAA"}
                            CType(f, frmRegister).txtLicenseString.Text = typed
                            Gui.Click(f, "btnOK")
                        Next
                        Gui.Click(f, "btnCancel")
                    End Sub,
                    Gui.Press("OK"), Gui.Press("OK"), Gui.Press("OK"))
                ' Cancelling the register window leaves the response at Cancel, and the program
                ' runs on as the evaluation version.
                Assert.Equal(frmTrial.responseType.Cancel, response)
                Assert.Equal("Rennozo - Time - Evaluation Version", main.Text)
            End Sub)
        Assert.Equal("Please enter the license string", Gui.Seen(2))
        Assert.StartsWith("The license string you have entered is invalid.", Gui.Seen(3))
        Assert.StartsWith("The license string you have entered does not appear to be valid.", Gui.Seen(4))
    End Sub

    <Theory>
    <InlineData(Nothing, Nothing, "NoTrialInfo")>
    <InlineData(10, 10, "ValidTrial")>
    <InlineData(-1, -1, "ExpiredTrial")>
    <InlineData(10, 11, "FileAndRegistryValuesDifferent")>
    <InlineData(Nothing, 10, "FileMissingEvaluation")>
    <InlineData(10, Nothing, "RegistryMissing")>
    Public Sub TrialStatusFollowsTheEntries(ByVal fileDays As Integer?, ByVal registryDays As Integer?, ByVal status As String)
        ' A null day count leaves that entry out; 10 against 11 gives two valid entries whose
        ' dates differ.
        WriteEntries(If(fileDays.HasValue, Promo(fileDays.Value), Nothing), If(registryDays.HasValue, Promo(registryDays.Value), Nothing))
        Assert.Equal(status, Security.GetTrialStatus("TI12").ToString())
    End Sub

    <Fact>
    Public Sub SerialNumberIsMachineProgramAndTime()
        ' The serial's time part must match one of the readings taken before and after the call,
        ' which allows for a second boundary passing during the call.
        Dim before As String = Date.Now.ToString("ddMMyyHHmmss")
        Dim serialNumber As String = Security.GenerateSerialNumber("TI12")
        Dim after As String = Date.Now.ToString("ddMMyyHHmmss")
        ' The host name is padded with Z to four characters and upper-cased, then the program code
        ' follows, e.g. host "ab" gives "ABZZTI12".
        Assert.Equal(Dns.GetHostName().PadRight(4, "Z"c).Substring(0, 4).ToUpper() & "TI12", serialNumber.Substring(0, 8))
        Assert.Contains(serialNumber.Substring(8), {before, after})
        ' A program code that is not four characters long yields Nothing.
        Assert.Null(Security.GenerateSerialNumber("TI1"))
    End Sub

    <Fact>
    Public Sub LicenceMustBeMadeForThisSerialOnThisMachine()
        ' The same made-up licence string must be refused for this machine's serial and for the
        ' other machine's serial.
        Assert.False(Security.IsLicenseValid(Serial, "AAAAAAAAAAAAAAAAAAAA"))
        Assert.False(Security.IsLicenseValid(OtherMachineSerial, "AAAAAAAAAAAAAAAAAAAA"))
    End Sub

End Class
