<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmHelpAbout
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents llWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents llEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents PictureBox1 As PictureBox

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmHelpAbout))
        Me.BlendPanel1 = New VbPowerPack.BlendPanel()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.llEmail = New System.Windows.Forms.LinkLabel()
        Me.llWeb = New System.Windows.Forms.LinkLabel()
        Me.lblHelp = New System.Windows.Forms.Label()
        Me.btnClose = New System.Windows.Forms.Button()
        Me.BlendPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.FrontToBack, System.Drawing.SystemColors.InactiveCaption, System.Drawing.SystemColors.Window)
        Me.BlendPanel1.Controls.Add(Me.PictureBox1)
        Me.BlendPanel1.Controls.Add(Me.txtSerialNumber)
        Me.BlendPanel1.Controls.Add(Me.Label1)
        Me.BlendPanel1.Controls.Add(Me.llEmail)
        Me.BlendPanel1.Controls.Add(Me.llWeb)
        Me.BlendPanel1.Controls.Add(Me.lblHelp)
        Me.BlendPanel1.Controls.Add(Me.btnClose)
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(552, 288)
        Me.BlendPanel1.TabIndex = 7
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(264, 8)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(288, 224)
        Me.PictureBox1.TabIndex = 16
        Me.PictureBox1.TabStop = False
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtSerialNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerialNumber.Location = New System.Drawing.Point(136, 240)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.ReadOnly = True
        Me.txtSerialNumber.Size = New System.Drawing.Size(208, 16)
        Me.txtSerialNumber.TabIndex = 6
        Me.txtSerialNumber.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(32, 240)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 19)
        Me.Label1.TabIndex = 5
        Me.Label1.Text = "Serial Number: "
        '
        'llEmail
        '
        Me.llEmail.AutoSize = True
        Me.llEmail.BackColor = System.Drawing.Color.Transparent
        Me.llEmail.Location = New System.Drawing.Point(32, 176)
        Me.llEmail.Name = "llEmail"
        Me.llEmail.Size = New System.Drawing.Size(166, 19)
        Me.llEmail.TabIndex = 4
        Me.llEmail.TabStop = True
        Me.llEmail.Text = "info@vendorsites.example"
        '
        'llWeb
        '
        Me.llWeb.AutoSize = True
        Me.llWeb.BackColor = System.Drawing.Color.Transparent
        Me.llWeb.Location = New System.Drawing.Point(32, 144)
        Me.llWeb.Name = "llWeb"
        Me.llWeb.Size = New System.Drawing.Size(165, 19)
        Me.llWeb.TabIndex = 3
        Me.llWeb.TabStop = True
        Me.llWeb.Text = "www.vendorsites.example"
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp.Location = New System.Drawing.Point(32, 24)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(216, 96)
        Me.lblHelp.TabIndex = 2
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(456, 256)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        '
        'frmHelpAbout
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(552, 286)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmHelpAbout"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rennozo - Time - Help - About"
        Me.BlendPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
