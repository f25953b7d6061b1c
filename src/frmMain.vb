' Runs a single-window task timer that charges elapsed seconds to whichever task is allocated and
' saves the task list to a text file beside the program. On load it checks the trial or license
' state, can show trial dialogs, and stops start-up if the user cancels. A timer compares UTC
' clock readings against the moment Start was pressed and adds each new second to the allocated
' task's total. Tasks live in a keyed Collection whose keys are the id strings shown in the list
' view's second column; the third column shows each task's time. Option Compare Text makes every =
' and <> between strings below case-insensitive.
Option Compare Text

Imports System.IO
Imports System.ComponentModel

Public Class frmMain

  Public Sub New()
    MyBase.New()

    'This call is required by the Windows Form Designer.
    InitializeComponent()

  End Sub

#Region " Member variables "

  ''' <summary>
  ''' Set when start-up is refused or cancelled; once set, the load ends by closing the form, and
  ''' WriteTasksToFile skips writing so the tasks file is not recreated empty.
  ''' </summary>
  Private boolUserCancelled As Boolean = False
  Public license As licenseType = licenseType.Trial
  Public boolTaskDescriptionAscending As Boolean = False
  Private Const NO_TASK_ALLOCATED As String = "< no task allocated >"

  ''' <summary>
  ''' Drives which timer buttons UpdateButtons enables; only btnStart_Click moves it to Running and
  ''' btnStop_Click back to Stopped.
  ''' </summary>
  Private timerState As TimerStatus = TimerStatus.Stopped
  ''' <summary>
  ''' The list row whose task receives the seconds counted on each tick, or Nothing when no task is
  ''' allocated; its second sub item holds the Collection key.
  ''' </summary>
  Private allocatedTask As ListViewItem = Nothing
  Private allocatedTaskDescription As String = String.Empty
  ''' <summary>
  ''' True while a trial dialog or message is up, so a double-click on the tray icon does not bring
  ''' the main window forward behind it.
  ''' </summary>
  Private boolTrialFormDisplayed As Boolean = False

  ''' <summary>
  ''' Tasks keyed by their id as a string, for example key "3" for id 3; the list view rows and the
  ''' tasks file both follow this collection.
  ''' </summary>
  Private m_colTasks As Collection
  ''' <summary>
  ''' UTC moment Start was pressed; each tick measures elapsed seconds from here.
  ''' </summary>
  Private startTime As Date
  Private actualTime As Date
  ''' <summary>
  ''' Whole seconds since startTime as of the latest tick; lastTimerTime keeps the previous value so
  ''' each tick can work out how many seconds are new.
  ''' </summary>
  Private timerTime As Integer = 0
  Private lastTimerTime As Integer = 0
#End Region

#Region " Enums "

  Private Enum TimerStatus
    Running = 1
    Stopped = 2
    Paused = 3
  End Enum

  Public Enum licenseType
    Full = 0
    Trial = 1
  End Enum

#End Region

#Region " Form Load "

  ''' <summary>
  ''' Resolves the license state first, then builds the task list only if start-up was not
  ''' cancelled. Any exception from the status check is treated as FileMissingEvaluation, which
  ''' falls through to the Case Else branch with status code "03".
  ''' </summary>
  Private Sub frmMain_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

    Dim programCode As String = "TI12"

    Dim evaluationStatus As Security.TrialStatus

    Try

      evaluationStatus = Security.GetTrialStatus(programCode)

    Catch ex As Exception

      evaluationStatus = Security.TrialStatus.FileMissingEvaluation

    End Try

    Select Case evaluationStatus

      Case Security.TrialStatus.FullyLicensed

        Me.boolTrialFormDisplayed = False

        license = licenseType.Full

      Case Security.TrialStatus.ValidTrial

        Dim timeLeft As Long = Security.GetPromoDaysLeft(programCode)

        'Display valid trial form

        Dim frm As New frmTrial

        frm.trialStatus = frmTrial.evaluationStatus.ValidTrial

        Me.boolTrialFormDisplayed = True

        frm.ShowDialog()

        Me.boolTrialFormDisplayed = False

        ' A dialog response other than Continue or FullyLicensed cancels start-up; Continue leaves
        ' the license at its Trial default.
        If frm.response <> frmTrial.responseType.Continue AndAlso frm.response <> frmTrial.responseType.FullyLicensed Then

          boolUserCancelled = True

          Me.Close()

        ElseIf frm.response = frmTrial.responseType.FullyLicensed Then

          license = licenseType.Full

        End If


      ' With no trial data yet, new security entries are written before the trial dialog is shown,
      ' and any response other than Continue or FullyLicensed cancels start-up.
      Case Security.TrialStatus.NoTrialInfo

        Security.WriteNewSecurityEntries(programCode)

        Dim frm As New frmTrial

        frm.trialStatus = frmTrial.evaluationStatus.ValidTrial

        Me.boolTrialFormDisplayed = True

        frm.ShowDialog()

        Me.boolTrialFormDisplayed = False

        If frm.response = frmTrial.responseType.Continue Then

          license = licenseType.Trial

        ElseIf frm.response = frmTrial.responseType.FullyLicensed Then

          license = licenseType.Full

        Else

          boolUserCancelled = True


        End If


      ' An expired trial can only continue if the dialog reports FullyLicensed; any other response
      ' cancels start-up.
      Case Security.TrialStatus.ExpiredTrial

        Dim serialStr As String = Security.Scramble(Security.GetSerialNumber(programCode))

        Me.boolTrialFormDisplayed = True


        MsgBox("Thank you for evaluating Rennozo - Time." & vbCrLf & vbCrLf & "The trial has now expired but if you wish to continue using Rennozo - Time, please visit our web site at www.vendor.example where you can purchase a license using PayPal." & vbCrLf & vbCrLf & "Thank you for choosing Rennozo Software.", MsgBoxStyle.Information, "Rennozo - Time - evaluation has now expired")

        Dim frm As New frmTrial

        frm.trialStatus = frmTrial.evaluationStatus.TrialExpired

        Me.boolTrialFormDisplayed = True

        frm.ShowDialog()

        Me.boolTrialFormDisplayed = False

        If frm.response = frmTrial.responseType.FullyLicensed Then

          license = licenseType.Full

        Else

          boolUserCancelled = True

        End If

      ' Every remaining status is handled here: it is mapped to a two-digit code, logged, and then
      ' the expired-trial flow runs with the code and serial number shown to the user.
      Case Else

        'expired

        Dim serialStr As String

        Dim statusCode As String
        ' Select Case True tests each comparison in order and takes the first one that is true; a
        ' status not listed gets "06".
        Select Case True
          Case evaluationStatus = Security.TrialStatus.FileAndRegistryValuesDifferent

            statusCode = "01"

          Case evaluationStatus = Security.TrialStatus.FileInvalid

            statusCode = "02"

          Case evaluationStatus = Security.TrialStatus.FileMissingEvaluation

            statusCode = "03"

          Case evaluationStatus = Security.TrialStatus.RegistryInvalid

            statusCode = "04"

          Case evaluationStatus = Security.TrialStatus.RegistryMissing

            statusCode = "05"

          Case Else

            statusCode = "06"

        End Select

        ' The log is overwritten on each run, since the writer is opened with append set to False.
        Dim logFileName As String = Application.StartupPath & "\log.txt"

        Dim swLog As New StreamWriter(logFileName, False)

        swLog.WriteLine("rennozo - time")

        swLog.WriteLine("security files appear to have been modified")

        swLog.WriteLine("security code " & statusCode)

        swLog.Flush()

        swLog.Close()

        serialStr = Security.Scramble(Security.GetSerialNumber(programCode))

        ' The serial is shown in five dash-separated groups only when it is exactly 20 characters,
        ' for example "AAAABBBBCCCCDDDDEEEE" becomes "AAAA-BBBB-CCCC-DDDD-EEEE"; Nothing or any
        ' other length shows "<missing>".
        If Not serialStr Is Nothing Then

          If serialStr.Length = 20 Then

            serialStr = serialStr.Substring(0, 4) & "-" & serialStr.Substring(4, 4) & "-" & serialStr.Substring(8, 4) & "-" & serialStr.Substring(12, 4) & "-" & serialStr.Substring(16, 4)

          Else

            serialStr = "<missing>"

          End If

        Else

          serialStr = "<missing>"


        End If

        Me.boolTrialFormDisplayed = True


        MsgBox("Thank you for evaluating Rennozo - Time." & vbCrLf & vbCrLf & "It appears that the security files have been modified and so the trial has now expired." & vbCrLf & vbCrLf & "If you wish to continue using Rennozo - Time, " & _
        " please visit the Rennozo Software web site at www.vendor.example where you can pay online using PayPal" & vbCrLf & vbCrLf & "Please also email info@vendor.example with your serial number which is" & vbCrLf & vbCrLf & serialStr & _
        vbCrLf & vbCrLf & "so we can send a license string to you." & _
        vbCrLf & vbCrLf & "For the latest prices please visit our web site at www.vendor.example" & _
        vbCrLf & vbCrLf & "Thank you for choosing Rennozo Software" & vbCrLf & vbCrLf & statusCode, MsgBoxStyle.Information, "Rennozo - Time - evaluation has now expired")

        Dim frm As New frmTrial

        frm.trialStatus = frmTrial.evaluationStatus.TrialExpired

        Me.boolTrialFormDisplayed = True

        frm.ShowDialog()

        Me.boolTrialFormDisplayed = False

        ' On FullyLicensed a second frmMain is opened modally with a Full license; this form still
        ' runs the start-up code below, because boolUserCancelled stays False.
        If frm.response = frmTrial.responseType.FullyLicensed Then

          Dim frmM As New frmMain

          frmM.license = licenseType.Full

          frmM.ShowDialog()

        Else

          boolUserCancelled = True

        End If


    End Select


    ' The collection must exist before ReadTasksFromFile adds to it and before LoadTasks copies it
    ' into the list view.
    If boolUserCancelled = False Then

      timerState = TimerStatus.Stopped

      m_colTasks = New Collection

      lblTimeAllocatedTo.Text = frmMain.NO_TASK_ALLOCATED

      ' A trial license marks the title, while a full license disables the purchase menu item.
      If license = licenseType.Trial Then

        'this is an evaluation version so change title
        Me.Text = Me.Text & " - Evaluation Version"


      Else

        'full version so disable purchase a license menu item
        Me.mnuHelpPurchaseALicense.Enabled = False

      End If

      UpdateButtons()

      ReadTasksFromFile()

      LoadTasks()


    Else

      Me.Close()


    End If


  End Sub

  ''' <summary>
  ''' Adds one list row per task in collection order: the description as the item text, then the id
  ''' as the key column and the formatted total time.
  ''' </summary>
  Private Sub LoadTasks()

    Dim item As ListViewItem
    Dim task As Task

    For Each task In m_colTasks

      item = lvwTasks.Items.Add(task.Description)

      item.SubItems.Add(task.Id.ToString())

      item.SubItems.Add(GetTimeAsString(task.TotalTime))

    Next

  End Sub

  ''' <summary>
  ''' Sets the buttons to match timerState: Stopped allows Start and Reset, Paused offers Continue
  ''' and Stop, and Running allows only Stop. Deallocate is enabled only while a task is allocated.
  ''' </summary>
  Private Sub UpdateButtons()

    If allocatedTask Is Nothing Then

      Me.btnDeAllocate.Enabled = False

    Else

      Me.btnDeAllocate.Enabled = True

    End If

    Select Case timerState

      Case TimerStatus.Stopped

        Me.btnStart.Text = "Start"

        Me.btnStart.Enabled = True

        Me.btnStop.Enabled = False

        Me.btnReset.Enabled = True


      Case TimerStatus.Paused

        Me.btnStart.Text = "Continue"

        Me.btnStart.Enabled = True

        Me.btnStop.Enabled = True

        Me.btnReset.Enabled = False


      Case TimerStatus.Running

        Me.btnStart.Text = "Start"

        Me.btnStart.Enabled = False

        Me.btnStop.Enabled = True

        Me.btnReset.Enabled = False


    End Select

  End Sub


