<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPurchaseLicense
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub
    Private components As System.ComponentModel.IContainer
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents lblHelp As System.Windows.Forms.Label
    Friend WithEvents btnClose As System.Windows.Forms.Button
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents llEmail As System.Windows.Forms.LinkLabel
    Friend WithEvents llWeb As System.Windows.Forms.LinkLabel
    Friend WithEvents lblHelp2 As System.Windows.Forms.Label
    Friend WithEvents picPayPal As System.Windows.Forms.PictureBox
    Friend WithEvents lblHelp3 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmPurchaseLicense))
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.picPayPal = New System.Windows.Forms.PictureBox
        Me.lblHelp2 = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.txtSerialNumber = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.llEmail = New System.Windows.Forms.LinkLabel
        Me.llWeb = New System.Windows.Forms.LinkLabel
        Me.lblHelp = New System.Windows.Forms.Label
        Me.btnClose = New System.Windows.Forms.Button
        Me.lblHelp3 = New System.Windows.Forms.Label
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.BlendPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.InactiveCaption, System.Drawing.SystemColors.Window)
        Me.BlendPanel1.Controls.Add(Me.Label4)
        Me.BlendPanel1.Controls.Add(Me.Label3)
        Me.BlendPanel1.Controls.Add(Me.Label2)
        Me.BlendPanel1.Controls.Add(Me.picPayPal)
        Me.BlendPanel1.Controls.Add(Me.lblHelp2)
        Me.BlendPanel1.Controls.Add(Me.PictureBox1)
        Me.BlendPanel1.Controls.Add(Me.txtSerialNumber)
        Me.BlendPanel1.Controls.Add(Me.Label1)
        Me.BlendPanel1.Controls.Add(Me.llEmail)
        Me.BlendPanel1.Controls.Add(Me.llWeb)
        Me.BlendPanel1.Controls.Add(Me.lblHelp)
        Me.BlendPanel1.Controls.Add(Me.btnClose)
        Me.BlendPanel1.Controls.Add(Me.lblHelp3)
        Me.BlendPanel1.Location = New System.Drawing.Point(0, 0)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(552, 464)
        Me.BlendPanel1.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.Location = New System.Drawing.Point(24, 336)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(520, 32)
        Me.Label4.TabIndex = 27
        Me.Label4.Text = "When you receive the license string from us, click Register on the Evaluation pag" & _
            "e and enter the license string to fully license this software."
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.Location = New System.Drawing.Point(24, 240)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(512, 48)
        Me.Label3.TabIndex = 26
        Me.Label3.Text = "If you prefer, you can send a cheque for the required amount, payable to          Ke" & _
            "strel Labs Ltd, to Kestrel Labs Ltd, 12 Sample Street, Exampleton," & _
            " EX1 2AB, UK. "
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.Location = New System.Drawing.Point(24, 80)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(232, 32)
        Me.Label2.TabIndex = 25
        Me.Label2.Text = " For the latest prices, please visit the Kestrel Labs web site by clicking"
        '
        'picPayPal
        '
        Me.picPayPal.Image = CType(resources.GetObject("picPayPal.Image"), System.Drawing.Image)
        Me.picPayPal.Location = New System.Drawing.Point(96, 192)
        Me.picPayPal.Name = "picPayPal"
        Me.picPayPal.Size = New System.Drawing.Size(62, 31)
        Me.picPayPal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.picPayPal.TabIndex = 23
        Me.picPayPal.TabStop = False
        '
        'lblHelp2
        '
        Me.lblHelp2.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp2.Location = New System.Drawing.Point(24, 136)
        Me.lblHelp2.Name = "lblHelp2"
        Me.lblHelp2.Size = New System.Drawing.Size(232, 48)
        Me.lblHelp2.TabIndex = 22
        Me.lblHelp2.Text = "To purchase a license, you can pay online using PayPal on our web site by clickin" & _
            "g the PayPal button"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(264, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(288, 224)
        Me.PictureBox1.TabIndex = 21
        Me.PictureBox1.TabStop = False
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtSerialNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerialNumber.Location = New System.Drawing.Point(128, 384)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.ReadOnly = True
        Me.txtSerialNumber.Size = New System.Drawing.Size(208, 16)
        Me.txtSerialNumber.TabIndex = 20
        Me.txtSerialNumber.Text = ""
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.Location = New System.Drawing.Point(24, 384)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(97, 19)
        Me.Label1.TabIndex = 19
        Me.Label1.Text = "Serial Number: "
        '
        'llEmail
        '
        Me.llEmail.AutoSize = True
        Me.llEmail.BackColor = System.Drawing.Color.Transparent
        Me.llEmail.Location = New System.Drawing.Point(312, 296)
        Me.llEmail.Name = "llEmail"
        Me.llEmail.Size = New System.Drawing.Size(31, 19)
        Me.llEmail.TabIndex = 18
        Me.llEmail.TabStop = True
        Me.llEmail.Text = "here"
        '
        'llWeb
        '
        Me.llWeb.AutoSize = True
        Me.llWeb.BackColor = System.Drawing.Color.Transparent
        Me.llWeb.Location = New System.Drawing.Point(24, 112)
        Me.llWeb.Name = "llWeb"
        Me.llWeb.Size = New System.Drawing.Size(31, 19)
        Me.llWeb.TabIndex = 17
        Me.llWeb.TabStop = True
        Me.llWeb.Text = "here"
        '
        'lblHelp
        '
        Me.lblHelp.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp.Location = New System.Drawing.Point(24, 24)
        Me.lblHelp.Name = "lblHelp"
        Me.lblHelp.Size = New System.Drawing.Size(232, 48)
        Me.lblHelp.TabIndex = 9
        Me.lblHelp.Text = "To continue using Rennozo - Time after the trial period, you will need to purchase" & _
            " a license. "
        '
        'btnClose
        '
        Me.btnClose.BackColor = System.Drawing.Color.Transparent
        Me.btnClose.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnClose.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnClose.Location = New System.Drawing.Point(448, 384)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(88, 23)
        Me.btnClose.TabIndex = 1
        Me.btnClose.Text = "Close"
        '
        'lblHelp3
        '
        Me.lblHelp3.BackColor = System.Drawing.Color.Transparent
        Me.lblHelp3.Location = New System.Drawing.Point(24, 296)
        Me.lblHelp3.Name = "lblHelp3"
        Me.lblHelp3.Size = New System.Drawing.Size(520, 32)
        Me.lblHelp3.TabIndex = 24
        Me.lblHelp3.Text = "When you have purchased a license, please click           to send us your serial num" & _
            "ber, so we can return a license string to you."
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.White
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(384, 200)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(140, 17)
        Me.LinkLabel1.TabIndex = 7
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.kestrel-labs.example"
        '
        'frmPurchaseLicense
        '
        Me.AcceptButton = Me.btnClose
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.CancelButton = Me.btnClose
        Me.ClientSize = New System.Drawing.Size(552, 412)
        Me.Controls.Add(Me.LinkLabel1)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmPurchaseLicense"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rennozo - Time - Help - How to Purchase a License"
        Me.BlendPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
