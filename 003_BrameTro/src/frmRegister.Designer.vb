<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRegister
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlRegister = New DevComponents.DotNetBar.PanelEx
        Me.lblEvalInstructions = New DevComponents.DotNetBar.LabelX
        Me.btnBuy = New DevComponents.DotNetBar.ButtonX
        Me.lblEvalMsg = New DevComponents.DotNetBar.LabelX
        Me.btnExit1 = New DevComponents.DotNetBar.ButtonX
        Me.lblRegisterHead = New DevComponents.DotNetBar.LabelX
        Me.btnContinue = New DevComponents.DotNetBar.ButtonX
        Me.GroupPanel1 = New DevComponents.DotNetBar.Controls.GroupPanel
        Me.txtUserPhone = New System.Windows.Forms.MaskedTextBox
        Me.LabelX1 = New DevComponents.DotNetBar.LabelX
        Me.LabelX6 = New DevComponents.DotNetBar.LabelX
        Me.txtRegistrationCode = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txtUserEmail = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txtUserCompany = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.txtUserName = New DevComponents.DotNetBar.Controls.TextBoxX
        Me.LabelX5 = New DevComponents.DotNetBar.LabelX
        Me.LabelX4 = New DevComponents.DotNetBar.LabelX
        Me.LabelX3 = New DevComponents.DotNetBar.LabelX
        Me.LabelX2 = New DevComponents.DotNetBar.LabelX
        Me.sttReg = New DevComponents.DotNetBar.SuperTooltip
        Me.pnlRegister.SuspendLayout()
        Me.GroupPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlRegister
        '
        Me.pnlRegister.CanvasColor = System.Drawing.SystemColors.Control
        Me.pnlRegister.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.pnlRegister.Controls.Add(Me.lblEvalInstructions)
        Me.pnlRegister.Controls.Add(Me.btnBuy)
        Me.pnlRegister.Controls.Add(Me.lblEvalMsg)
        Me.pnlRegister.Controls.Add(Me.btnExit1)
        Me.pnlRegister.Controls.Add(Me.lblRegisterHead)
        Me.pnlRegister.Controls.Add(Me.btnContinue)
        Me.pnlRegister.Controls.Add(Me.GroupPanel1)
        Me.pnlRegister.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnlRegister.Location = New System.Drawing.Point(0, 0)
        Me.pnlRegister.Name = "pnlRegister"
        Me.pnlRegister.Size = New System.Drawing.Size(770, 467)
        '
        '
        '
        Me.pnlRegister.Style.Alignment = System.Drawing.StringAlignment.Center
        Me.pnlRegister.Style.BackColor1.Color = System.Drawing.Color.FromArgb(CType(CType(234, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlRegister.Style.BackColor2.Color = System.Drawing.Color.FromArgb(CType(CType(255, Byte), Integer), CType(CType(126, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.pnlRegister.Style.Border = DevComponents.DotNetBar.eBorderType.SingleLine
        Me.pnlRegister.Style.BorderColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.pnlRegister.Style.ForeColor.ColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.pnlRegister.Style.GradientAngle = 90
        Me.pnlRegister.TabIndex = 1
        '
        'lblEvalInstructions
        '
        Me.lblEvalInstructions.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.lblEvalInstructions.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEvalInstructions.ForeColor = System.Drawing.Color.Black
        Me.lblEvalInstructions.Location = New System.Drawing.Point(3, 341)
        Me.lblEvalInstructions.Name = "lblEvalInstructions"
        Me.lblEvalInstructions.Size = New System.Drawing.Size(764, 68)
        Me.lblEvalInstructions.TabIndex = 19
        Me.lblEvalInstructions.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnBuy
        '
        Me.btnBuy.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnBuy.BackColor = System.Drawing.Color.Black
        Me.btnBuy.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnBuy.CustomColorName = "Black"
        Me.btnBuy.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnBuy.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnBuy.Location = New System.Drawing.Point(18, 415)
        Me.btnBuy.Name = "btnBuy"
        Me.btnBuy.Size = New System.Drawing.Size(75, 45)
        Me.sttReg.SetSuperTooltip(Me.btnBuy, New DevComponents.DotNetBar.SuperTooltipInfo("Buy", "", "Push to be taken to our website to purchase BrameTro.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.btnBuy.TabIndex = 7
        Me.btnBuy.Text = "&Buy"
        '
        'lblEvalMsg
        '
        Me.lblEvalMsg.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.lblEvalMsg.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblEvalMsg.ForeColor = System.Drawing.Color.Black
        Me.lblEvalMsg.Location = New System.Drawing.Point(3, 45)
        Me.lblEvalMsg.Name = "lblEvalMsg"
        Me.lblEvalMsg.Size = New System.Drawing.Size(764, 33)
        Me.lblEvalMsg.TabIndex = 17
        Me.lblEvalMsg.Text = "You have XX days left in your evaluation period."
        Me.lblEvalMsg.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnExit1
        '
        Me.btnExit1.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnExit1.BackColor = System.Drawing.Color.Black
        Me.btnExit1.ColorTable = DevComponents.DotNetBar.eButtonColor.Flat
        Me.btnExit1.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnExit1.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnExit1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btnExit1.Location = New System.Drawing.Point(737, 3)
        Me.btnExit1.Name = "btnExit1"
        Me.btnExit1.Size = New System.Drawing.Size(30, 17)
        Me.btnExit1.Style = DevComponents.DotNetBar.eDotNetBarStyle.OfficeXP
        Me.sttReg.SetSuperTooltip(Me.btnExit1, New DevComponents.DotNetBar.SuperTooltipInfo("Evaluate", "", "If you do not want to register yet, simply press this button and you can contin" & _
                    "ue your evaluation.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.btnExit1.TabIndex = 16
        Me.btnExit1.Text = "EXIT"
        '
        'lblRegisterHead
        '
        Me.lblRegisterHead.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.lblRegisterHead.Font = New System.Drawing.Font("Tahoma", 20.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblRegisterHead.ForeColor = System.Drawing.Color.Black
        Me.lblRegisterHead.Location = New System.Drawing.Point(3, 6)
        Me.lblRegisterHead.Name = "lblRegisterHead"
        Me.lblRegisterHead.Size = New System.Drawing.Size(764, 33)
        Me.lblRegisterHead.TabIndex = 12
        Me.lblRegisterHead.Text = "BrameTro Registration"
        Me.lblRegisterHead.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'btnContinue
        '
        Me.btnContinue.AccessibleRole = System.Windows.Forms.AccessibleRole.PushButton
        Me.btnContinue.BackColor = System.Drawing.Color.Black
        Me.btnContinue.ColorTable = DevComponents.DotNetBar.eButtonColor.Office2007WithBackground
        Me.btnContinue.CustomColorName = "Black"
        Me.btnContinue.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinue.ForeColor = System.Drawing.Color.DarkOrange
        Me.btnContinue.Location = New System.Drawing.Point(672, 415)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(86, 45)
        Me.sttReg.SetSuperTooltip(Me.btnContinue, New DevComponents.DotNetBar.SuperTooltipInfo("Continue", "", "Register or continue with your 15 day evaluation.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.btnContinue.TabIndex = 6
        Me.btnContinue.Text = "&Continue"
        '
        'GroupPanel1
        '
        Me.GroupPanel1.CanvasColor = System.Drawing.SystemColors.Control
        Me.GroupPanel1.ColorSchemeStyle = DevComponents.DotNetBar.eDotNetBarStyle.Office2007
        Me.GroupPanel1.Controls.Add(Me.txtUserPhone)
        Me.GroupPanel1.Controls.Add(Me.LabelX1)
        Me.GroupPanel1.Controls.Add(Me.LabelX6)
        Me.GroupPanel1.Controls.Add(Me.txtRegistrationCode)
        Me.GroupPanel1.Controls.Add(Me.txtUserEmail)
        Me.GroupPanel1.Controls.Add(Me.txtUserCompany)
        Me.GroupPanel1.Controls.Add(Me.txtUserName)
        Me.GroupPanel1.Controls.Add(Me.LabelX5)
        Me.GroupPanel1.Controls.Add(Me.LabelX4)
        Me.GroupPanel1.Controls.Add(Me.LabelX3)
        Me.GroupPanel1.Controls.Add(Me.LabelX2)
        Me.GroupPanel1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.GroupPanel1.Location = New System.Drawing.Point(52, 90)
        Me.GroupPanel1.Name = "GroupPanel1"
        Me.GroupPanel1.Size = New System.Drawing.Size(674, 245)
        '
        '
        '
        Me.GroupPanel1.Style.BackColor = System.Drawing.Color.Transparent
        Me.GroupPanel1.Style.BackColor2 = System.Drawing.Color.Transparent
        Me.GroupPanel1.Style.BackColorGradientAngle = 90
        Me.GroupPanel1.Style.BorderBottom = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderBottomWidth = 1
        Me.GroupPanel1.Style.BorderColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelBorder
        Me.GroupPanel1.Style.BorderLeft = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderLeftWidth = 1
        Me.GroupPanel1.Style.BorderRight = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderRightWidth = 1
        Me.GroupPanel1.Style.BorderTop = DevComponents.DotNetBar.eStyleBorderType.Solid
        Me.GroupPanel1.Style.BorderTopWidth = 1
        Me.GroupPanel1.Style.CornerDiameter = 4
        Me.GroupPanel1.Style.CornerType = DevComponents.DotNetBar.eCornerType.Rounded
        Me.GroupPanel1.Style.TextAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Center
        Me.GroupPanel1.Style.TextColorSchemePart = DevComponents.DotNetBar.eColorSchemePart.PanelText
        Me.GroupPanel1.Style.TextLineAlignment = DevComponents.DotNetBar.eStyleTextAlignment.Near
        Me.GroupPanel1.TabIndex = 23
        Me.GroupPanel1.Text = "Client Support Information"
        '
        'txtUserPhone
        '
        Me.txtUserPhone.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserPhone.Location = New System.Drawing.Point(266, 122)
        Me.txtUserPhone.Mask = "(999) 000-0000"
        Me.txtUserPhone.Name = "txtUserPhone"
        Me.txtUserPhone.Size = New System.Drawing.Size(136, 26)
        Me.txtUserPhone.TabIndex = 26
        Me.txtUserPhone.TextMaskFormat = System.Windows.Forms.MaskFormat.ExcludePromptAndLiterals
        '
        'LabelX1
        '
        Me.LabelX1.AutoSize = True
        Me.LabelX1.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LabelX1.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX1.ForeColor = System.Drawing.Color.Black
        Me.LabelX1.Location = New System.Drawing.Point(85, 124)
        Me.LabelX1.Name = "LabelX1"
        Me.LabelX1.Size = New System.Drawing.Size(88, 19)
        Me.sttReg.SetSuperTooltip(Me.LabelX1, New DevComponents.DotNetBar.SuperTooltipInfo("User Email", "", "Enter your email address. Be sure to use the same one you use when you purchase.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.LabelX1.TabIndex = 31
        Me.LabelX1.Text = "User Phone"
        Me.LabelX1.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX6
        '
        Me.LabelX6.AutoSize = True
        Me.LabelX6.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LabelX6.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX6.ForeColor = System.Drawing.Color.Black
        Me.LabelX6.Location = New System.Drawing.Point(266, 192)
        Me.LabelX6.Name = "LabelX6"
        Me.LabelX6.Size = New System.Drawing.Size(136, 19)
        Me.LabelX6.TabIndex = 30
        Me.LabelX6.Text = "* - Required Field"
        Me.LabelX6.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'txtRegistrationCode
        '
        Me.txtRegistrationCode.Border.Class = "TextBoxBorder"
        Me.txtRegistrationCode.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtRegistrationCode.Location = New System.Drawing.Point(266, 157)
        Me.txtRegistrationCode.Name = "txtRegistrationCode"
        Me.txtRegistrationCode.Size = New System.Drawing.Size(332, 22)
        Me.sttReg.SetSuperTooltip(Me.txtRegistrationCode, New DevComponents.DotNetBar.SuperTooltipInfo("Registration Code", "", "Leave blank for 15 day evaluation or copy the Registration Code from your purcha" & _
                    "se confirmation email.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.txtRegistrationCode.TabIndex = 28
        Me.txtRegistrationCode.Text = "Leave Blank for Evaluation"
        '
        'txtUserEmail
        '
        Me.txtUserEmail.Border.Class = "TextBoxBorder"
        Me.txtUserEmail.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserEmail.Location = New System.Drawing.Point(266, 87)
        Me.txtUserEmail.Name = "txtUserEmail"
        Me.txtUserEmail.Size = New System.Drawing.Size(332, 22)
        Me.sttReg.SetSuperTooltip(Me.txtUserEmail, New DevComponents.DotNetBar.SuperTooltipInfo("User Email", "", "Enter your email address. Be sure to use the same one you use when you purchase." & _
                    "", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.txtUserEmail.TabIndex = 24
        '
        'txtUserCompany
        '
        Me.txtUserCompany.Border.Class = "TextBoxBorder"
        Me.txtUserCompany.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserCompany.Location = New System.Drawing.Point(266, 51)
        Me.txtUserCompany.Name = "txtUserCompany"
        Me.txtUserCompany.Size = New System.Drawing.Size(332, 22)
        Me.sttReg.SetSuperTooltip(Me.txtUserCompany, New DevComponents.DotNetBar.SuperTooltipInfo("User Company", "", "Optional - The name of your company if applicable.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.txtUserCompany.TabIndex = 23
        '
        'txtUserName
        '
        Me.txtUserName.Border.Class = "TextBoxBorder"
        Me.txtUserName.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.txtUserName.Location = New System.Drawing.Point(266, 15)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(332, 22)
        Me.sttReg.SetSuperTooltip(Me.txtUserName, New DevComponents.DotNetBar.SuperTooltipInfo("User Name", "", "Enter your name here.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.txtUserName.TabIndex = 22
        '
        'LabelX5
        '
        Me.LabelX5.AutoSize = True
        Me.LabelX5.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LabelX5.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX5.ForeColor = System.Drawing.Color.Black
        Me.LabelX5.Location = New System.Drawing.Point(85, 160)
        Me.LabelX5.Name = "LabelX5"
        Me.LabelX5.Size = New System.Drawing.Size(137, 19)
        Me.sttReg.SetSuperTooltip(Me.LabelX5, New DevComponents.DotNetBar.SuperTooltipInfo("Registration Code", "", "Leave blank for 15 day evaluation or copy the Registration Code from your purcha" & _
                    "se confirmation email.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.LabelX5.TabIndex = 29
        Me.LabelX5.Text = "Registration Code"
        Me.LabelX5.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX4
        '
        Me.LabelX4.AutoSize = True
        Me.LabelX4.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LabelX4.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX4.ForeColor = System.Drawing.Color.Black
        Me.LabelX4.Location = New System.Drawing.Point(70, 90)
        Me.LabelX4.Name = "LabelX4"
        Me.LabelX4.Size = New System.Drawing.Size(97, 19)
        Me.sttReg.SetSuperTooltip(Me.LabelX4, New DevComponents.DotNetBar.SuperTooltipInfo("User Email", "", "Enter your email address. Be sure to use the same one you use when you purchase." & _
                    "", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.LabelX4.TabIndex = 27
        Me.LabelX4.Text = "* User Email"
        Me.LabelX4.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX3
        '
        Me.LabelX3.AutoSize = True
        Me.LabelX3.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LabelX3.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX3.ForeColor = System.Drawing.Color.Black
        Me.LabelX3.Location = New System.Drawing.Point(85, 54)
        Me.LabelX3.Name = "LabelX3"
        Me.LabelX3.Size = New System.Drawing.Size(111, 19)
        Me.sttReg.SetSuperTooltip(Me.LabelX3, New DevComponents.DotNetBar.SuperTooltipInfo("User Company", "", "Optional - The name of your company if applicable.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.LabelX3.TabIndex = 25
        Me.LabelX3.Text = "User Company"
        Me.LabelX3.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'LabelX2
        '
        Me.LabelX2.AutoSize = True
        Me.LabelX2.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.LabelX2.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.LabelX2.ForeColor = System.Drawing.Color.Black
        Me.LabelX2.Location = New System.Drawing.Point(70, 18)
        Me.LabelX2.Name = "LabelX2"
        Me.LabelX2.Size = New System.Drawing.Size(99, 19)
        Me.sttReg.SetSuperTooltip(Me.LabelX2, New DevComponents.DotNetBar.SuperTooltipInfo("User Name", "", "Enter your name here.", Nothing, Nothing, DevComponents.DotNetBar.eTooltipColor.Lemon, True, False, New System.Drawing.Size(0, 0)))
        Me.LabelX2.TabIndex = 21
        Me.LabelX2.Text = "* User Name"
        Me.LabelX2.TextAlignment = System.Drawing.StringAlignment.Center
        '
        'sttReg
        '
        Me.sttReg.LicenseKey = "YOUR-DOTNETBAR-LICENSE-KEY"
        '
        'frmRegister
        '
        Me.AcceptButton = Me.btnContinue
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 14.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnExit1
        Me.ClientSize = New System.Drawing.Size(770, 467)
        Me.ControlBox = False
        Me.Controls.Add(Me.pnlRegister)
        Me.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmRegister"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "BrameTro Registration"
        Me.TopMost = True
        Me.pnlRegister.ResumeLayout(False)
        Me.GroupPanel1.ResumeLayout(False)
        Me.GroupPanel1.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnlRegister As DevComponents.DotNetBar.PanelEx
    Friend WithEvents btnContinue As DevComponents.DotNetBar.ButtonX
    Friend WithEvents sttReg As DevComponents.DotNetBar.SuperTooltip
    Friend WithEvents lblRegisterHead As DevComponents.DotNetBar.LabelX
    Friend WithEvents btnExit1 As DevComponents.DotNetBar.ButtonX
    Friend WithEvents btnBuy As DevComponents.DotNetBar.ButtonX
    Friend WithEvents lblEvalMsg As DevComponents.DotNetBar.LabelX
    Friend WithEvents lblEvalInstructions As DevComponents.DotNetBar.LabelX
    Friend WithEvents GroupPanel1 As DevComponents.DotNetBar.Controls.GroupPanel
    Friend WithEvents txtUserPhone As System.Windows.Forms.MaskedTextBox
    Friend WithEvents LabelX1 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX6 As DevComponents.DotNetBar.LabelX
    Friend WithEvents txtRegistrationCode As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtUserEmail As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtUserCompany As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents txtUserName As DevComponents.DotNetBar.Controls.TextBoxX
    Friend WithEvents LabelX5 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX4 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX3 As DevComponents.DotNetBar.LabelX
    Friend WithEvents LabelX2 As DevComponents.DotNetBar.LabelX
End Class