#End Region

#Region " Timer tick "

  ''' <summary>
  ''' Runs on each Timer1 tick; the elapsed time is recomputed from the clock each time rather than
  ''' counted, so a late or missed tick still adds the right number of seconds on the next one.
  ''' </summary>
  Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick

    Dim secondsSinceLastTick As Integer

    Me.timerTime = GetTimerTimeAsSeconds(Me.startTime)

    DisplayTime(Me.timerTime)

    ' Example: lastTimerTime 41 and timerTime 42 gives 1, so one second is added to the allocated
    ' task. Both times are UTC, so a daylight-saving change moves neither. A negative value means
    ' the system clock was set back after startTime, and this stops the tick with an exception.
    secondsSinceLastTick = timerTime - lastTimerTime

    lastTimerTime = timerTime

    If secondsSinceLastTick < 0 Then

      MsgBox("sorry - an error has occurred - Tick - seconds since the last tick is -ve = " & secondsSinceLastTick.ToString)

      Throw New Exception("sorry - an error has occurred - Tick - seconds since the last tick is -ve = " & secondsSinceLastTick.ToString)


    End If

    UpdateCurrentTask(secondsSinceLastTick)

  End Sub

  ''' <summary>
  ''' Shows the timer value in the label, the tray tooltip and the window title, so the title is
  ''' replaced on every tick.
  ''' </summary>
  Private Sub DisplayTime(ByVal seconds As Integer)

    Dim totalTimeStr As String

    totalTimeStr = GetTimeAsString(seconds)

    Me.lblTime.Text = totalTimeStr

    Me.NotifyIcon1.Text = "Rennozo - Time " & totalTimeStr

    Me.Text = "Rennozo - Time " & totalTimeStr

  End Sub

  ''' <summary>
  ''' Adds the new seconds to the allocated task, if there is one, found by the id in its second
  ''' column; the time column is rewritten only when the formatted text has changed.
  ''' </summary>
  Private Sub UpdateCurrentTask(ByVal secondsToAdd As Integer)

    Dim id As String
    Dim task As Task
    Dim totalSeconds As Integer
    Dim totalTimeStr As String

    If allocatedTask IsNot Nothing Then

      id = allocatedTask.SubItems(1).Text

      task = CType(m_colTasks.Item(id), Task)

      task.AddTime(secondsToAdd)

      totalSeconds = task.TotalTime

      totalTimeStr = GetTimeAsString(totalSeconds)

      If allocatedTask.SubItems(2).Text <> totalTimeStr Then

        allocatedTask.SubItems(2).Text = totalTimeStr

      End If

    End If

  End Sub

