Imports System.IO
Imports ObveRix

Public Class StartTests
    Inherits ProgramTest

    <Fact>
    Public Sub FirstStartWritesTrialEntriesAndOpensTheEvaluationVersion()
        ' Each tasks.txt line is "description~seconds"; 3725 s is 1 h 2 min 5 s, giving
        ' "01:02:05".
        File.WriteAllText(TasksFile, "Alpha~5" & vbCrLf & "Beta~3725" & vbCrLf)
        Gui.Run(
            Sub()
                Dim evaluation As String = Nothing
                Dim main As frmMain = Gui.Open(
                    Sub(f)
                        Dim trial As frmTrial = CType(f, frmTrial)
                        ' The label texts are gathered inside the answer, while the dialog still
                        ' exists, and are asserted after Open returns.
                        evaluation = trial.lblThereAre.Text & " " & trial.lblNumDays.Text & " " & trial.lblDaysLeft.Text & " " & trial.txtSerialNumber.Text
                        Gui.Click(trial, "btnContinue")
                    End Sub)
                ' ProgramTest has removed both trial entries, so a first start must report the
                ' full 30 days.
                Assert.Matches("^There are 30 days of this evaluation left\. \w{4}-\w{4}-\w{4}-\w{4}-\w{4}$", evaluation)
                Assert.True(File.Exists(SecurityFile))
                ' The file and registry entry must hold the same text; Trim drops the line end
                ' that the file write adds.
                Assert.Equal(File.ReadAllText(SecurityFile).Trim(), RegistryEntry())
                Assert.True(main.Visible)
                Assert.Equal("Rennozo - Time - Evaluation Version", main.Text)
                ' SubItems(2) is the total column, formatted as hours:minutes:seconds.
                Assert.Equal({"Alpha 00:00:05", "Beta 01:02:05"}, main.lvwTasks.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(2).Text))
                main.Close()
            End Sub)
    End Sub

End Class
