Partial Class frmTrial
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents lblIntro As System.Windows.Forms.Label
    Friend WithEvents lblThereAre As System.Windows.Forms.Label
    Friend WithEvents lblDaysLeft As System.Windows.Forms.Label
    Friend WithEvents lblNumDays As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents lblPurchase1 As System.Windows.Forms.Label
    Friend WithEvents llemail As System.Windows.Forms.LinkLabel
    Friend WithEvents llWebSite As System.Windows.Forms.LinkLabel
    Friend WithEvents btnRegister As System.Windows.Forms.Button
    Friend WithEvents lblPurchase3 As System.Windows.Forms.Label
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents picPayPal As System.Windows.Forms.PictureBox
    Friend WithEvents lbl100 As System.Windows.Forms.Label
    Friend WithEvents lbl105 As System.Windows.Forms.Label
    Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmTrial))
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
        Me.picPayPal = New System.Windows.Forms.PictureBox
        Me.txtSerialNumber = New System.Windows.Forms.TextBox
        Me.lblSN = New System.Windows.Forms.Label
        Me.lblPurchase3 = New System.Windows.Forms.Label
        Me.btnRegister = New System.Windows.Forms.Button
        Me.llWebSite = New System.Windows.Forms.LinkLabel
        Me.llemail = New System.Windows.Forms.LinkLabel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.lblPurchase1 = New System.Windows.Forms.Label
        Me.lblNumDays = New System.Windows.Forms.Label
        Me.lblDaysLeft = New System.Windows.Forms.Label
        Me.lblThereAre = New System.Windows.Forms.Label
        Me.lblIntro = New System.Windows.Forms.Label
        Me.btnContinue = New System.Windows.Forms.Button
        Me.lbl100 = New System.Windows.Forms.Label
        Me.lbl105 = New System.Windows.Forms.Label
        Me.BlendPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Horizontal, System.Drawing.SystemColors.InactiveCaption, System.Drawing.SystemColors.Window)
        Me.BlendPanel1.Controls.Add(Me.LinkLabel1)
        Me.BlendPanel1.Controls.Add(Me.picPayPal)
        Me.BlendPanel1.Controls.Add(Me.txtSerialNumber)
        Me.BlendPanel1.Controls.Add(Me.lblSN)
        Me.BlendPanel1.Controls.Add(Me.lblPurchase3)
        Me.BlendPanel1.Controls.Add(Me.btnRegister)
        Me.BlendPanel1.Controls.Add(Me.llWebSite)
        Me.BlendPanel1.Controls.Add(Me.llemail)
        Me.BlendPanel1.Controls.Add(Me.PictureBox1)
        Me.BlendPanel1.Controls.Add(Me.lblPurchase1)
        Me.BlendPanel1.Controls.Add(Me.lblNumDays)
        Me.BlendPanel1.Controls.Add(Me.lblDaysLeft)
        Me.BlendPanel1.Controls.Add(Me.lblThereAre)
        Me.BlendPanel1.Controls.Add(Me.lblIntro)
        Me.BlendPanel1.Controls.Add(Me.btnContinue)
        Me.BlendPanel1.Controls.Add(Me.lbl100)
        Me.BlendPanel1.Controls.Add(Me.lbl105)
        Me.BlendPanel1.Location = New System.Drawing.Point(-130, -11)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(946, 587)
        Me.BlendPanel1.TabIndex = 6
        '
        'LinkLabel1
        '
        Me.LinkLabel1.AutoSize = True
        Me.LinkLabel1.BackColor = System.Drawing.Color.White
        Me.LinkLabel1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LinkLabel1.Location = New System.Drawing.Point(648, 200)
        Me.LinkLabel1.Name = "LinkLabel1"
        Me.LinkLabel1.Size = New System.Drawing.Size(140, 17)
        Me.LinkLabel1.TabIndex = 2
        Me.LinkLabel1.TabStop = True
        Me.LinkLabel1.Text = "www.vendorsite.example"
        '
        'picPayPal
        '
        Me.picPayPal.Image = CType(resources.GetObject("picPayPal.Image"), System.Drawing.Image)
        Me.picPayPal.Location = New System.Drawing.Point(288, 184)
        Me.picPayPal.Name = "picPayPal"
        Me.picPayPal.Size = New System.Drawing.Size(62, 31)
        Me.picPayPal.SizeMode = System.Windows.Forms.PictureBoxSizeMode.AutoSize
        Me.picPayPal.TabIndex = 29
        Me.picPayPal.TabStop = False
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtSerialNumber.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.txtSerialNumber.Location = New System.Drawing.Point(288, 376)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.ReadOnly = True
        Me.txtSerialNumber.Size = New System.Drawing.Size(184, 16)
        Me.txtSerialNumber.TabIndex = 4
        Me.txtSerialNumber.TabStop = False
        Me.txtSerialNumber.Text = ""
        '
        'lblSN
        '
        Me.lblSN.AutoSize = True
        Me.lblSN.BackColor = System.Drawing.Color.Transparent
        Me.lblSN.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSN.ForeColor = System.Drawing.Color.Navy
        Me.lblSN.Location = New System.Drawing.Point(160, 376)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(93, 19)
        Me.lblSN.TabIndex = 26
        Me.lblSN.Text = "Serial Number:"
        '
        'lblPurchase3
        '
        Me.lblPurchase3.BackColor = System.Drawing.Color.Transparent
        Me.lblPurchase3.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPurchase3.ForeColor = System.Drawing.Color.Navy
        Me.lblPurchase3.Location = New System.Drawing.Point(160, 280)
        Me.lblPurchase3.Name = "lblPurchase3"
        Me.lblPurchase3.Size = New System.Drawing.Size(632, 32)
        Me.lblPurchase3.TabIndex = 24
        Me.lblPurchase3.Text = "when you have purchased..."
        '
        'btnRegister
        '
        Me.btnRegister.BackColor = System.Drawing.Color.Transparent
        Me.btnRegister.Location = New System.Drawing.Point(616, 376)
        Me.btnRegister.Name = "btnRegister"
        Me.btnRegister.Size = New System.Drawing.Size(88, 23)
        Me.btnRegister.TabIndex = 1
        Me.btnRegister.Text = "Register..."
        '
        'llWebSite
        '
        Me.llWebSite.AutoSize = True
        Me.llWebSite.BackColor = System.Drawing.Color.Transparent
        Me.llWebSite.Location = New System.Drawing.Point(608, 344)
        Me.llWebSite.Name = "llWebSite"
        Me.llWebSite.Size = New System.Drawing.Size(31, 19)
        Me.llWebSite.TabIndex = 3
        Me.llWebSite.TabStop = True
        Me.llWebSite.Text = "here"
        '
        'llemail
        '
        Me.llemail.AutoSize = True
        Me.llemail.BackColor = System.Drawing.Color.Transparent
        Me.llemail.Location = New System.Drawing.Point(448, 232)
        Me.llemail.Name = "llemail"
        Me.llemail.Size = New System.Drawing.Size(31, 19)
        Me.llemail.TabIndex = 4
        Me.llemail.TabStop = True
        Me.llemail.Text = "here"
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.Transparent
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(528, 16)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(280, 216)
        Me.PictureBox1.TabIndex = 15
        Me.PictureBox1.TabStop = False
        '
        'lblPurchase1
        '
        Me.lblPurchase1.BackColor = System.Drawing.Color.Transparent
        Me.lblPurchase1.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblPurchase1.ForeColor = System.Drawing.Color.Navy
        Me.lblPurchase1.Location = New System.Drawing.Point(160, 120)
        Me.lblPurchase1.Name = "lblPurchase1"
        Me.lblPurchase1.Size = New System.Drawing.Size(360, 64)
        Me.lblPurchase1.TabIndex = 13
        Me.lblPurchase1.Text = "If you would like to purchase a license to continue to use Rennozo - Time after th" & _
            "e trial period, please click the PayPal button to go to our web site where you c" & _
            "an pay online. "
        '
        'lblNumDays
        '
        Me.lblNumDays.AutoSize = True
        Me.lblNumDays.BackColor = System.Drawing.Color.Transparent
        Me.lblNumDays.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblNumDays.ForeColor = System.Drawing.Color.Navy
        Me.lblNumDays.Location = New System.Drawing.Point(264, 88)
        Me.lblNumDays.Name = "lblNumDays"
        Me.lblNumDays.Size = New System.Drawing.Size(22, 19)
        Me.lblNumDays.TabIndex = 12
        Me.lblNumDays.Text = "30"
        '
        'lblDaysLeft
        '
        Me.lblDaysLeft.AllowDrop = True
        Me.lblDaysLeft.BackColor = System.Drawing.Color.Transparent
        Me.lblDaysLeft.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDaysLeft.ForeColor = System.Drawing.Color.Navy
        Me.lblDaysLeft.Location = New System.Drawing.Point(304, 88)
        Me.lblDaysLeft.Name = "lblDaysLeft"
        Me.lblDaysLeft.Size = New System.Drawing.Size(192, 23)
        Me.lblDaysLeft.TabIndex = 11
        Me.lblDaysLeft.Text = "days left..."
        '
        'lblThereAre
        '
        Me.lblThereAre.AutoSize = True
        Me.lblThereAre.BackColor = System.Drawing.Color.Transparent
        Me.lblThereAre.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblThereAre.ForeColor = System.Drawing.Color.Navy
        Me.lblThereAre.Location = New System.Drawing.Point(160, 88)
        Me.lblThereAre.Name = "lblThereAre"
        Me.lblThereAre.Size = New System.Drawing.Size(67, 19)
        Me.lblThereAre.TabIndex = 10
        Me.lblThereAre.Text = "there are.."
        '
        'lblIntro
        '
        Me.lblIntro.AutoSize = True
        Me.lblIntro.BackColor = System.Drawing.Color.Transparent
        Me.lblIntro.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntro.ForeColor = System.Drawing.Color.Navy
        Me.lblIntro.Location = New System.Drawing.Point(160, 56)
        Me.lblIntro.Name = "lblIntro"
        Me.lblIntro.Size = New System.Drawing.Size(108, 19)
        Me.lblIntro.TabIndex = 0
        Me.lblIntro.Text = "thank you for..."
        '
        'btnContinue
        '
        Me.btnContinue.BackColor = System.Drawing.Color.Transparent
        Me.btnContinue.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinue.Location = New System.Drawing.Point(712, 376)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(88, 23)
        Me.btnContinue.TabIndex = 0
        Me.btnContinue.Text = "Continue ->"
        '
        'lbl100
        '
        Me.lbl100.BackColor = System.Drawing.Color.Transparent
        Me.lbl100.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl100.ForeColor = System.Drawing.Color.Navy
        Me.lbl100.Location = New System.Drawing.Point(160, 232)
        Me.lbl100.Name = "lbl100"
        Me.lbl100.Size = New System.Drawing.Size(640, 40)
        Me.lbl100.TabIndex = 28
        Me.lbl100.Text = "When you have purchased a license, please click           to send us your serial " & _
            "number and we will return a license string to you."
        '
        'lbl105
        '
        Me.lbl105.BackColor = System.Drawing.Color.Transparent
        Me.lbl105.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lbl105.ForeColor = System.Drawing.Color.Navy
        Me.lbl105.Location = New System.Drawing.Point(160, 328)
        Me.lbl105.Name = "lbl105"
        Me.lbl105.Size = New System.Drawing.Size(632, 32)
        Me.lbl105.TabIndex = 27
        Me.lbl105.Text = "For the latest prices, and for details of other software applications available a" & _
            "nd free downloads, please visit the Rennozo Software web site at www.vendorsite.e" & _
            "xample by clicking"
        '
        'frmTrial
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(6, 16)
        Me.ClientSize = New System.Drawing.Size(678, 396)
        Me.Controls.Add(Me.BlendPanel1)
        Me.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmTrial"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rennozo - Time - Evaluation Version"
        Me.BlendPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
