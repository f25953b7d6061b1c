Imports System.IO
Imports ObveRix

Public Class TaskListTests
    Inherits ProgramTest

    ''' <summary>
    ''' The tasks file is written before the main window exists because Load reads it. Seen is
    ''' cleared so that later asserts see only messages from the test body.
    ''' </summary>
    Private Shared Function Start(ByVal tasks As String) As frmMain
        File.WriteAllText(TasksFile, tasks)
        Dim main As frmMain = Gui.Open(Gui.Press("btnContinue"))
        Gui.Seen.Clear()
        Return main
    End Function

    ''' <summary>Each row as "description id total".</summary>
    Private Shared Function Rows(ByVal main As frmMain) As String()
        ' A task that has never been timed shows an empty total, so its row ends in a space, as in
        ' "Alpha task 1 ".
        Return main.lvwTasks.Items.Cast(Of ListViewItem).Select(Function(i) i.Text & " " & i.SubItems(1).Text & " " & i.SubItems(2).Text).ToArray()
    End Function

    ''' <summary>
    ''' Both selection and focus are set, so a row counts as picked whichever of the two the program
    ''' looks at.
    ''' </summary>
    Private Shared Sub Pick(ByVal main As frmMain, ByVal index As Integer)
        main.lvwTasks.Items(index).Selected = True
        main.lvwTasks.Items(index).Focused = True
    End Sub

    <Fact>
    Public Sub NewTasksKeepTheDescriptionsTypedForThem()
        Gui.Run(
            Sub()
                Dim main As frmMain = Start("")
                ' The button and the menu item are each expected to add a row in label-edit mode;
                ' TypeLabel commits the text with Enter.
                main.btnCreateTask.PerformClick()
                Gui.TypeLabel(main.lvwTasks, "Alpha task")
                main.mnuCreateTask.PerformClick()
                Gui.TypeLabel(main.lvwTasks, "Beta task")
                ' Ids are numbered from 1 in creation order, and each new task is saved at once
                ' with 0 seconds.
                Assert.Equal({"Alpha task 1 ", "Beta task 2 "}, Rows(main))
                Assert.Equal({"Alpha task~0", "Beta task~0"}, File.ReadAllLines(TasksFile))
            End Sub)
    End Sub

    <Fact>
    Public Sub EditStoresTheNewDescriptionAndFollowsTheAllocatedTask()
        Gui.Run(
            Sub()
                Dim main As frmMain = Start("Alpha~0" & vbLf & "Beta~0" & vbLf)
                ' Beta is allocated before it is renamed, so the allocation label must follow the
                ' edit rather than keep the old description.
                Pick(main, 1)
                main.btnAllocate.PerformClick()
                main.btnEdit.PerformClick()
                Gui.TypeLabel(main.lvwTasks, "Beta renamed")
                Pick(main, 0)
                main.mnuEdit.PerformClick()
                Gui.TypeLabel(main.lvwTasks, "Alpha renamed")
                Assert.Equal("Beta renamed", main.lblTimeAllocatedTo.Text)
                Assert.Equal({"Alpha renamed~0", "Beta renamed~0"}, File.ReadAllLines(TasksFile))
            End Sub)
    End Sub

    <Fact>
    Public Sub TaskButtonsSayWhatIsMissing()
        Gui.Run(
            Sub()
                Dim main As frmMain = Start("")
                ' With an empty list, each of the four buttons must raise exactly one message;
                ' Press("OK") closes it, and Seen keeps their texts in click order.
                For Each button In {main.btnEdit, main.btnDeleteTask, main.btnAllocate, main.btnResetTime}
                    Gui.Answering(Sub() button.PerformClick(), Gui.Press("OK"))
                Next
                Assert.Equal({"There are no tasks in the task list. Click New to create a task",
                              "There are no tasks in the task list to delete",
                              "There are no tasks in the task list. Click New to create a task and then click Allocate again",
                              "There are no tasks in the task list to reset"}, Gui.Seen)
                main.Close()
                ' Start rewrites tasks.txt, so whatever closing the first window saved is replaced
                ' by one unselected task.
                main = Start("Alpha~0" & vbLf)
                For Each button In {main.btnEdit, main.btnDeleteTask, main.btnAllocate, main.btnResetTime}
                    main.lvwTasks.Items(0).Focused = False ' each message focuses the list, which focuses a row
                    Gui.Answering(Sub() button.PerformClick(), Gui.Press("OK"))
                Next
                Assert.Equal({"Select a task from the task list and then click Edit again",
                              "Select the checkbox next to each task you want to delete and then click Delete again",
                              "Select a task from the task list and then click Allocate again",
                              "Select the checkbox next to each task you want to reset and then click Reset again"}, Gui.Seen)
            End Sub)
    End Sub

    <Fact>
    Public Sub DeleteAsksForEachCheckedTaskAndClearsTheAllocation()
        Gui.Run(
            Sub()
                ' Alpha is allocated and then every row is checked, so Delete has four candidates
                ' to ask about.
                Dim main As frmMain = Start("Alpha~0" & vbLf & "Beta~0" & vbLf & "Gamma~0" & vbLf & "Delta~0" & vbLf)
                Pick(main, 0)
                main.btnAllocate.PerformClick()
                main.btnSelectAll.PerformClick()
                ' The answers run in order: Yes deletes Alpha, No keeps Beta, and Cancel on Gamma
                ' must end the loop, because a fourth question about Delta would be an unexpected
                ' dialog and fail the test.
                Gui.Answering(Sub() main.btnDeleteTask.PerformClick(), Gui.Press("Yes"), Gui.Press("No"), Gui.Press("Cancel"))
                ' Ids are not renumbered after a delete; the remaining rows keep 2, 3 and 4.
                Assert.Equal({"Beta 2 00:00:00", "Gamma 3 00:00:00", "Delta 4 00:00:00"}, Rows(main))
                Assert.EndsWith("Gamma?", Gui.Seen.Last())
                ' Deleting the allocated task clears the allocation and disables DeAllocate.
                Assert.Equal("< no task allocated >", main.lblTimeAllocatedTo.Text)
                Assert.False(main.btnDeAllocate.Enabled)
            End Sub)
    End Sub

    <Fact>
    Public Sub AllocateByButtonOrDoubleClickAndDeallocate()
        Gui.Run(
            Sub()
                Dim main As frmMain = Start("Alpha~0" & vbLf & "Beta~0" & vbLf)
                Pick(main, 0)
                main.btnAllocate.PerformClick()
                Assert.Equal("Alpha", main.lblTimeAllocatedTo.Text)
                Pick(main, 1)
                ' The protected OnDoubleClick handler is invoked through reflection, which
                ' allocates the focused row just as the button does.
                Gui.Raise(main.lvwTasks, "OnDoubleClick", EventArgs.Empty)
                Assert.Equal("Beta", main.lblTimeAllocatedTo.Text)
                Assert.True(main.btnDeAllocate.Enabled)
                main.btnDeAllocate.PerformClick()
                Assert.Equal("< no task allocated >", main.lblTimeAllocatedTo.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClockBooksItsSecondsToTheAllocatedTaskOnly()
        Gui.Run(
            Sub()
                Dim main As frmMain = Start("Alpha~0" & vbLf & "Beta~10" & vbLf)
                Pick(main, 0)
                main.btnAllocate.PerformClick()
                ' Reset must stay disabled while the clock runs and become enabled once it stops.
                main.btnStart.PerformClick()
                Assert.False(main.btnReset.Enabled)
                ' After 2.5 s of waiting, either 2 or 3 booked seconds is accepted, because the
                ' clock ticks whole seconds; Beta's 10 seconds must stay untouched.
                Dim until As Date = Date.Now.AddSeconds(2.5)
                Gui.WaitFor(Function() Date.Now > until)
                main.btnStop.PerformClick()
                Assert.Contains(Rows(main)(0), {"Alpha 1 00:00:02", "Alpha 1 00:00:03"})
                Assert.Equal("Beta 2 00:00:10", Rows(main)(1))
                ' Once stopped, the window title and the tray icon text both show the fixed title
                ' followed by the clock text.
                Assert.Equal("Rennozo - Time " & main.lblTime.Text, main.Text)
                Assert.Equal(main.Text, main.NotifyIcon1.Text)
                Assert.True(main.btnReset.Enabled)
                main.btnReset.PerformClick()
                Assert.Equal("00:00:00", main.lblTime.Text)
            End Sub)
    End Sub

    <Fact>
    Public Sub ClockKeepsBookingWhenLocalTimeGoesBackAnHour()
        Dim zone As String = Environment.GetEnvironmentVariable("TZ")
        Try
            ' Etc/GMT-2 is UTC+2 under the inverted sign of the Etc zones; moving to Etc/GMT-1
            ' sets local time back one hour.
            LocalZone("Etc/GMT-2")
            Gui.Run(
                Sub()
                    Dim main As frmMain = Start("Alpha~0" & vbLf)
                    Pick(main, 0)
                    main.btnAllocate.PerformClick()
                    main.btnStart.PerformClick()
                    ' The zone change waits for the first booked second, so the jump happens while
                    ' the clock is running.
                    Gui.WaitFor(Function() main.lblTime.Text = "00:00:01")
                    LocalZone("Etc/GMT-1") ' as at the end of summer time
                    ' The wait is measured in UTC because the local clock has just jumped back;
                    ' the booking must still come to 2 or 3 seconds, not a negative or hour-sized
                    ' total.
                    Dim until As Date = Date.UtcNow.AddSeconds(1.5)
                    Gui.WaitFor(Function() Date.UtcNow > until)
                    main.btnStop.PerformClick()
                    Assert.Contains(Rows(main)(0), {"Alpha 1 00:00:02", "Alpha 1 00:00:03"})
                End Sub)
        Finally
            ' The Finally block restores TZ even when an assert fails; a Nothing value removes the
            ' variable again.
            LocalZone(zone)
        End Try
    End Sub

    Private Shared Sub LocalZone(ByVal name As String)
        Environment.SetEnvironmentVariable("TZ", name)
        ' Drops the cached local zone, so that later local times are computed with the new TZ
        ' value.
        TimeZoneInfo.ClearCachedData()
    End Sub

    <Fact>
    Public Sub ResetSetsEachConfirmedCheckedTaskBackToZero()
        Gui.Run(
            Sub()
                ' 200 s shows as 00:03:20 and 300 s as 00:05:00.
                Dim main As frmMain = Start("Alpha~100" & vbLf & "Beta~200" & vbLf & "Gamma~300" & vbLf)
                main.lvwTasks.Items(0).Checked = True
                main.lvwTasks.Items(1).Checked = True
                ' Only checked rows are asked about: Yes zeroes Alpha, No keeps Beta, and
                ' unchecked Gamma is never asked.
                Gui.Answering(Sub() main.btnResetTime.PerformClick(), Gui.Press("Yes"), Gui.Press("No"))
                Assert.Equal({"Alpha 1 00:00:00", "Beta 2 00:03:20", "Gamma 3 00:05:00"}, Rows(main))
            End Sub)
    End Sub

    <Fact>
    Public Sub SelectAllAndResetAllTickAndUntickEveryRow()
        Gui.Run(
            Sub()
                Dim main As frmMain = Start("Alpha~0" & vbLf & "Beta~0" & vbLf)
                main.btnSelectAll.PerformClick()
                Assert.Equal(2, main.lvwTasks.CheckedItems.Count)
                main.btnResetAll.PerformClick()
                Assert.Equal(0, main.lvwTasks.CheckedItems.Count)
            End Sub)
    End Sub

    <Fact>
    Public Sub ColumnClickSortsByDescriptionUpThenDown()
        Gui.Run(
            Sub()
                Dim main As frmMain = Start("Beta~0" & vbLf & "Alpha~0" & vbLf & "Gamma~0" & vbLf)
                ' Clicking column 2 and then column 0 sorts by description both times, first
                ' ascending and then descending, so the sort ignores which column is clicked. The
                ' ids keep the file's order (Beta 1, Alpha 2, Gamma 3).
                Gui.Raise(main.lvwTasks, "OnColumnClick", New ColumnClickEventArgs(2))
                Assert.Equal({"Alpha 2 00:00:00", "Beta 1 00:00:00", "Gamma 3 00:00:00"}, Rows(main))
                Gui.Raise(main.lvwTasks, "OnColumnClick", New ColumnClickEventArgs(0))
                Assert.Equal({"Gamma 3 00:00:00", "Beta 1 00:00:00", "Alpha 2 00:00:00"}, Rows(main))
            End Sub)
    End Sub

    <Fact>
    Public Sub SaveWritesTheTaskTimesToTheChosenCsvFile()
        ' The CSV path lies outside the files that ProgramTest restores, so the test deletes it
        ' itself.
        Dim csv As String = Path.Combine(Path.GetTempPath(), "rennozo-time-test.csv")
        Gui.Run(
            Sub()
                Dim main As frmMain = Start("Alpha~5" & vbLf & "Beta~3725" & vbLf)
                Gui.Answering(Sub() main.mnuFileSave.PerformClick(),
                    Sub(f)
                        ' The plain editable combo box is the save dialog's file name box; the
                        ' exact type check and the DropDown style rule out derived combo boxes and
                        ' drop-down-only lists.
                        Gui.Descendants(f).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown).Text = csv
                        Gui.Click(f, "Save")
                    End Sub)
            End Sub)
        ' The file is read after Gui.Run returns and deleted before any assert, so a failing
        ' assert does not leave it behind.
        Dim lines As String() = File.ReadAllLines(csv)
        File.Delete(csv)
        ' Only the first five characters of the culture's current date text are compared, which
        ' keeps the check from depending on the time of day.
        Assert.StartsWith(",Task Times recorded " & Date.Now.ToString().Substring(0, 5), lines(1))
        Assert.Equal({",Task Description,  Total Time", "", ",Alpha,00:00:05", ",Beta,01:02:05"}, lines.Skip(3))
    End Sub

    <Fact>
    Public Sub TasksFileSkipsMalformedLines()
        Gui.Run(
            Sub()
                ' Lines without a tilde or with two tildes are skipped and do not use up an id.
                ' 90000 s shows as "25:00:00", so hours do not wrap at 24.
                Dim main As frmMain = Start("Alpha~5" & vbLf & "no tilde" & vbLf & "a~1~2" & vbLf & "Beta~90000" & vbLf)
                Assert.Equal({"Alpha 1 00:00:05", "Beta 2 25:00:00"}, Rows(main))
            End Sub)
    End Sub

    <Theory>
    <InlineData("-1", "sorry - an error has occurred - ReadTasksFromFile - total seconds is -1")>
    <InlineData("x", "Rennozo - Time - ReadTasksFromFile - error reading from file ")>
    Public Sub ABadTotalStopsTheLoadAndLetsGoOfTheFile(ByVal total As String, ByVal message As String)
        Gui.Run(
            Sub()
                ' The bad file is written here instead of through Start, because the load error
                ' adds a second dialog that needs its own OK answer.
                File.WriteAllText(TasksFile, "Alpha~5" & vbLf & "Beta~" & total & vbLf)
                Dim main As frmMain = Gui.Open(Gui.Press("btnContinue"), Gui.Press("OK"))
                Assert.StartsWith(message, Gui.Seen.Last())
                ' Alpha comes before the bad line but is not shown either, so the whole load is
                ' abandoned.
                Assert.Empty(Rows(main))
                main.btnCreateTask.PerformClick()
                Gui.TypeLabel(main.lvwTasks, "Gamma")
                ' Creating a task can rewrite tasks.txt only if the failed load has released the
                ' file, and the bad lines are then replaced by Gamma alone.
                Assert.Equal({"Gamma~0"}, File.ReadAllLines(TasksFile))
            End Sub)
    End Sub

    <Fact>
    Public Sub MinimiseHidesTrayShowsAndExitSaves()
        Gui.Run(
            Sub()
                ' The line without a tilde is dropped on load, so the save on exit writes back
                ' only Alpha.
                Dim main As frmMain = Start("Alpha~5" & vbLf & "no tilde" & vbLf)
                main.WindowState = FormWindowState.Minimized ' the window manager answers through Resize
                Gui.WaitFor(Function() Not main.Visible)
                Assert.False(main.Visible)
                ' Under Mono the window comes back iconified and hides again; the handler restores its state.
                Gui.Raise(main.NotifyIcon1, "OnDoubleClick", EventArgs.Empty)
                ' Double-clicking the tray icon must bring the window back to Normal.
                Gui.WaitFor(Function() main.WindowState = FormWindowState.Normal)
                Assert.Equal(FormWindowState.Normal, main.WindowState)
                main.mnuFileExit.PerformClick()
                Assert.False(main.Visible)
                Assert.False(main.NotifyIcon1.Visible)
            End Sub)
        Assert.Equal({"Alpha~5"}, File.ReadAllLines(TasksFile))
    End Sub

End Class
