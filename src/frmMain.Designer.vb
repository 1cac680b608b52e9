<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmMain))
        Me.LB = New System.Windows.Forms.ListBox
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.BtnOpen = New System.Windows.Forms.Button
        Me.BtnClose = New System.Windows.Forms.Button
        Me.lblBaudRate = New System.Windows.Forms.Label
        Me.lblComport = New System.Windows.Forms.Label
        Me.CmbBaudRate = New System.Windows.Forms.ComboBox
        Me.CmbComPort = New System.Windows.Forms.ComboBox
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.maskedTextBox1 = New System.Windows.Forms.MaskedTextBox
        Me.BtnConnect = New System.Windows.Forms.Button
        Me.BtnDisconnect = New System.Windows.Forms.Button
        Me.txtPortNo = New System.Windows.Forms.TextBox
        Me.lblPortNo = New System.Windows.Forms.Label
        Me.lblIP = New System.Windows.Forms.Label
        Me.txtChar = New System.Windows.Forms.TextBox
        Me.cmbCommand = New System.Windows.Forms.ComboBox
        Me.lblChoose = New System.Windows.Forms.GroupBox
        Me.CmbDigits = New System.Windows.Forms.ComboBox
        Me.lblDigits = New System.Windows.Forms.Label
        Me.lblRType = New System.Windows.Forms.Label
        Me.CmbRType = New System.Windows.Forms.ComboBox
        Me.txtMsg = New System.Windows.Forms.TextBox
        Me.lblAddress = New System.Windows.Forms.Label
        Me.lblCommand = New System.Windows.Forms.Label
        Me.CmbAddress = New System.Windows.Forms.ComboBox
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.MenuLang = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuEng = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuCHT = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.GroupBox1 = New System.Windows.Forms.GroupBox
        Me.lblAddress2 = New System.Windows.Forms.Label
        Me.lblHint = New System.Windows.Forms.Label
        Me.BtnClear = New System.Windows.Forms.Button
        Me.BtnSend = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.lblChoose.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'LB
        '
        Me.LB.BackColor = System.Drawing.SystemColors.ControlText
        Me.LB.Dock = System.Windows.Forms.DockStyle.Top
        Me.LB.ForeColor = System.Drawing.Color.Aqua
        Me.LB.FormattingEnabled = True
        Me.LB.ItemHeight = 12
        Me.LB.Location = New System.Drawing.Point(0, 24)
        Me.LB.Name = "LB"
        Me.LB.Size = New System.Drawing.Size(773, 400)
        Me.LB.TabIndex = 0
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Location = New System.Drawing.Point(12, 439)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(361, 146)
        Me.TabControl1.TabIndex = 1
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.BackgroundImage = My.Resources.Resources.melvolio2
        Me.TabPage1.Controls.Add(Me.BtnOpen)
        Me.TabPage1.Controls.Add(Me.BtnClose)
        Me.TabPage1.Controls.Add(Me.lblBaudRate)
        Me.TabPage1.Controls.Add(Me.lblComport)
        Me.TabPage1.Controls.Add(Me.CmbBaudRate)
        Me.TabPage1.Controls.Add(Me.CmbComPort)
        Me.TabPage1.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TabPage1.ForeColor = System.Drawing.Color.Blue
        Me.TabPage1.Location = New System.Drawing.Point(4, 21)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(353, 121)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "Comport"
        '
        'BtnOpen
        '
        Me.BtnOpen.Location = New System.Drawing.Point(103, 78)
        Me.BtnOpen.Name = "BtnOpen"
        Me.BtnOpen.Size = New System.Drawing.Size(88, 30)
        Me.BtnOpen.TabIndex = 6
        Me.BtnOpen.Text = "Open"
        Me.BtnOpen.UseVisualStyleBackColor = True
        '
        'BtnClose
        '
        Me.BtnClose.Location = New System.Drawing.Point(197, 78)
        Me.BtnClose.Name = "BtnClose"
        Me.BtnClose.Size = New System.Drawing.Size(88, 30)
        Me.BtnClose.TabIndex = 7
        Me.BtnClose.Text = "Close"
        Me.BtnClose.UseVisualStyleBackColor = True
        '
        'lblBaudRate
        '
        Me.lblBaudRate.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblBaudRate.AutoSize = True
        Me.lblBaudRate.Location = New System.Drawing.Point(62, 50)
        Me.lblBaudRate.Name = "lblBaudRate"
        Me.lblBaudRate.Size = New System.Drawing.Size(63, 12)
        Me.lblBaudRate.TabIndex = 5
        Me.lblBaudRate.Text = "Baud Rate"
        Me.lblBaudRate.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblComport
        '
        Me.lblComport.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblComport.AutoSize = True
        Me.lblComport.ForeColor = System.Drawing.Color.Blue
        Me.lblComport.Location = New System.Drawing.Point(62, 19)
        Me.lblComport.Name = "lblComport"
        Me.lblComport.Size = New System.Drawing.Size(78, 12)
        Me.lblComport.TabIndex = 4
        Me.lblComport.Text = "Comport No."
        Me.lblComport.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmbBaudRate
        '
        Me.CmbBaudRate.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.CmbBaudRate.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbBaudRate.FormattingEnabled = True
        Me.CmbBaudRate.Location = New System.Drawing.Point(146, 42)
        Me.CmbBaudRate.Name = "CmbBaudRate"
        Me.CmbBaudRate.Size = New System.Drawing.Size(121, 20)
        Me.CmbBaudRate.TabIndex = 3
        '
        'CmbComPort
        '
        Me.CmbComPort.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.CmbComPort.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbComPort.FormattingEnabled = True
        Me.CmbComPort.Location = New System.Drawing.Point(146, 16)
        Me.CmbComPort.Name = "CmbComPort"
        Me.CmbComPort.Size = New System.Drawing.Size(121, 20)
        Me.CmbComPort.TabIndex = 0
        '
        'TabPage2
        '
        Me.TabPage2.BackgroundImage = My.Resources.Resources.melvolio2
        Me.TabPage2.Controls.Add(Me.maskedTextBox1)
        Me.TabPage2.Controls.Add(Me.BtnConnect)
        Me.TabPage2.Controls.Add(Me.BtnDisconnect)
        Me.TabPage2.Controls.Add(Me.txtPortNo)
        Me.TabPage2.Controls.Add(Me.lblPortNo)
        Me.TabPage2.Controls.Add(Me.lblIP)
        Me.TabPage2.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.TabPage2.ForeColor = System.Drawing.Color.Blue
        Me.TabPage2.Location = New System.Drawing.Point(4, 21)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(353, 121)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TCP/IP"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'maskedTextBox1
        '
        Me.maskedTextBox1.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.maskedTextBox1.Location = New System.Drawing.Point(156, 16)
        Me.maskedTextBox1.Margin = New System.Windows.Forms.Padding(1, 3, 3, 3)
        Me.maskedTextBox1.Mask = "099.099.099.099"
        Me.maskedTextBox1.Name = "maskedTextBox1"
        Me.maskedTextBox1.Size = New System.Drawing.Size(137, 22)
        Me.maskedTextBox1.TabIndex = 10
        '
        'BtnConnect
        '
        Me.BtnConnect.Location = New System.Drawing.Point(109, 82)
        Me.BtnConnect.Name = "BtnConnect"
        Me.BtnConnect.Size = New System.Drawing.Size(87, 30)
        Me.BtnConnect.TabIndex = 8
        Me.BtnConnect.Text = "Connect"
        Me.BtnConnect.UseVisualStyleBackColor = True
        '
        'BtnDisconnect
        '
        Me.BtnDisconnect.Location = New System.Drawing.Point(202, 82)
        Me.BtnDisconnect.Name = "BtnDisconnect"
        Me.BtnDisconnect.Size = New System.Drawing.Size(91, 30)
        Me.BtnDisconnect.TabIndex = 9
        Me.BtnDisconnect.Text = "Disconnect"
        Me.BtnDisconnect.UseVisualStyleBackColor = True
        '
        'txtPortNo
        '
        Me.txtPortNo.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtPortNo.Location = New System.Drawing.Point(156, 44)
        Me.txtPortNo.Name = "txtPortNo"
        Me.txtPortNo.Size = New System.Drawing.Size(116, 22)
        Me.txtPortNo.TabIndex = 4
        '
        'lblPortNo
        '
        Me.lblPortNo.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblPortNo.AutoSize = True
        Me.lblPortNo.Location = New System.Drawing.Point(80, 54)
        Me.lblPortNo.Name = "lblPortNo"
        Me.lblPortNo.Size = New System.Drawing.Size(52, 12)
        Me.lblPortNo.TabIndex = 3
        Me.lblPortNo.Text = "Port No."
        Me.lblPortNo.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblIP
        '
        Me.lblIP.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblIP.AutoSize = True
        Me.lblIP.Location = New System.Drawing.Point(67, 21)
        Me.lblIP.Name = "lblIP"
        Me.lblIP.Size = New System.Drawing.Size(65, 12)
        Me.lblIP.TabIndex = 2
        Me.lblIP.Text = "IP Address"
        Me.lblIP.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'txtChar
        '
        Me.txtChar.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtChar.Location = New System.Drawing.Point(415, 598)
        Me.txtChar.Name = "txtChar"
        Me.txtChar.Size = New System.Drawing.Size(264, 22)
        Me.txtChar.TabIndex = 2
        Me.txtChar.Visible = False
        '
        'cmbCommand
        '
        Me.cmbCommand.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.cmbCommand.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbCommand.FormattingEnabled = True
        Me.cmbCommand.Location = New System.Drawing.Point(123, 71)
        Me.cmbCommand.Name = "cmbCommand"
        Me.cmbCommand.Size = New System.Drawing.Size(238, 20)
        Me.cmbCommand.TabIndex = 4
        '
        'lblChoose
        '
        Me.lblChoose.BackgroundImage = CType(resources.GetObject("lblChoose.BackgroundImage"), System.Drawing.Image)
        Me.lblChoose.Controls.Add(Me.CmbDigits)
        Me.lblChoose.Controls.Add(Me.lblDigits)
        Me.lblChoose.Controls.Add(Me.lblRType)
        Me.lblChoose.Controls.Add(Me.CmbRType)
        Me.lblChoose.Controls.Add(Me.txtMsg)
        Me.lblChoose.Controls.Add(Me.lblAddress)
        Me.lblChoose.Controls.Add(Me.lblCommand)
        Me.lblChoose.Controls.Add(Me.cmbCommand)
        Me.lblChoose.Enabled = False
        Me.lblChoose.Location = New System.Drawing.Point(468, 626)
        Me.lblChoose.Name = "lblChoose"
        Me.lblChoose.Size = New System.Drawing.Size(403, 159)
        Me.lblChoose.TabIndex = 5
        Me.lblChoose.TabStop = False
        Me.lblChoose.Text = "Choose Command "
        Me.lblChoose.Visible = False
        '
        'CmbDigits
        '
        Me.CmbDigits.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.CmbDigits.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbDigits.FormattingEnabled = True
        Me.CmbDigits.Location = New System.Drawing.Point(294, 21)
        Me.CmbDigits.Name = "CmbDigits"
        Me.CmbDigits.Size = New System.Drawing.Size(67, 20)
        Me.CmbDigits.TabIndex = 15
        '
        'lblDigits
        '
        Me.lblDigits.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblDigits.AutoSize = True
        Me.lblDigits.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblDigits.Location = New System.Drawing.Point(233, 24)
        Me.lblDigits.Name = "lblDigits"
        Me.lblDigits.Size = New System.Drawing.Size(38, 12)
        Me.lblDigits.TabIndex = 14
        Me.lblDigits.Text = "Digits"
        Me.lblDigits.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblRType
        '
        Me.lblRType.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblRType.AutoSize = True
        Me.lblRType.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblRType.Location = New System.Drawing.Point(21, 24)
        Me.lblRType.Name = "lblRType"
        Me.lblRType.Size = New System.Drawing.Size(76, 12)
        Me.lblRType.TabIndex = 13
        Me.lblRType.Text = "Reader Type"
        Me.lblRType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmbRType
        '
        Me.CmbRType.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.CmbRType.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbRType.FormattingEnabled = True
        Me.CmbRType.Location = New System.Drawing.Point(123, 21)
        Me.CmbRType.Name = "CmbRType"
        Me.CmbRType.Size = New System.Drawing.Size(121, 20)
        Me.CmbRType.TabIndex = 12
        '
        'txtMsg
        '
        Me.txtMsg.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.txtMsg.Font = New System.Drawing.Font("新細明體", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.txtMsg.Location = New System.Drawing.Point(27, 99)
        Me.txtMsg.Multiline = True
        Me.txtMsg.Name = "txtMsg"
        Me.txtMsg.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtMsg.Size = New System.Drawing.Size(380, 41)
        Me.txtMsg.TabIndex = 11
        '
        'lblAddress
        '
        Me.lblAddress.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAddress.AutoSize = True
        Me.lblAddress.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblAddress.Location = New System.Drawing.Point(36, 50)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(49, 12)
        Me.lblAddress.TabIndex = 10
        Me.lblAddress.Text = "Address"
        Me.lblAddress.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblCommand
        '
        Me.lblCommand.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblCommand.AutoSize = True
        Me.lblCommand.BackColor = System.Drawing.SystemColors.GradientInactiveCaption
        Me.lblCommand.Location = New System.Drawing.Point(36, 74)
        Me.lblCommand.Name = "lblCommand"
        Me.lblCommand.Size = New System.Drawing.Size(61, 12)
        Me.lblCommand.TabIndex = 6
        Me.lblCommand.Text = "Command"
        Me.lblCommand.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'CmbAddress
        '
        Me.CmbAddress.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.CmbAddress.FormattingEnabled = True
        Me.CmbAddress.Location = New System.Drawing.Point(141, 42)
        Me.CmbAddress.Name = "CmbAddress"
        Me.CmbAddress.Size = New System.Drawing.Size(157, 20)
        Me.CmbAddress.TabIndex = 9
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuLang})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(773, 24)
        Me.MenuStrip1.TabIndex = 6
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'MenuLang
        '
        Me.MenuLang.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.MenuEng, Me.MenuCHT})
        Me.MenuLang.Name = "MenuLang"
        Me.MenuLang.Size = New System.Drawing.Size(63, 20)
        Me.MenuLang.Text = "Language"
        '
        'MenuEng
        '
        Me.MenuEng.CheckOnClick = True
        Me.MenuEng.Name = "MenuEng"
        Me.MenuEng.Size = New System.Drawing.Size(118, 22)
        Me.MenuEng.Text = "English"
        '
        'MenuCHT
        '
        Me.MenuCHT.CheckOnClick = True
        Me.MenuCHT.Name = "MenuCHT"
        Me.MenuCHT.Size = New System.Drawing.Size(118, 22)
        Me.MenuCHT.Text = "繁體中文"
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'GroupBox1
        '
        Me.GroupBox1.BackColor = System.Drawing.Color.Transparent
        Me.GroupBox1.BackgroundImage = My.Resources.Resources.melvolio2
        Me.GroupBox1.Controls.Add(Me.lblAddress2)
        Me.GroupBox1.Controls.Add(Me.lblHint)
        Me.GroupBox1.Controls.Add(Me.BtnClear)
        Me.GroupBox1.Controls.Add(Me.BtnSend)
        Me.GroupBox1.Controls.Add(Me.CmbAddress)
        Me.GroupBox1.ForeColor = System.Drawing.SystemColors.ControlText
        Me.GroupBox1.Location = New System.Drawing.Point(393, 460)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(368, 125)
        Me.GroupBox1.TabIndex = 8
        Me.GroupBox1.TabStop = False
        '
        'lblAddress2
        '
        Me.lblAddress2.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.lblAddress2.AutoSize = True
        Me.lblAddress2.BackColor = System.Drawing.Color.Transparent
        Me.lblAddress2.ForeColor = System.Drawing.Color.Blue
        Me.lblAddress2.Location = New System.Drawing.Point(55, 42)
        Me.lblAddress2.Name = "lblAddress2"
        Me.lblAddress2.Size = New System.Drawing.Size(49, 12)
        Me.lblAddress2.TabIndex = 13
        Me.lblAddress2.Text = "Address"
        Me.lblAddress2.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'lblHint
        '
        Me.lblHint.AutoSize = True
        Me.lblHint.BackColor = System.Drawing.Color.Transparent
        Me.lblHint.ForeColor = System.Drawing.Color.Blue
        Me.lblHint.Location = New System.Drawing.Point(55, 16)
        Me.lblHint.Name = "lblHint"
        Me.lblHint.Size = New System.Drawing.Size(0, 12)
        Me.lblHint.TabIndex = 12
        '
        'BtnClear
        '
        Me.BtnClear.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.BtnClear.ForeColor = System.Drawing.Color.Blue
        Me.BtnClear.Location = New System.Drawing.Point(212, 78)
        Me.BtnClear.Name = "BtnClear"
        Me.BtnClear.Size = New System.Drawing.Size(99, 30)
        Me.BtnClear.TabIndex = 11
        Me.BtnClear.Text = "Clear"
        Me.BtnClear.UseVisualStyleBackColor = False
        '
        'BtnSend
        '
        Me.BtnSend.BackColor = System.Drawing.SystemColors.InactiveCaptionText
        Me.BtnSend.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.BtnSend.ForeColor = System.Drawing.Color.Blue
        Me.BtnSend.Location = New System.Drawing.Point(93, 78)
        Me.BtnSend.Name = "BtnSend"
        Me.BtnSend.Size = New System.Drawing.Size(99, 30)
        Me.BtnSend.TabIndex = 10
        Me.BtnSend.Text = "Send"
        Me.BtnSend.UseVisualStyleBackColor = False
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackgroundImage = CType(resources.GetObject("$this.BackgroundImage"), System.Drawing.Image)
        Me.ClientSize = New System.Drawing.Size(773, 633)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.lblChoose)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LB)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Controls.Add(Me.txtChar)
        Me.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.ForeColor = System.Drawing.Color.Blue
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.MaximizeBox = False
        Me.Name = "frmMain"
        Me.Text = "Melvolio Change Address"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage2.PerformLayout()
        Me.lblChoose.ResumeLayout(False)
        Me.lblChoose.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents LB As System.Windows.Forms.ListBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblBaudRate As System.Windows.Forms.Label
    Friend WithEvents lblComport As System.Windows.Forms.Label
    Friend WithEvents CmbBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents CmbComPort As System.Windows.Forms.ComboBox
    Friend WithEvents txtPortNo As System.Windows.Forms.TextBox
    Friend WithEvents lblPortNo As System.Windows.Forms.Label
    Friend WithEvents lblIP As System.Windows.Forms.Label
    Friend WithEvents BtnOpen As System.Windows.Forms.Button
    Friend WithEvents BtnClose As System.Windows.Forms.Button
    Friend WithEvents BtnConnect As System.Windows.Forms.Button
    Friend WithEvents BtnDisconnect As System.Windows.Forms.Button
    Friend WithEvents txtChar As System.Windows.Forms.TextBox
    Friend WithEvents cmbCommand As System.Windows.Forms.ComboBox
    Friend WithEvents lblChoose As System.Windows.Forms.GroupBox
    Friend WithEvents lblCommand As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents CmbAddress As System.Windows.Forms.ComboBox
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents MenuLang As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuEng As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MenuCHT As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents txtMsg As System.Windows.Forms.TextBox
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Private WithEvents maskedTextBox1 As System.Windows.Forms.MaskedTextBox
    Friend WithEvents lblRType As System.Windows.Forms.Label
    Friend WithEvents CmbRType As System.Windows.Forms.ComboBox
    Friend WithEvents CmbDigits As System.Windows.Forms.ComboBox
    Friend WithEvents lblDigits As System.Windows.Forms.Label
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents BtnClear As System.Windows.Forms.Button
    Friend WithEvents BtnSend As System.Windows.Forms.Button
    Friend WithEvents lblHint As System.Windows.Forms.Label
    Friend WithEvents lblAddress2 As System.Windows.Forms.Label

End Class