#End Region

#Region " Timer buttons "

  ''' <summary>
  ''' Returns whole seconds elapsed from startTime to the current UTC time; fractions of a second
  ''' are dropped by GetTimeSpanAsSeconds.
  ''' </summary>
  Private Function GetTimerTimeAsSeconds(ByVal startTime As Date) As Integer

    Dim endTime As Date

    endTime = Date.UtcNow

    Return GetTimeSpanAsSeconds(endTime.Subtract(startTime))

  End Function

  ''' <summary>
  ''' Starting takes a new startTime, so timerTime counts up again from 0 and the per-tick
  ''' difference relies on lastTimerTime having been zeroed by Stop.
  ''' </summary>
  Private Sub btnStart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStart.Click

    Me.Timer1.Enabled = True

    Me.timerState = TimerStatus.Running

    startTime = DateTime.UtcNow

    UpdateButtons()

  End Sub

  Private Sub btnPause_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    Me.Timer1.Enabled = False

    Me.timerState = TimerStatus.Paused

    UpdateButtons()

  End Sub

  ''' <summary>
  ''' Zeroing lastTimerTime here keeps the first tick after the next Start from producing a negative
  ''' difference, since timerTime restarts near 0.
  ''' </summary>
  Private Sub btnStop_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStop.Click

    Me.Timer1.Enabled = False

    lastTimerTime = 0

    timerTime = 0

    Me.timerState = TimerStatus.Stopped

    UpdateButtons()

  End Sub

  ''' <summary>
  ''' Clears only the displayed timer value; task totals are not changed. UpdateButtons enables
  ''' Reset only when the timer is Stopped.
  ''' </summary>
  Private Sub btnReset_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.Click

    Me.timerTime = 0

    DisplayTime(Me.timerTime)

  End Sub

