Partial Class frmMain
  Inherits System.Windows.Forms.Form

  'Form overrides dispose to clean up the component list.
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  Friend WithEvents Timer1 As System.Windows.Forms.Timer
  Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
  Friend WithEvents lblTime As System.Windows.Forms.Label
  Friend WithEvents btnStart As System.Windows.Forms.Button
  Friend WithEvents btnStop As System.Windows.Forms.Button
  Friend WithEvents btnReset As System.Windows.Forms.Button
  Friend WithEvents Label1 As System.Windows.Forms.Label
  Friend WithEvents lvwTasks As System.Windows.Forms.ListView
  Friend WithEvents colDesc As System.Windows.Forms.ColumnHeader
  Friend WithEvents Label9 As System.Windows.Forms.Label
  Friend WithEvents Label10 As System.Windows.Forms.Label
  Friend WithEvents btnAllocate As System.Windows.Forms.Button
  Friend WithEvents btnCreateTask As System.Windows.Forms.Button
  Friend WithEvents btnResetTime As System.Windows.Forms.Button
  Friend WithEvents btnDeleteTask As System.Windows.Forms.Button
  Friend WithEvents cmTasks As System.Windows.Forms.ContextMenu
  Friend WithEvents lblTimeAllocatedTo As System.Windows.Forms.Label
  Friend WithEvents btnHelp As System.Windows.Forms.Button
  Friend WithEvents mnuEdit As System.Windows.Forms.MenuItem
  Friend WithEvents mnuCreateTask As System.Windows.Forms.MenuItem
  Friend WithEvents colTotalTime As System.Windows.Forms.ColumnHeader
  Friend WithEvents colId As System.Windows.Forms.ColumnHeader
  Friend WithEvents Label2 As System.Windows.Forms.Label
  Friend WithEvents btnEdit As System.Windows.Forms.Button
  Friend WithEvents btnSave As System.Windows.Forms.Button
  Friend WithEvents SaveFileDialog1 As System.Windows.Forms.SaveFileDialog
  Friend WithEvents btnDeAllocate As System.Windows.Forms.Button
  Friend WithEvents MainMenu1 As System.Windows.Forms.MainMenu
  Friend WithEvents mnuFile As System.Windows.Forms.MenuItem
  Friend WithEvents mnuFileSave As System.Windows.Forms.MenuItem
  Friend WithEvents mnuFileExit As System.Windows.Forms.MenuItem
  Friend WithEvents mnuHelp As System.Windows.Forms.MenuItem
  Friend WithEvents mnuHelpPurchaseALicense As System.Windows.Forms.MenuItem
  Friend WithEvents mnuHelpAbout As System.Windows.Forms.MenuItem
  Friend WithEvents mnuHelpHelp As System.Windows.Forms.MenuItem
  Friend WithEvents lblAllocatedId As System.Windows.Forms.Label
  Friend WithEvents NotifyIcon1 As System.Windows.Forms.NotifyIcon
  Friend WithEvents btnSelectAll As System.Windows.Forms.Button
  Friend WithEvents btnResetAll As System.Windows.Forms.Button
  <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
    Me.components = New System.ComponentModel.Container
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMain))
    Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
    Me.BlendPanel1 = New VbPowerPack.BlendPanel
    Me.btnResetAll = New System.Windows.Forms.Button
    Me.btnSelectAll = New System.Windows.Forms.Button
    Me.lblAllocatedId = New System.Windows.Forms.Label
    Me.Label2 = New System.Windows.Forms.Label
    Me.btnSave = New System.Windows.Forms.Button
    Me.btnDeAllocate = New System.Windows.Forms.Button
    Me.btnHelp = New System.Windows.Forms.Button
    Me.lvwTasks = New System.Windows.Forms.ListView
    Me.colDesc = New System.Windows.Forms.ColumnHeader
    Me.colId = New System.Windows.Forms.ColumnHeader
    Me.colTotalTime = New System.Windows.Forms.ColumnHeader
    Me.cmTasks = New System.Windows.Forms.ContextMenu
    Me.mnuEdit = New System.Windows.Forms.MenuItem
    Me.mnuCreateTask = New System.Windows.Forms.MenuItem
    Me.Label1 = New System.Windows.Forms.Label
    Me.lblTimeAllocatedTo = New System.Windows.Forms.Label
    Me.btnReset = New System.Windows.Forms.Button
    Me.btnStop = New System.Windows.Forms.Button
    Me.btnStart = New System.Windows.Forms.Button
    Me.lblTime = New System.Windows.Forms.Label
    Me.btnAllocate = New System.Windows.Forms.Button
    Me.btnCreateTask = New System.Windows.Forms.Button
    Me.btnResetTime = New System.Windows.Forms.Button
    Me.btnDeleteTask = New System.Windows.Forms.Button
    Me.Label9 = New System.Windows.Forms.Label
    Me.Label10 = New System.Windows.Forms.Label
    Me.btnEdit = New System.Windows.Forms.Button
    Me.SaveFileDialog1 = New System.Windows.Forms.SaveFileDialog
    Me.MainMenu1 = New System.Windows.Forms.MainMenu
    Me.mnuFile = New System.Windows.Forms.MenuItem
    Me.mnuFileSave = New System.Windows.Forms.MenuItem
    Me.mnuFileExit = New System.Windows.Forms.MenuItem
    Me.mnuHelp = New System.Windows.Forms.MenuItem
    Me.mnuHelpPurchaseALicense = New System.Windows.Forms.MenuItem
    Me.mnuHelpAbout = New System.Windows.Forms.MenuItem
    Me.mnuHelpHelp = New System.Windows.Forms.MenuItem
    Me.NotifyIcon1 = New System.Windows.Forms.NotifyIcon(Me.components)
    Me.BlendPanel1.SuspendLayout()
    Me.SuspendLayout()
    '
    'Timer1
    '
    Me.Timer1.Interval = 250
    '
    'BlendPanel1
    '
    Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.RightToLeft, System.Drawing.SystemColors.InactiveCaption, System.Drawing.SystemColors.Window)
    Me.BlendPanel1.Controls.Add(Me.btnResetAll)
    Me.BlendPanel1.Controls.Add(Me.btnSelectAll)
    Me.BlendPanel1.Controls.Add(Me.lblAllocatedId)
    Me.BlendPanel1.Controls.Add(Me.Label2)
    Me.BlendPanel1.Controls.Add(Me.btnSave)
    Me.BlendPanel1.Controls.Add(Me.btnDeAllocate)
    Me.BlendPanel1.Controls.Add(Me.btnHelp)
    Me.BlendPanel1.Controls.Add(Me.lvwTasks)
    Me.BlendPanel1.Controls.Add(Me.Label1)
    Me.BlendPanel1.Controls.Add(Me.lblTimeAllocatedTo)
    Me.BlendPanel1.Controls.Add(Me.btnReset)
    Me.BlendPanel1.Controls.Add(Me.btnStop)
    Me.BlendPanel1.Controls.Add(Me.btnStart)
    Me.BlendPanel1.Controls.Add(Me.lblTime)
    Me.BlendPanel1.Controls.Add(Me.btnAllocate)
    Me.BlendPanel1.Controls.Add(Me.btnCreateTask)
    Me.BlendPanel1.Controls.Add(Me.btnResetTime)
    Me.BlendPanel1.Controls.Add(Me.btnDeleteTask)
    Me.BlendPanel1.Controls.Add(Me.Label9)
    Me.BlendPanel1.Controls.Add(Me.Label10)
    Me.BlendPanel1.Controls.Add(Me.btnEdit)
    Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
    Me.BlendPanel1.Name = "BlendPanel1"
    Me.BlendPanel1.Size = New System.Drawing.Size(688, 512)
    Me.BlendPanel1.TabIndex = 15
    '
    'btnResetAll
    '
    Me.btnResetAll.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnResetAll.Image = CType(resources.GetObject("btnResetAll.Image"), System.Drawing.Image)
    Me.btnResetAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnResetAll.Location = New System.Drawing.Point(104, 488)
    Me.btnResetAll.Name = "btnResetAll"
    Me.btnResetAll.Size = New System.Drawing.Size(88, 24)
    Me.btnResetAll.TabIndex = 50
    Me.btnResetAll.Text = "    Reset All"
    '
    'btnSelectAll
    '
    Me.btnSelectAll.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnSelectAll.Image = CType(resources.GetObject("btnSelectAll.Image"), System.Drawing.Image)
    Me.btnSelectAll.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnSelectAll.Location = New System.Drawing.Point(8, 488)
    Me.btnSelectAll.Name = "btnSelectAll"
    Me.btnSelectAll.Size = New System.Drawing.Size(88, 24)
    Me.btnSelectAll.TabIndex = 49
    Me.btnSelectAll.Text = "     Select All"
    '
    'lblAllocatedId
    '
    Me.lblAllocatedId.BackColor = System.Drawing.SystemColors.InactiveCaptionText
    Me.lblAllocatedId.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.lblAllocatedId.Location = New System.Drawing.Point(424, 128)
    Me.lblAllocatedId.Name = "lblAllocatedId"
    Me.lblAllocatedId.Size = New System.Drawing.Size(88, 24)
    Me.lblAllocatedId.TabIndex = 48
    Me.lblAllocatedId.Text = "Allocated Id"
    Me.lblAllocatedId.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.lblAllocatedId.Visible = False
    '
    'Label2
    '
    Me.Label2.BackColor = System.Drawing.Color.Transparent
    Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label2.Location = New System.Drawing.Point(8, 136)
    Me.Label2.Name = "Label2"
    Me.Label2.Size = New System.Drawing.Size(168, 23)
    Me.Label2.TabIndex = 47
    Me.Label2.Text = "Tasks:"
    '
    'btnSave
    '
    Me.btnSave.BackColor = System.Drawing.Color.Transparent
    Me.btnSave.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnSave.ForeColor = System.Drawing.Color.Black
    Me.btnSave.Image = CType(resources.GetObject("btnSave.Image"), System.Drawing.Image)
    Me.btnSave.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnSave.Location = New System.Drawing.Point(564, 384)
    Me.btnSave.Name = "btnSave"
    Me.btnSave.Size = New System.Drawing.Size(112, 32)
    Me.btnSave.TabIndex = 10
    Me.btnSave.Text = "Save"
    '
    'btnDeAllocate
    '
    Me.btnDeAllocate.BackColor = System.Drawing.Color.Transparent
    Me.btnDeAllocate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnDeAllocate.ForeColor = System.Drawing.Color.Black
    Me.btnDeAllocate.Image = CType(resources.GetObject("btnDeAllocate.Image"), System.Drawing.Image)
    Me.btnDeAllocate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnDeAllocate.Location = New System.Drawing.Point(422, 89)
    Me.btnDeAllocate.Name = "btnDeAllocate"
    Me.btnDeAllocate.Size = New System.Drawing.Size(128, 30)
    Me.btnDeAllocate.TabIndex = 4
    Me.btnDeAllocate.Text = "Deallocate"
    '
    'btnHelp
    '
    Me.btnHelp.BackColor = System.Drawing.Color.Transparent
    Me.btnHelp.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnHelp.ForeColor = System.Drawing.Color.Black
    Me.btnHelp.Image = CType(resources.GetObject("btnHelp.Image"), System.Drawing.Image)
    Me.btnHelp.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnHelp.Location = New System.Drawing.Point(564, 424)
    Me.btnHelp.Name = "btnHelp"
    Me.btnHelp.Size = New System.Drawing.Size(112, 32)
    Me.btnHelp.TabIndex = 11
    Me.btnHelp.Text = "Help"
    '
    'lvwTasks
    '
    Me.lvwTasks.BackColor = System.Drawing.SystemColors.InactiveCaptionText
    Me.lvwTasks.CheckBoxes = True
    Me.lvwTasks.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.colDesc, Me.colId, Me.colTotalTime})
    Me.lvwTasks.ContextMenu = Me.cmTasks
    Me.lvwTasks.FullRowSelect = True
    Me.lvwTasks.LabelEdit = True
    Me.lvwTasks.Location = New System.Drawing.Point(8, 160)
    Me.lvwTasks.MultiSelect = False
    Me.lvwTasks.Name = "lvwTasks"
    Me.lvwTasks.Size = New System.Drawing.Size(544, 328)
    Me.lvwTasks.TabIndex = 12
    Me.lvwTasks.View = System.Windows.Forms.View.Details
    '
    'colDesc
    '
    Me.colDesc.Text = "Description"
    Me.colDesc.Width = 380
    '
    'colId
    '
    Me.colId.Text = "Id"
    Me.colId.Width = 0
    '
    'colTotalTime
    '
    Me.colTotalTime.Text = "Total Time"
    Me.colTotalTime.Width = 160
    '
    'cmTasks
    '
    Me.cmTasks.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuEdit, Me.mnuCreateTask})
    '
    'mnuEdit
    '
    Me.mnuEdit.Index = 0
    Me.mnuEdit.Text = "&Edit"
    '
    'mnuCreateTask
    '
    Me.mnuCreateTask.Index = 1
    Me.mnuCreateTask.Text = "&New"
    '
    'Label1
    '
    Me.Label1.BackColor = System.Drawing.Color.Transparent
    Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.Label1.Location = New System.Drawing.Point(8, 64)
    Me.Label1.Name = "Label1"
    Me.Label1.Size = New System.Drawing.Size(168, 23)
    Me.Label1.TabIndex = 32
    Me.Label1.Text = "Time being allocated to:"
    '
    'lblTimeAllocatedTo
    '
    Me.lblTimeAllocatedTo.BackColor = System.Drawing.SystemColors.InactiveCaptionText
    Me.lblTimeAllocatedTo.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.lblTimeAllocatedTo.Location = New System.Drawing.Point(8, 88)
    Me.lblTimeAllocatedTo.Name = "lblTimeAllocatedTo"
    Me.lblTimeAllocatedTo.Size = New System.Drawing.Size(544, 32)
    Me.lblTimeAllocatedTo.TabIndex = 31
    Me.lblTimeAllocatedTo.Text = "Tel call from Mr Smith"
    Me.lblTimeAllocatedTo.TextAlign = System.Drawing.ContentAlignment.MiddleRight
    '
    'btnReset
    '
    Me.btnReset.BackColor = System.Drawing.Color.Transparent
    Me.btnReset.Enabled = False
    Me.btnReset.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnReset.ForeColor = System.Drawing.Color.Black
    Me.btnReset.Location = New System.Drawing.Point(564, 88)
    Me.btnReset.Name = "btnReset"
    Me.btnReset.Size = New System.Drawing.Size(112, 32)
    Me.btnReset.TabIndex = 3
    Me.btnReset.Text = "Reset"
    '
    'btnStop
    '
    Me.btnStop.BackColor = System.Drawing.Color.Transparent
    Me.btnStop.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnStop.ForeColor = System.Drawing.Color.Black
    Me.btnStop.Location = New System.Drawing.Point(564, 48)
    Me.btnStop.Name = "btnStop"
    Me.btnStop.Size = New System.Drawing.Size(112, 32)
    Me.btnStop.TabIndex = 2
    Me.btnStop.Text = "Stop"
    '
    'btnStart
    '
    Me.btnStart.BackColor = System.Drawing.Color.Transparent
    Me.btnStart.Enabled = False
    Me.btnStart.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnStart.ForeColor = System.Drawing.Color.Black
    Me.btnStart.Location = New System.Drawing.Point(564, 8)
    Me.btnStart.Name = "btnStart"
    Me.btnStart.Size = New System.Drawing.Size(112, 32)
    Me.btnStart.TabIndex = 1
    Me.btnStart.Tag = ""
    Me.btnStart.Text = "Start"
    '
    'lblTime
    '
    Me.lblTime.AutoSize = True
    Me.lblTime.BackColor = System.Drawing.Color.Transparent
    Me.lblTime.Font = New System.Drawing.Font("Verdana", 14.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.lblTime.ForeColor = System.Drawing.Color.Black
    Me.lblTime.Location = New System.Drawing.Point(240, 10)
    Me.lblTime.Name = "lblTime"
    Me.lblTime.Size = New System.Drawing.Size(99, 27)
    Me.lblTime.TabIndex = 25
    Me.lblTime.Text = "00:00:00"
    '
    'btnAllocate
    '
    Me.btnAllocate.BackColor = System.Drawing.Color.Transparent
    Me.btnAllocate.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnAllocate.ForeColor = System.Drawing.Color.Black
    Me.btnAllocate.Image = CType(resources.GetObject("btnAllocate.Image"), System.Drawing.Image)
    Me.btnAllocate.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnAllocate.Location = New System.Drawing.Point(564, 184)
    Me.btnAllocate.Name = "btnAllocate"
    Me.btnAllocate.Size = New System.Drawing.Size(112, 32)
    Me.btnAllocate.TabIndex = 5
    Me.btnAllocate.Text = "Allocate"
    '
    'btnCreateTask
    '
    Me.btnCreateTask.BackColor = System.Drawing.Color.Transparent
    Me.btnCreateTask.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnCreateTask.ForeColor = System.Drawing.Color.Black
    Me.btnCreateTask.Image = CType(resources.GetObject("btnCreateTask.Image"), System.Drawing.Image)
    Me.btnCreateTask.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnCreateTask.Location = New System.Drawing.Point(564, 224)
    Me.btnCreateTask.Name = "btnCreateTask"
    Me.btnCreateTask.Size = New System.Drawing.Size(112, 32)
    Me.btnCreateTask.TabIndex = 6
    Me.btnCreateTask.Text = "New"
    '
    'btnResetTime
    '
    Me.btnResetTime.BackColor = System.Drawing.Color.Transparent
    Me.btnResetTime.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnResetTime.ForeColor = System.Drawing.Color.Black
    Me.btnResetTime.Image = CType(resources.GetObject("btnResetTime.Image"), System.Drawing.Image)
    Me.btnResetTime.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnResetTime.Location = New System.Drawing.Point(564, 344)
    Me.btnResetTime.Name = "btnResetTime"
    Me.btnResetTime.Size = New System.Drawing.Size(112, 32)
    Me.btnResetTime.TabIndex = 9
    Me.btnResetTime.Text = "Reset"
    '
    'btnDeleteTask
    '
    Me.btnDeleteTask.BackColor = System.Drawing.Color.Transparent
    Me.btnDeleteTask.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnDeleteTask.ForeColor = System.Drawing.Color.Black
    Me.btnDeleteTask.Image = CType(resources.GetObject("btnDeleteTask.Image"), System.Drawing.Image)
    Me.btnDeleteTask.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnDeleteTask.Location = New System.Drawing.Point(564, 304)
    Me.btnDeleteTask.Name = "btnDeleteTask"
    Me.btnDeleteTask.Size = New System.Drawing.Size(112, 32)
    Me.btnDeleteTask.TabIndex = 8
    Me.btnDeleteTask.Text = "Delete"
    '
    'Label9
    '
    Me.Label9.BackColor = System.Drawing.Color.Transparent
    Me.Label9.Location = New System.Drawing.Point(552, 232)
    Me.Label9.Name = "Label9"
    Me.Label9.Size = New System.Drawing.Size(136, 23)
    Me.Label9.TabIndex = 42
    '
    'Label10
    '
    Me.Label10.BackColor = System.Drawing.SystemColors.InactiveCaptionText
    Me.Label10.Location = New System.Drawing.Point(8, 8)
    Me.Label10.Name = "Label10"
    Me.Label10.Size = New System.Drawing.Size(544, 32)
    Me.Label10.TabIndex = 43
    '
    'btnEdit
    '
    Me.btnEdit.BackColor = System.Drawing.Color.Transparent
    Me.btnEdit.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.btnEdit.ForeColor = System.Drawing.Color.Black
    Me.btnEdit.Image = CType(resources.GetObject("btnEdit.Image"), System.Drawing.Image)
    Me.btnEdit.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
    Me.btnEdit.Location = New System.Drawing.Point(564, 264)
    Me.btnEdit.Name = "btnEdit"
    Me.btnEdit.Size = New System.Drawing.Size(112, 32)
    Me.btnEdit.TabIndex = 7
    Me.btnEdit.Text = "Edit"
    '
    'MainMenu1
    '
    Me.MainMenu1.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFile, Me.mnuHelp})
    '
    'mnuFile
    '
    Me.mnuFile.Index = 0
    Me.mnuFile.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuFileSave, Me.mnuFileExit})
    Me.mnuFile.Text = "&File"
    '
    'mnuFileSave
    '
    Me.mnuFileSave.Index = 0
    Me.mnuFileSave.Text = "&Save"
    '
    'mnuFileExit
    '
    Me.mnuFileExit.Index = 1
    Me.mnuFileExit.Text = "&Exit"
    '
    'mnuHelp
    '
    Me.mnuHelp.Index = 1
    Me.mnuHelp.MenuItems.AddRange(New System.Windows.Forms.MenuItem() {Me.mnuHelpPurchaseALicense, Me.mnuHelpAbout, Me.mnuHelpHelp})
    Me.mnuHelp.Text = "&Help"
    '
    'mnuHelpPurchaseALicense
    '
    Me.mnuHelpPurchaseALicense.Index = 0
    Me.mnuHelpPurchaseALicense.Text = "How to &Purchase a License"
    '
    'mnuHelpAbout
    '
    Me.mnuHelpAbout.Index = 1
    Me.mnuHelpAbout.Text = "&About"
    '
    'mnuHelpHelp
    '
    Me.mnuHelpHelp.Index = 2
    Me.mnuHelpHelp.Shortcut = System.Windows.Forms.Shortcut.F1
    Me.mnuHelpHelp.Text = "&Help"
    '
    'NotifyIcon1
    '
    Me.NotifyIcon1.Icon = CType(resources.GetObject("NotifyIcon1.Icon"), System.Drawing.Icon)
    Me.NotifyIcon1.Text = "Rennozo - Time"
    Me.NotifyIcon1.Visible = True
    '
    'frmMain
    '
    Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
    Me.BackColor = System.Drawing.Color.White
    Me.ClientSize = New System.Drawing.Size(688, 511)
    Me.Controls.Add(Me.BlendPanel1)
    Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
    Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
    Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
    Me.MaximizeBox = False
    Me.Menu = Me.MainMenu1
    Me.Name = "frmMain"
    Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
    Me.Text = "Rennozo - Time"
    Me.BlendPanel1.ResumeLayout(False)
    Me.ResumeLayout(False)

  End Sub

End Class
