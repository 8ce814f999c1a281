<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMain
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
        Me.components = New System.ComponentModel.Container()
        Me.cboComPort = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOpenPort = New System.Windows.Forms.Button()
        Me.cboBaudRate = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblComBits = New System.Windows.Forms.Label()
        Me.btnClosePort = New System.Windows.Forms.Button()
        Me.txtRx = New System.Windows.Forms.TextBox()
        Me.lblRx = New System.Windows.Forms.Label()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.txtTx = New System.Windows.Forms.TextBox()
        Me.lblTx = New System.Windows.Forms.Label()
        Me.btnTx = New System.Windows.Forms.Button()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.mnuCommands = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAPS = New System.Windows.Forms.ToolStripMenuItem()
        Me.mnuAPSDEDATARequest = New System.Windows.Forms.ToolStripMenuItem()
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.picDataReceived = New System.Windows.Forms.PictureBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.PicCRC = New System.Windows.Forms.PictureBox()
        Me.LblCRC = New System.Windows.Forms.Label()
        Me.DecodeBox = New System.Windows.Forms.RichTextBox()
        Me.MenuStrip1.SuspendLayout()
        CType(Me.picDataReceived, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.PicCRC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'cboComPort
        '
        Me.cboComPort.FormattingEnabled = True
        Me.cboComPort.Location = New System.Drawing.Point(12, 64)
        Me.cboComPort.Name = "cboComPort"
        Me.cboComPort.Size = New System.Drawing.Size(97, 21)
        Me.cboComPort.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(9, 47)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(26, 13)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Port"
        '
        'btnOpenPort
        '
        Me.btnOpenPort.Location = New System.Drawing.Point(255, 63)
        Me.btnOpenPort.Name = "btnOpenPort"
        Me.btnOpenPort.Size = New System.Drawing.Size(83, 20)
        Me.btnOpenPort.TabIndex = 2
        Me.btnOpenPort.Text = "Open Port"
        Me.btnOpenPort.UseVisualStyleBackColor = True
        '
        'cboBaudRate
        '
        Me.cboBaudRate.FormattingEnabled = True
        Me.cboBaudRate.Location = New System.Drawing.Point(135, 64)
        Me.cboBaudRate.Name = "cboBaudRate"
        Me.cboBaudRate.Size = New System.Drawing.Size(83, 21)
        Me.cboBaudRate.TabIndex = 3
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(132, 48)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(55, 13)
        Me.Label2.TabIndex = 4
        Me.Label2.Text = "BaudRate"
        '
        'lblComBits
        '
        Me.lblComBits.AutoSize = True
        Me.lblComBits.Location = New System.Drawing.Point(220, 67)
        Me.lblComBits.Name = "lblComBits"
        Me.lblComBits.Size = New System.Drawing.Size(27, 13)
        Me.lblComBits.TabIndex = 5
        Me.lblComBits.Text = "8N1"
        '
        'btnClosePort
        '
        Me.btnClosePort.Location = New System.Drawing.Point(357, 63)
        Me.btnClosePort.Name = "btnClosePort"
        Me.btnClosePort.Size = New System.Drawing.Size(83, 20)
        Me.btnClosePort.TabIndex = 6
        Me.btnClosePort.Text = "Close Port"
        Me.btnClosePort.UseVisualStyleBackColor = True
        '
        'txtRx
        '
        Me.txtRx.Location = New System.Drawing.Point(12, 200)
        Me.txtRx.Multiline = True
        Me.txtRx.Name = "txtRx"
        Me.txtRx.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtRx.Size = New System.Drawing.Size(428, 84)
        Me.txtRx.TabIndex = 7
        '
        'lblRx
        '
        Me.lblRx.AutoSize = True
        Me.lblRx.Location = New System.Drawing.Point(9, 184)
        Me.lblRx.Name = "lblRx"
        Me.lblRx.Size = New System.Drawing.Size(23, 13)
        Me.lblRx.TabIndex = 8
        Me.lblRx.Text = "Rx:"
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(12, 303)
        Me.btnClear.Name = "btnClear"
        Me.btnClear.Size = New System.Drawing.Size(83, 20)
        Me.btnClear.TabIndex = 11
        Me.btnClear.Text = "Clear"
        Me.btnClear.UseVisualStyleBackColor = True
        '
        'txtTx
        '
        Me.txtTx.Location = New System.Drawing.Point(12, 119)
        Me.txtTx.Name = "txtTx"
        Me.txtTx.Size = New System.Drawing.Size(586, 20)
        Me.txtTx.TabIndex = 12
        '
        'lblTx
        '
        Me.lblTx.AutoSize = True
        Me.lblTx.Location = New System.Drawing.Point(9, 103)
        Me.lblTx.Name = "lblTx"
        Me.lblTx.Size = New System.Drawing.Size(22, 13)
        Me.lblTx.TabIndex = 13
        Me.lblTx.Text = "Tx:"
        '
        'btnTx
        '
        Me.btnTx.Location = New System.Drawing.Point(12, 145)
        Me.btnTx.Name = "btnTx"
        Me.btnTx.Size = New System.Drawing.Size(83, 20)
        Me.btnTx.TabIndex = 14
        Me.btnTx.Text = "Send Tx"
        Me.btnTx.UseVisualStyleBackColor = True
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuCommands})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(836, 24)
        Me.MenuStrip1.TabIndex = 17
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        'mnuCommands
        '
        Me.mnuCommands.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAPS})
        Me.mnuCommands.Name = "mnuCommands"
        Me.mnuCommands.Size = New System.Drawing.Size(81, 20)
        Me.mnuCommands.Text = "Commands"
        '
        'mnuAPS
        '
        Me.mnuAPS.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.mnuAPSDEDATARequest})
        Me.mnuAPS.Name = "mnuAPS"
        Me.mnuAPS.Size = New System.Drawing.Size(186, 22)
        Me.mnuAPS.Text = "APS layer commands"
        '
        'mnuAPSDEDATARequest
        '
        Me.mnuAPSDEDATARequest.Name = "mnuAPSDEDATARequest"
        Me.mnuAPSDEDATARequest.Size = New System.Drawing.Size(190, 22)
        Me.mnuAPSDEDATARequest.Text = "APSDE-DATA.Request"
        '
        'Timer1
        '
        '
        'picDataReceived
        '
        Me.picDataReceived.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.picDataReceived.Location = New System.Drawing.Point(135, 303)
        Me.picDataReceived.Name = "picDataReceived"
        Me.picDataReceived.Size = New System.Drawing.Size(20, 20)
        Me.picDataReceived.TabIndex = 18
        Me.picDataReceived.TabStop = False
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(132, 287)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(79, 13)
        Me.Label4.TabIndex = 21
        Me.Label4.Text = "Data Received"
        '
        'PicCRC
        '
        Me.PicCRC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.PicCRC.Location = New System.Drawing.Point(255, 303)
        Me.PicCRC.Name = "PicCRC"
        Me.PicCRC.Size = New System.Drawing.Size(20, 20)
        Me.PicCRC.TabIndex = 22
        Me.PicCRC.TabStop = False
        '
        'LblCRC
        '
        Me.LblCRC.AutoSize = True
        Me.LblCRC.Location = New System.Drawing.Point(252, 287)
        Me.LblCRC.Name = "LblCRC"
        Me.LblCRC.Size = New System.Drawing.Size(47, 13)
        Me.LblCRC.TabIndex = 23
        Me.LblCRC.Text = "CRC OK"
        '
        'DecodeBox
        '
        Me.DecodeBox.Location = New System.Drawing.Point(502, 186)
        Me.DecodeBox.Name = "DecodeBox"
        Me.DecodeBox.Size = New System.Drawing.Size(322, 212)
        Me.DecodeBox.TabIndex = 25
        Me.DecodeBox.Text = ""
        '
        'frmMain
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(836, 401)
        Me.Controls.Add(Me.DecodeBox)
        Me.Controls.Add(Me.LblCRC)
        Me.Controls.Add(Me.PicCRC)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.picDataReceived)
        Me.Controls.Add(Me.btnTx)
        Me.Controls.Add(Me.lblTx)
        Me.Controls.Add(Me.txtTx)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.lblRx)
        Me.Controls.Add(Me.txtRx)
        Me.Controls.Add(Me.btnClosePort)
        Me.Controls.Add(Me.lblComBits)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.cboBaudRate)
        Me.Controls.Add(Me.btnOpenPort)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cboComPort)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "frmMain"
        Me.Text = "GatewayRX"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        CType(Me.picDataReceived, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.PicCRC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents cboComPort As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnOpenPort As System.Windows.Forms.Button
    Friend WithEvents cboBaudRate As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblComBits As System.Windows.Forms.Label
    Friend WithEvents btnClosePort As System.Windows.Forms.Button
    Friend WithEvents txtRx As System.Windows.Forms.TextBox
    Friend WithEvents lblRx As System.Windows.Forms.Label
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents txtTx As System.Windows.Forms.TextBox
    Friend WithEvents lblTx As System.Windows.Forms.Label
    Friend WithEvents btnTx As System.Windows.Forms.Button
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents mnuCommands As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAPS As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents mnuAPSDEDATARequest As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents picDataReceived As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents PicCRC As System.Windows.Forms.PictureBox
    Friend WithEvents LblCRC As System.Windows.Forms.Label
    Friend WithEvents DecodeBox As System.Windows.Forms.RichTextBox

End Class