#End Region

#Region " more buttons and menu items "

  Private Sub btnCreateTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateTask.Click
    CreateTask()
  End Sub

  Private Sub btnAllocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAllocate.Click
    AllocateTask()
  End Sub

  Private Sub btnDeleteTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteTask.Click
    DeleteTask()
  End Sub

  Private Sub btnEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnEdit.Click
    EditTask()
  End Sub


  Private Sub mnuEdit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuEdit.Click
    EditTask()
  End Sub

  Private Sub btnDeAllocate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeAllocate.Click
    ClearAllocatedTask()
  End Sub

  Private Sub btnResetTime_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetTime.Click
    ResetTaskTime()
  End Sub

  Private Sub lvwTasks_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles lvwTasks.DoubleClick
    AllocateTask()
  End Sub

  Private Sub mnuDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    DeleteTask()
  End Sub

  Private Sub mnuCreateTask_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuCreateTask.Click
    CreateTask()
  End Sub

#End Region

#Region " Tasks "

  ''' <summary>
  ''' Gives the new task an id one above the largest in use, for example ids 1 and 3 give 4, so ids
  ''' stay unique even after deletions leave gaps.
  ''' </summary>
  Private Sub CreateTask()

    Dim item As ListViewItem
    Dim largestId As Integer = 0
    Dim taskId As Integer
    Dim task As Task

    'get largest id

    For Each task In m_colTasks

      If task.Id > largestId Then

        largestId = task.Id

      End If

    Next

    taskId = largestId + 1

    item = lvwTasks.Items.Add("<type description here>")
    item.SubItems.Add(taskId.ToString)
    item.SubItems.Add("")

    'add new task

    task = New Task(taskId, "")

    ' The id string becomes the Collection key, matching the text put in the row's second column,
    ' so later lookups by that text find this task.
    m_colTasks.Add(task, taskId.ToString, Nothing, Nothing)

    ' The task is created with an empty description and then given the placeholder text through
    ' UpdateTask, which also rewrites the tasks file.
    UpdateTask(taskId, "<type description here>")

    ' Opens the description for in-place editing; the typed text is saved by
    ' lvwTasks_AfterLabelEdit.
    item.BeginEdit()

  End Sub

  ''' <summary>
  ''' Deletes checked rows after a Yes, No or Cancel prompt for each one: Yes deletes, No skips that
  ''' row, and Cancel stops the loop for the remaining rows.
  ''' </summary>
  Private Sub DeleteTask()

    If Me.lvwTasks.Items.Count = 0 Then

      MsgBox("There are no tasks in the task list to delete", MsgBoxStyle.Information)

      Exit Sub


    End If

    If Me.lvwTasks.CheckedItems.Count = 0 Then

      MsgBox("Select the checkbox next to each task you want to delete and then click Delete again", MsgBoxStyle.Information)

      Me.lvwTasks.Focus()

      Exit Sub


    End If

    Dim answer As MsgBoxResult
    Dim item As ListViewItem
    Dim id As String = String.Empty
    Dim description As String

    For Each item In Me.lvwTasks.CheckedItems

      description = item.Text

      id = item.SubItems.Item(1).Text

      answer = MsgBox("Are you sure you wish to delete " & vbCrLf & vbCrLf & description & "?", MsgBoxStyle.YesNoCancel, "Delete task")

      If answer = MsgBoxResult.Yes Then

        Try

          ' A failed removal, for example a key that is no longer in the collection, is ignored,
          ' and the row is still removed from the list.
          m_colTasks.Remove(id)

        Catch ex As Exception

        End Try

        item.Remove()

        ' The allocation is cleared only when both the label's description and the allocated id
        ' match the deleted row.
        If description = lblTimeAllocatedTo.Text And lblAllocatedId.Text = id Then

          'if allocated task has been deleted...

          ClearAllocatedTask()

        End If

      ElseIf answer = MsgBoxResult.Cancel Then

        Exit For

      End If

    Next

    ' An empty list after deleting always clears the allocation, whichever rows were removed.
    If Me.lvwTasks.Items.Count = 0 Then

      ClearAllocatedTask()


    End If

  End Sub

  ''' <summary>
  ''' Allocates the focused row, not the checked rows, so later ticks add their seconds to that
  ''' row's task.
  ''' </summary>
  Private Sub AllocateTask()

    If Me.lvwTasks.Items.Count = 0 Then

      MsgBox("There are no tasks in the task list. Click New to create a task and then click Allocate again", MsgBoxStyle.Information)

      Exit Sub


    End If

    If Me.lvwTasks.FocusedItem Is Nothing Then

      MsgBox("Select a task from the task list and then click Allocate again", MsgBoxStyle.Information)

      Me.lvwTasks.Focus()

      Exit Sub


    End If

    Dim item As ListViewItem

    item = Me.lvwTasks.FocusedItem

    ' Copies the row's current text into the task and rewrites the tasks file before the row
    ' becomes the allocated one.
    UpdateTask(Integer.Parse(item.SubItems(1).Text), Me.lvwTasks.FocusedItem.Text)

    allocatedTask = Me.lvwTasks.FocusedItem

    allocatedTaskDescription = allocatedTask.Text

    Me.lblTimeAllocatedTo.Text = allocatedTaskDescription

    Me.lblAllocatedId.Text = item.SubItems.Item(1).Text

    Me.btnDeAllocate.Enabled = True

  End Sub

  ''' <summary>
  ''' Resets the allocation fields and labels together, so UpdateCurrentTask stops adding time and
  ''' the label shows the no-task text.
  ''' </summary>
  Private Sub ClearAllocatedTask()

    Me.allocatedTask = Nothing

    allocatedTaskDescription = String.Empty

    Me.lblTimeAllocatedTo.Text = NO_TASK_ALLOCATED

    Me.lblAllocatedId.Text = ""

    Me.btnDeAllocate.Enabled = False

  End Sub

  ''' <summary>
  ''' Starts in-place editing of the focused row's description; the change itself is applied in
  ''' lvwTasks_AfterLabelEdit.
  ''' </summary>
  Private Sub EditTask()

    If Me.lvwTasks.Items.Count = 0 Then

      MsgBox("There are no tasks in the task list. Click New to create a task", MsgBoxStyle.Information)

      Exit Sub


    End If

    If Me.lvwTasks.FocusedItem Is Nothing Then

      MsgBox("Select a task from the task list and then click Edit again", MsgBoxStyle.Information)

      Me.lvwTasks.Focus()

      Exit Sub


    End If

    Me.lvwTasks.FocusedItem.BeginEdit()

  End Sub

  ''' <summary>
  ''' Sets the total time of each checked task back to zero after a Yes, No or Cancel prompt per
  ''' task; the tasks file is not written here.
  ''' </summary>
  Private Sub ResetTaskTime()

    If Me.lvwTasks.Items.Count = 0 Then

      MsgBox("There are no tasks in the task list to reset", MsgBoxStyle.Information)

      Exit Sub


    End If

    If Me.lvwTasks.CheckedItems.Count = 0 Then

      MsgBox("Select the checkbox next to each task you want to reset and then click Reset again", MsgBoxStyle.Information)

      Me.lvwTasks.Focus()

      Exit Sub


    End If

    Dim id As String = String.Empty
    Dim answer As MsgBoxResult
    Dim item As ListViewItem
    Dim description As String
    Dim task As Task

    For Each item In Me.lvwTasks.CheckedItems

      description = item.Text

      id = item.SubItems.Item(1).Text

      answer = MsgBox("Are you sure you wish to reset the time back to 00:00:00 for task" & vbCrLf & vbCrLf & description & "?", MsgBoxStyle.YesNoCancel, "Reset task")

      If answer = MsgBoxResult.Yes Then

        Try

          ' Any error while looking up or resetting a task is ignored, so that row keeps its
          ' displayed time.
          task = CType(m_colTasks.Item(id), Task)

          task.ResetTime()

          item.SubItems.Item(2).Text = "00:00:00"

        Catch ex As Exception

        End Try

      ElseIf answer = MsgBoxResult.Cancel Then

        Exit For

      End If

    Next

  End Sub

