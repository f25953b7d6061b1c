<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmRegister))
        Me.BlendPanel1 = New VbPowerPack.BlendPanel
        Me.txtLicenseString = New System.Windows.Forms.TextBox
        Me.lblLS = New System.Windows.Forms.Label
        Me.Button1 = New System.Windows.Forms.Button
        Me.btnOK = New System.Windows.Forms.Button
        Me.lblRegister = New System.Windows.Forms.Label
        Me.lblIntro = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.BlendPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'BlendPanel1
        '
        Me.BlendPanel1.Blend = New VbPowerPack.BlendFill(VbPowerPack.BlendStyle.Vertical, System.Drawing.SystemColors.InactiveCaption, System.Drawing.SystemColors.Window)
        Me.BlendPanel1.Controls.Add(Me.txtLicenseString)
        Me.BlendPanel1.Controls.Add(Me.lblLS)
        Me.BlendPanel1.Controls.Add(Me.Button1)
        Me.BlendPanel1.Controls.Add(Me.btnOK)
        Me.BlendPanel1.Controls.Add(Me.lblRegister)
        Me.BlendPanel1.Controls.Add(Me.lblIntro)
        Me.BlendPanel1.Controls.Add(Me.btnCancel)
        Me.BlendPanel1.Location = New System.Drawing.Point(-17, -54)
        Me.BlendPanel1.Name = "BlendPanel1"
        Me.BlendPanel1.Size = New System.Drawing.Size(553, 222)
        Me.BlendPanel1.TabIndex = 7
        '
        'txtLicenseString
        '
        Me.txtLicenseString.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtLicenseString.Location = New System.Drawing.Point(160, 160)
        Me.txtLicenseString.Name = "txtLicenseString"
        Me.txtLicenseString.Size = New System.Drawing.Size(312, 20)
        Me.txtLicenseString.TabIndex = 1
        Me.txtLicenseString.Text = ""
        '
        'lblLS
        '
        Me.lblLS.AutoSize = True
        Me.lblLS.BackColor = System.Drawing.Color.Transparent
        Me.lblLS.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblLS.ForeColor = System.Drawing.Color.Navy
        Me.lblLS.Location = New System.Drawing.Point(48, 160)
        Me.lblLS.Name = "lblLS"
        Me.lblLS.Size = New System.Drawing.Size(96, 19)
        Me.lblLS.TabIndex = 28
        Me.lblLS.Text = "License String: "
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(616, 32)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(88, 24)
        Me.Button1.TabIndex = 19
        Me.Button1.Text = "Button1"
        Me.Button1.Visible = False
        '
        'btnOK
        '
        Me.btnOK.BackColor = System.Drawing.Color.Transparent
        Me.btnOK.Location = New System.Drawing.Point(360, 192)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 23)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'lblRegister
        '
        Me.lblRegister.BackColor = System.Drawing.Color.Transparent
        Me.lblRegister.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegister.ForeColor = System.Drawing.Color.Navy
        Me.lblRegister.Location = New System.Drawing.Point(48, 120)
        Me.lblRegister.Name = "lblRegister"
        Me.lblRegister.Size = New System.Drawing.Size(472, 24)
        Me.lblRegister.TabIndex = 13
        Me.lblRegister.Text = "Please enter your license string in the text field below and press OK"
        '
        'lblIntro
        '
        Me.lblIntro.BackColor = System.Drawing.Color.Transparent
        Me.lblIntro.Font = New System.Drawing.Font("Tahoma", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblIntro.ForeColor = System.Drawing.Color.Navy
        Me.lblIntro.Location = New System.Drawing.Point(48, 64)
        Me.lblIntro.Name = "lblIntro"
        Me.lblIntro.Size = New System.Drawing.Size(472, 48)
        Me.lblIntro.TabIndex = 0
        Me.lblIntro.Text = "If you have purchased a license for Rennozo - Time, you can enter the license stri" & _
            "ng here to fully license this software."
        '
        'btnCancel
        '
        Me.btnCancel.BackColor = System.Drawing.Color.Transparent
        Me.btnCancel.Font = New System.Drawing.Font("Arial", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.Location = New System.Drawing.Point(456, 192)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(88, 23)
        Me.btnCancel.TabIndex = 3
        Me.btnCancel.Text = "Cancel"
        '
        'frmRegister
        '
        Me.AutoScaleBaseSize = New System.Drawing.Size(5, 13)
        Me.ClientSize = New System.Drawing.Size(536, 166)
        Me.Controls.Add(Me.BlendPanel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegister"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Rennozo - Time - Register"
        Me.BlendPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents BlendPanel1 As VbPowerPack.BlendPanel
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents lblRegister As System.Windows.Forms.Label
    Friend WithEvents lblIntro As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtLicenseString As System.Windows.Forms.TextBox
    Friend WithEvents lblLS As System.Windows.Forms.Label
End Class
