Imports System.IO
Imports ObveRix

''' <summary>
''' Each test starts the program in a fresh UI thread, opens one window from the main window or from
''' its start-up, and reads the controls of that window while it is still showing.
''' </summary>
Public Class HelpWindowsTests
    Inherits ProgramTest

    ''' <summary>
    ''' Reads the target stored on the label's first link, so the asserts compare whole link targets
    ''' rather than the visible text.
    ''' </summary>
    Private Shared Function LinkOf(ByVal link As LinkLabel) As String
        Return CStr(link.Links(0).LinkData)
    End Function

    ''' <summary>Starts the program, opens a window from the main one and lets check look at it before it is closed.</summary>
    Private Shared Sub OpenFromMain(ByVal open As Action(Of frmMain), ByVal check As Action(Of Form))
        Gui.Run(
            Sub()
                ' The main window's Load opens the evaluation dialog first, which is answered with
                ' btnContinue, so that the open action runs against a main window that is already
                ' showing.
                Dim main As frmMain = Gui.Open(Gui.Press("btnContinue"))
                Gui.Answering(Sub() open(main),
                    Sub(f)
                        check(f)
                        ' The window is modal, so open(main) blocks until this click closes it;
                        ' only then does Answering see its queue empty and return.
                        Gui.Click(f, "btnClose")
                    End Sub)
            End Sub)
    End Sub

    <Fact>
    Public Sub HelpShowsTheManualBesideTheProgram()
        ' The browser stub's Navigate2 puts the raw file text into Text, so this equality holds
        ' only when the help window navigates to this exact file.
        Dim manual As String = File.ReadAllText(Path.Combine(Application.StartupPath, "Help", "help.htm"))
        ' Both the toolbar button and the menu item must show the same manual, and each gets its
        ' own program start.
        For Each showHelp In New Action(Of frmMain)() {Sub(main) main.btnHelp.PerformClick(), Sub(main) main.mnuHelpHelp.PerformClick()}
            OpenFromMain(showHelp, Sub(f) Assert.Equal(manual, CType(f, frmHelp).AxWebBrowser1.Text))
        Next
    End Sub

    <Fact>
    Public Sub AboutShowsVersionLicenceAndSerial()
        OpenFromMain(Sub(main) main.mnuHelpAbout.PerformClick(),
            Sub(f)
                Dim about As frmHelpAbout = CType(f, frmHelpAbout)
                Assert.Equal("Rennozo - Time " & vbCrLf & "Version 1.0.0" & vbCrLf & vbCrLf & "Developed by Rennozo Software" & vbCrLf & vbCrLf & "Evaluation Version", about.lblHelp.Text)
                ' Shown scrambles the serial and splits it into five groups of four, so a serial
                ' that scrambles to fewer than 20 characters would make Shown itself throw.
                Assert.Equal(Shown(Security.GetSerialNumber("TI12")), about.txtSerialNumber.Text)
                Assert.Equal("mailto:info@vendorsites.example", LinkOf(about.llEmail))
                Assert.Equal("www.vendorsites.example", LinkOf(about.llWeb))
            End Sub)
    End Sub

    <Fact>
    Public Sub PurchaseWindowMailsTheSerialShown()
        OpenFromMain(Sub(main) main.mnuHelpPurchaseALicense.PerformClick(),
            Sub(f)
                Dim purchase As frmPurchaseLicense = CType(f, frmPurchaseLicense)
                Assert.Equal(Shown(Security.GetSerialNumber("TI12")), purchase.txtSerialNumber.Text)
                ' The mail link must carry the serial exactly as the text box shows it, grouped
                ' and scrambled.
                Assert.StartsWith("mailto:info@kestrel-labs.example?", LinkOf(purchase.llEmail))
                Assert.Contains("My serial number is " & purchase.txtSerialNumber.Text, LinkOf(purchase.llEmail))
                Assert.Equal("www.kestrel-labs.example", LinkOf(purchase.llWeb))
            End Sub)
    End Sub

    <Fact>
    Public Sub EvaluationDialogMailsTheSerialShown()
        Gui.Run(
            Sub()
                ' No btnContinue answer is queued here, because the only answer inspects the
                ' evaluation dialog itself and then continues.
                Gui.Open(
                    Sub(f)
                        Dim trial As frmTrial = CType(f, frmTrial)
                        Assert.StartsWith("mailto:info@vendorsite.example?", LinkOf(trial.llemail))
                        Assert.Contains("My serial number is " & trial.txtSerialNumber.Text, LinkOf(trial.llemail))
                        Assert.Equal("www.vendorsite.example", LinkOf(trial.llWebSite))
                        Gui.Click(f, "btnContinue")
                    End Sub)
            End Sub)
    End Sub

End Class