#End Region

#Region " Read and write tasks from and to file "

  ''' <summary>
  ''' Saves the tasks on every close, then hides the tray icon so it does not stay in the
  ''' notification area after the form has gone.
  ''' </summary>
  Private Sub frmMain_Closing(ByVal sender As Object, ByVal e As CancelEventArgs) Handles MyBase.Closing

    WriteTasksToFile()

    Me.NotifyIcon1.Visible = False

  End Sub

  ''' <summary>
  ''' Overwrites tasks.txt with one "description~seconds" line per task in collection order; ids are
  ''' not stored and are numbered again from 1 on the next load.
  ''' </summary>
  Private Sub WriteTasksToFile()

    'Write tasks to text file

    Dim swWriteTasksToFile As StreamWriter
    Dim filename As String
    Dim task As Task

    ' Skipped after a cancelled start-up, because opening the writer would empty an existing tasks
    ' file.
    If boolUserCancelled = False Then

      filename = Application.StartupPath & "\tasks.txt"

      swWriteTasksToFile = New StreamWriter(filename)

      If Not m_colTasks Is Nothing Then

        For Each task In m_colTasks

          swWriteTasksToFile.WriteLine(task.Description & "~" & task.TotalTime)

        Next

        swWriteTasksToFile.Flush()

        swWriteTasksToFile.Close()

      End If

    End If

  End Sub

  ''' <summary>
  ''' Writes a CSV export with a header and one row per task. Every line starts with a comma, so the
  ''' text sits in the second spreadsheet column; any existing file at that path is deleted first.
  ''' </summary>
  Private Sub SaveToCSVFile(ByVal filename As String)

    If System.IO.File.Exists(filename) = True Then

      System.IO.File.Delete(filename)

    End If

    Dim swCSV As New StreamWriter(filename)

    swCSV.WriteLine()
    ' The export time stamp uses local time, unlike the timer, which works in UTC.
    swCSV.WriteLine("," & "Task Times recorded " & Date.Now.ToString)
    swCSV.WriteLine()
    swCSV.WriteLine("," & "Task Description, " & " Total Time")
    swCSV.WriteLine()

    Dim task As Task

    For Each task In m_colTasks

      swCSV.WriteLine("," & task.Description & "," & GetTimeAsString(task.TotalTime))

    Next

    swCSV.Flush()

    swCSV.Close()

  End Sub


  ''' <summary>
  ''' Loads tasks.txt in two stages: it first parses all lines into description and seconds arrays,
  ''' then creates tasks. Any read or parse error shows a message and returns before any task is
  ''' added.
  ''' </summary>
  Private Sub ReadTasksFromFile()

    'Read tasks from text file

    Dim filename As String = Application.StartupPath & "\tasks.txt"

    Dim srReadTasksFromFile As StreamReader

    Try

      srReadTasksFromFile = New StreamReader(filename)

    Catch ex As Exception

      MsgBox("Rennozo - Time - ReadTasksFromFile - error opening streamreader " & ex.Message)

      Exit Sub

    End Try

    Dim count As Integer = 0
    Dim line As String
    Dim fields() As String
    Dim descriptions() As String
    Dim totalSeconds() As Integer
    Dim totalSecs As Integer
    Dim taskId As Integer
    Dim taskDescription As String
    Dim task As Task
    Dim t As Integer

    If srReadTasksFromFile.Peek = 0 Then

      Exit Sub

    End If

    Try

      ' Only lines with exactly one "~" are kept, for example "Report~90"; a line with no
      ' separator or with a "~" inside the description is skipped.
      While srReadTasksFromFile.Peek >= 0

        line = srReadTasksFromFile.ReadLine

        fields = line.Split("~"c)

        If fields.Length = 2 Then

          ReDim Preserve descriptions(count), totalSeconds(count)

          descriptions(count) = fields(0)

          totalSecs = Integer.Parse(fields(1))

          ' A negative total stops the load with a message, and none of the lines read so far
          ' become tasks.
          If totalSecs < 0 Then

            MsgBox("sorry - an error has occurred - ReadTasksFromFile - total seconds is " & totalSecs.ToString)

            srReadTasksFromFile.Close()

            Exit Sub

          End If

          totalSeconds(count) = totalSecs

          count = count + 1


        End If

      End While

      srReadTasksFromFile.Close()

    Catch ex As Exception

      MsgBox("Rennozo - Time - ReadTasksFromFile - error reading from file " & ex.Message)

      srReadTasksFromFile.Close()

      Exit Sub

    End Try

    ' Ids are assigned again from 1 in file order, so "Report~90" then "Email~30" become task 1
    ' Report and task 2 Email.
    taskId = 1

    Try

      If Not descriptions Is Nothing Then
        ' Control characters are removed from each description before it becomes a task.
        For Each taskDescription In descriptions

          'load new tasks

          taskDescription = taskDescription.Replace(vbCr, "")
          taskDescription = taskDescription.Replace(vbCrLf, "")
          taskDescription = taskDescription.Replace(vbNewLine, "")
          taskDescription = taskDescription.Replace(Chr(12), "")
          taskDescription = taskDescription.Replace(Chr(0), "")

          task = New Task(taskId, taskDescription)

          m_colTasks.Add(task, taskId.ToString, Nothing, Nothing)

          taskId = taskId + 1

        Next

        taskId = 1

        ' The second pass adds each saved total to the task at the same position, using the ids
        ' just assigned in order as keys.
        For Each t In totalSeconds

          task = CType(m_colTasks.Item(taskId.ToString), Task)

          task.AddTime(t)

          taskId = taskId + 1

        Next

      End If

    Catch ex As Exception

      MsgBox("Rennozo - Time - ReadTasksFromFile - error processing tasks from file " & ex.Message)

    End Try

  End Sub

  ''' <summary>
  ''' e.Label is Nothing when the edit is cancelled, and then nothing changes; otherwise the task,
  ''' the allocated label if this row is allocated, and the tasks file are updated.
  ''' </summary>
  Private Sub lvwTasks_AfterLabelEdit(ByVal sender As Object, ByVal e As System.Windows.Forms.LabelEditEventArgs) Handles lvwTasks.AfterLabelEdit

    If Not e.Label Is Nothing Then

      Dim item As ListViewItem

      item = Me.lvwTasks.Items(e.Item)

      UpdateTask(Integer.Parse(item.SubItems(1).Text), e.Label)

      If allocatedTask IsNot Nothing Then

        If item.SubItems(1).Text = allocatedTask.SubItems(1).Text Then

          Me.lblTimeAllocatedTo.Text = e.Label

        End If

      End If

      WriteTasksToFile()

    End If

  End Sub

  ''' <summary>
  ''' Looks up the task by its id string key and sets its description, then rewrites the whole tasks
  ''' file.
  ''' </summary>
  Private Sub UpdateTask(ByVal id As Integer, ByVal description As String)

    Dim task As Task

    task = CType(m_colTasks.Item(id.ToString()), Task)

    task.Description = description

    WriteTasksToFile()

  End Sub

  Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

    Save()

  End Sub

  ''' <summary>
  ''' Asks for a .csv path with an overwrite prompt; cancelling the dialog or returning an empty
  ''' name writes nothing, and any write error is shown in a message box.
  ''' </summary>
  Private Sub Save()

    Dim filename As String = String.Empty

    With SaveFileDialog1

      .CheckPathExists = True

      .OverwritePrompt = True

      .Filter = "csv files (*.csv)|*.csv"

      .DefaultExt = ".csv"

    End With

    If SaveFileDialog1.ShowDialog() <> System.Windows.Forms.DialogResult.OK Then

      Exit Sub

    End If

    filename = SaveFileDialog1.FileName

    If filename Is Nothing OrElse filename.Length = 0 Then

      Exit Sub


    End If

    Try

      Me.SaveToCSVFile(filename)


    Catch ex As Exception

      MsgBox(ex.Message)

    End Try

  End Sub

  ''' <summary>
  ''' Formats seconds as HH:MM:SS, for example 3725 gives 01 h, 125 s left, 02 m, 05 s, so
  ''' "01:02:05"; hours above 99 simply take more digits.
  ''' </summary>
  Private Function GetTimeAsString(ByVal timeInSecs As Integer) As String

    Dim HH As Integer
    Dim MM As Integer
    Dim SS As Integer

    Dim secs As Integer = timeInSecs

    HH = secs \ 3600

    secs = secs - HH * 3600

    MM = secs \ 60

    SS = secs - MM * 60

    Return HH.ToString("00") & ":" & MM.ToString("00") & ":" & SS.ToString("00")

  End Function

  ''' <summary>
  ''' Adds up the span's day, hour, minute and second parts and drops milliseconds, for example 1
  ''' day 2:03:04 gives 86400 + 7200 + 180 + 4 = 93784.
  ''' </summary>
  Private Function GetTimeSpanAsSeconds(ByVal ts As System.TimeSpan) As Integer

    'find difference in seconds

    Dim timeSecs As Integer = 0

    timeSecs = timeSecs + (ts.Days * 24 * 60 * 60)

    timeSecs = timeSecs + (ts.Hours * 60 * 60)

    timeSecs = timeSecs + (ts.Minutes * 60)

    timeSecs = timeSecs + (ts.Seconds)

    Return timeSecs

  End Function

  ''' <summary>
  ''' Highlights the button under the mouse; the MouseLeave handler below restores a transparent
  ''' background.
  ''' </summary>
  Private Sub btns_MouseEnter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.MouseEnter, btnStop.MouseEnter, btnStart.MouseEnter, btnSave.MouseEnter, btnResetTime.MouseEnter, btnHelp.MouseEnter, btnEdit.MouseEnter, btnDeleteTask.MouseEnter, btnDeAllocate.MouseEnter, btnCreateTask.MouseEnter, btnAllocate.MouseEnter

    CType(sender, Button).BackColor = Color.AliceBlue

  End Sub

  Private Sub btns_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReset.MouseLeave, btnStop.MouseLeave, btnStart.MouseLeave, btnSave.MouseLeave, btnResetTime.MouseLeave, btnHelp.MouseLeave, btnEdit.MouseLeave, btnDeleteTask.MouseLeave, btnDeAllocate.MouseLeave, btnCreateTask.MouseLeave, btnAllocate.MouseLeave

    CType(sender, Button).BackColor = Color.Transparent

  End Sub

  Private Sub btnHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHelp.Click

    Dim frm As New frmHelp

    frm.ShowDialog()

  End Sub

  Private Sub mnuFileExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileExit.Click

    Me.Close()

  End Sub

  Private Sub mnuFileSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuFileSave.Click

    Save()

  End Sub

  Private Sub mnuHelpPurchaseALicense_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpPurchaseALicense.Click

    Dim frm As New frmPurchaseLicense

    frm.ShowDialog()

  End Sub

  Private Sub mnuHelpAbout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpAbout.Click

    Dim frm As New frmHelpAbout

    frm.ShowDialog()

  End Sub


  Private Sub mnuHelpHelp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mnuHelpHelp.Click

    Dim frm As New frmHelp

    frm.ShowDialog()

  End Sub

#Region " System tray "

  Private Sub cmTasks_Popup(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmTasks.Popup

  End Sub

  ''' <summary>
  ''' Minimizing hides the window, leaving only the tray icon; a double-click on the tray icon shows
  ''' it again.
  ''' </summary>
  Private Sub frmMain_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Resize

    If Me.WindowState = FormWindowState.Minimized Then

      Me.Hide()

    End If

  End Sub

  ''' <summary>
  ''' Restores the window only when no trial dialog is open.
  ''' </summary>
  Private Sub NotifyIcon1_DoubleClick(ByVal sender As Object, ByVal e As System.EventArgs) Handles NotifyIcon1.DoubleClick

    If Me.boolTrialFormDisplayed = False Then

      Me.Show()

      Me.WindowState = FormWindowState.Normal

    End If

  End Sub


#End Region


#End Region

#Region " sorting "

  ''' <summary>
  ''' Each click on any column swaps the order between ascending and descending; the built-in
  ''' ListView sort compares the item text, which is the description.
  ''' </summary>
  Private Sub lvwTasks_ColumnClick(ByVal sender As Object, ByVal e As System.Windows.Forms.ColumnClickEventArgs) Handles lvwTasks.ColumnClick

    If Me.boolTaskDescriptionAscending = False Then

      Me.lvwTasks.Sorting = SortOrder.Ascending

      Me.boolTaskDescriptionAscending = True

    Else

      Me.lvwTasks.Sorting = SortOrder.Descending

      Me.boolTaskDescriptionAscending = False


    End If

    Me.lvwTasks.Sort()

  End Sub

  ''' <summary>
  ''' Checking every row lets the Delete and Reset actions, which act on checked rows, cover the
  ''' whole list.
  ''' </summary>
  Private Sub btnSelectAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectAll.Click

    Dim item As ListViewItem

    For Each item In Me.lvwTasks.Items

      item.Checked = True


    Next


  End Sub


  Private Sub btnResetAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnResetAll.Click

    Dim item As ListViewItem

    For Each item In Me.lvwTasks.Items

      item.Checked = False


    Next


  End Sub

#End Region

  Private Sub lvwTasks_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvwTasks.SelectedIndexChanged

  End Sub

End Class
