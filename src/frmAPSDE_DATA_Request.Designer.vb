<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAPSDE_DATA_Request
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
        Me.lblDstAddrMode = New System.Windows.Forms.Label()
        Me.txtDstAddrMode = New System.Windows.Forms.TextBox()
        Me.lblDstAddress = New System.Windows.Forms.Label()
        Me.txtDstAddress = New System.Windows.Forms.TextBox()
        Me.lblDstEndpoint = New System.Windows.Forms.Label()
        Me.txtDstEndpoint = New System.Windows.Forms.TextBox()
        Me.lblProfileId = New System.Windows.Forms.Label()
        Me.txtProfileId = New System.Windows.Forms.TextBox()
        Me.lblClusterId = New System.Windows.Forms.Label()
        Me.txtClusterId = New System.Windows.Forms.TextBox()
        Me.lblSrcEndpoint = New System.Windows.Forms.Label()
        Me.txtSrcEndpoint = New System.Windows.Forms.TextBox()
        Me.txtAsduLength = New System.Windows.Forms.TextBox()
        Me.lblAsduLength = New System.Windows.Forms.Label()
        Me.txtAsdu = New System.Windows.Forms.TextBox()
        Me.lblAsdu = New System.Windows.Forms.Label()
        Me.txtTxOptions = New System.Windows.Forms.TextBox()
        Me.lblTxOptions = New System.Windows.Forms.Label()
        Me.txtRadiusCounter = New System.Windows.Forms.TextBox()
        Me.lblRadiusCounter = New System.Windows.Forms.Label()
        Me.txtAPSDEDATARequest = New System.Windows.Forms.TextBox()
        Me.lblAPSDEDATARequest = New System.Windows.Forms.Label()
        Me.ShapeContainer1 = New Microsoft.VisualBasic.PowerPacks.ShapeContainer()
        Me.LineShape1 = New Microsoft.VisualBasic.PowerPacks.LineShape()
        Me.btnContinue = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblDstAddrMode
        '
        Me.lblDstAddrMode.AutoSize = True
        Me.lblDstAddrMode.Location = New System.Drawing.Point(19, 15)
        Me.lblDstAddrMode.Name = "lblDstAddrMode"
        Me.lblDstAddrMode.Size = New System.Drawing.Size(75, 13)
        Me.lblDstAddrMode.TabIndex = 10
        Me.lblDstAddrMode.Text = "DstAddrMode:"
        '
        'txtDstAddrMode
        '
        Me.txtDstAddrMode.Location = New System.Drawing.Point(100, 12)
        Me.txtDstAddrMode.Name = "txtDstAddrMode"
        Me.txtDstAddrMode.Size = New System.Drawing.Size(120, 20)
        Me.txtDstAddrMode.TabIndex = 0
        Me.txtDstAddrMode.Text = "0x02"
        '
        'lblDstAddress
        '
        Me.lblDstAddress.AutoSize = True
        Me.lblDstAddress.Location = New System.Drawing.Point(20, 41)
        Me.lblDstAddress.Name = "lblDstAddress"
        Me.lblDstAddress.Size = New System.Drawing.Size(64, 13)
        Me.lblDstAddress.TabIndex = 11
        Me.lblDstAddress.Text = "DstAddress:"
        '
        'txtDstAddress
        '
        Me.txtDstAddress.Location = New System.Drawing.Point(100, 38)
        Me.txtDstAddress.Name = "txtDstAddress"
        Me.txtDstAddress.Size = New System.Drawing.Size(120, 20)
        Me.txtDstAddress.TabIndex = 1
        Me.txtDstAddress.Text = "0x000000000000796f"
        '
        'lblDstEndpoint
        '
        Me.lblDstEndpoint.AutoSize = True
        Me.lblDstEndpoint.Location = New System.Drawing.Point(20, 67)
        Me.lblDstEndpoint.Name = "lblDstEndpoint"
        Me.lblDstEndpoint.Size = New System.Drawing.Size(68, 13)
        Me.lblDstEndpoint.TabIndex = 12
        Me.lblDstEndpoint.Text = "DstEndpoint:"
        '
        'txtDstEndpoint
        '
        Me.txtDstEndpoint.Location = New System.Drawing.Point(100, 64)
        Me.txtDstEndpoint.Name = "txtDstEndpoint"
        Me.txtDstEndpoint.Size = New System.Drawing.Size(120, 20)
        Me.txtDstEndpoint.TabIndex = 2
        Me.txtDstEndpoint.Text = "0x08"
        '
        'lblProfileId
        '
        Me.lblProfileId.AutoSize = True
        Me.lblProfileId.Location = New System.Drawing.Point(20, 93)
        Me.lblProfileId.Name = "lblProfileId"
        Me.lblProfileId.Size = New System.Drawing.Size(48, 13)
        Me.lblProfileId.TabIndex = 13
        Me.lblProfileId.Text = "ProfileId:"
        '
        'txtProfileId
        '
        Me.txtProfileId.Location = New System.Drawing.Point(100, 90)
        Me.txtProfileId.Name = "txtProfileId"
        Me.txtProfileId.Size = New System.Drawing.Size(120, 20)
        Me.txtProfileId.TabIndex = 3
        Me.txtProfileId.Text = "0x0104"
        '
        'lblClusterId
        '
        Me.lblClusterId.AutoSize = True
        Me.lblClusterId.Location = New System.Drawing.Point(20, 119)
        Me.lblClusterId.Name = "lblClusterId"
        Me.lblClusterId.Size = New System.Drawing.Size(61, 13)
        Me.lblClusterId.TabIndex = 14
        Me.lblClusterId.Text = "lblClusterId:"
        '
        'txtClusterId
        '
        Me.txtClusterId.Location = New System.Drawing.Point(100, 116)
        Me.txtClusterId.Name = "txtClusterId"
        Me.txtClusterId.Size = New System.Drawing.Size(120, 20)
        Me.txtClusterId.TabIndex = 4
        Me.txtClusterId.Text = "0x0006"
        '
        'lblSrcEndpoint
        '
        Me.lblSrcEndpoint.AutoSize = True
        Me.lblSrcEndpoint.Location = New System.Drawing.Point(20, 145)
        Me.lblSrcEndpoint.Name = "lblSrcEndpoint"
        Me.lblSrcEndpoint.Size = New System.Drawing.Size(68, 13)
        Me.lblSrcEndpoint.TabIndex = 15
        Me.lblSrcEndpoint.Text = "SrcEndpoint:"
        '
        'txtSrcEndpoint
        '
        Me.txtSrcEndpoint.Location = New System.Drawing.Point(100, 142)
        Me.txtSrcEndpoint.Name = "txtSrcEndpoint"
        Me.txtSrcEndpoint.Size = New System.Drawing.Size(120, 20)
        Me.txtSrcEndpoint.TabIndex = 5
        Me.txtSrcEndpoint.Text = "0x08"
        '
        'txtAsduLength
        '
        Me.txtAsduLength.Location = New System.Drawing.Point(100, 168)
        Me.txtAsduLength.Name = "txtAsduLength"
        Me.txtAsduLength.Size = New System.Drawing.Size(120, 20)
        Me.txtAsduLength.TabIndex = 6
        Me.txtAsduLength.Text = "0x03"
        '
        'lblAsduLength
        '
        Me.lblAsduLength.AutoSize = True
        Me.lblAsduLength.Location = New System.Drawing.Point(20, 171)
        Me.lblAsduLength.Name = "lblAsduLength"
        Me.lblAsduLength.Size = New System.Drawing.Size(67, 13)
        Me.lblAsduLength.TabIndex = 16
        Me.lblAsduLength.Text = "AsduLength:"
        '
        'txtAsdu
        '
        Me.txtAsdu.Location = New System.Drawing.Point(100, 194)
        Me.txtAsdu.Name = "txtAsdu"
        Me.txtAsdu.Size = New System.Drawing.Size(120, 20)
        Me.txtAsdu.TabIndex = 7
        Me.txtAsdu.Text = "0x024811"
        '
        'lblAsdu
        '
        Me.lblAsdu.AutoSize = True
        Me.lblAsdu.Location = New System.Drawing.Point(20, 197)
        Me.lblAsdu.Name = "lblAsdu"
        Me.lblAsdu.Size = New System.Drawing.Size(34, 13)
        Me.lblAsdu.TabIndex = 17
        Me.lblAsdu.Text = "Asdu:"
        '
        'txtTxOptions
        '
        Me.txtTxOptions.Location = New System.Drawing.Point(100, 220)
        Me.txtTxOptions.Name = "txtTxOptions"
        Me.txtTxOptions.Size = New System.Drawing.Size(120, 20)
        Me.txtTxOptions.TabIndex = 8
        Me.txtTxOptions.Text = "0x00"
        '
        'lblTxOptions
        '
        Me.lblTxOptions.AutoSize = True
        Me.lblTxOptions.Location = New System.Drawing.Point(20, 223)
        Me.lblTxOptions.Name = "lblTxOptions"
        Me.lblTxOptions.Size = New System.Drawing.Size(58, 13)
        Me.lblTxOptions.TabIndex = 18
        Me.lblTxOptions.Text = "TxOptions:"
        '
        'txtRadiusCounter
        '
        Me.txtRadiusCounter.Location = New System.Drawing.Point(100, 246)
        Me.txtRadiusCounter.Name = "txtRadiusCounter"
        Me.txtRadiusCounter.Size = New System.Drawing.Size(120, 20)
        Me.txtRadiusCounter.TabIndex = 9
        Me.txtRadiusCounter.Text = "0x0a"
        '
        'lblRadiusCounter
        '
        Me.lblRadiusCounter.AutoSize = True
        Me.lblRadiusCounter.Location = New System.Drawing.Point(20, 249)
        Me.lblRadiusCounter.Name = "lblRadiusCounter"
        Me.lblRadiusCounter.Size = New System.Drawing.Size(80, 13)
        Me.lblRadiusCounter.TabIndex = 19
        Me.lblRadiusCounter.Text = "RadiusCounter:"
        '
        'txtAPSDEDATARequest
        '
        Me.txtAPSDEDATARequest.Location = New System.Drawing.Point(23, 306)
        Me.txtAPSDEDATARequest.Name = "txtAPSDEDATARequest"
        Me.txtAPSDEDATARequest.Size = New System.Drawing.Size(585, 20)
        Me.txtAPSDEDATARequest.TabIndex = 20
        '
        'lblAPSDEDATARequest
        '
        Me.lblAPSDEDATARequest.AutoSize = True
        Me.lblAPSDEDATARequest.Location = New System.Drawing.Point(20, 290)
        Me.lblAPSDEDATARequest.Name = "lblAPSDEDATARequest"
        Me.lblAPSDEDATARequest.Size = New System.Drawing.Size(118, 13)
        Me.lblAPSDEDATARequest.TabIndex = 21
        Me.lblAPSDEDATARequest.Text = "APSDE.DATA.Request"
        '
        'ShapeContainer1
        '
        Me.ShapeContainer1.Location = New System.Drawing.Point(0, 0)
        Me.ShapeContainer1.Margin = New System.Windows.Forms.Padding(0)
        Me.ShapeContainer1.Name = "ShapeContainer1"
        Me.ShapeContainer1.Shapes.AddRange(New Microsoft.VisualBasic.PowerPacks.Shape() {Me.LineShape1})
        Me.ShapeContainer1.Size = New System.Drawing.Size(621, 394)
        Me.ShapeContainer1.TabIndex = 22
        Me.ShapeContainer1.TabStop = False
        '
        'LineShape1
        '
        Me.LineShape1.Name = "LineShape1"
        Me.LineShape1.X1 = 4
        Me.LineShape1.X2 = 609
        Me.LineShape1.Y1 = 282
        Me.LineShape1.Y2 = 282
        '
        'btnContinue
        '
        Me.btnContinue.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnContinue.ForeColor = System.Drawing.Color.Green
        Me.btnContinue.Location = New System.Drawing.Point(534, 340)
        Me.btnContinue.Name = "btnContinue"
        Me.btnContinue.Size = New System.Drawing.Size(74, 30)
        Me.btnContinue.TabIndex = 23
        Me.btnContinue.Text = "Continue"
        Me.btnContinue.UseVisualStyleBackColor = True
        '
        'btnCancel
        '
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btnCancel.ForeColor = System.Drawing.Color.Green
        Me.btnCancel.Location = New System.Drawing.Point(453, 340)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(66, 29)
        Me.btnCancel.TabIndex = 24
        Me.btnCancel.Text = "Cancel"
        Me.btnCancel.UseVisualStyleBackColor = True
        '
        'frmAPSDE_DATA_Request
        '
        Me.AcceptButton = Me.btnContinue
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btnCancel
        Me.ClientSize = New System.Drawing.Size(621, 394)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnContinue)
        Me.Controls.Add(Me.lblAPSDEDATARequest)
        Me.Controls.Add(Me.txtAPSDEDATARequest)
        Me.Controls.Add(Me.lblRadiusCounter)
        Me.Controls.Add(Me.txtRadiusCounter)
        Me.Controls.Add(Me.lblTxOptions)
        Me.Controls.Add(Me.txtTxOptions)
        Me.Controls.Add(Me.lblAsdu)
        Me.Controls.Add(Me.txtAsdu)
        Me.Controls.Add(Me.lblAsduLength)
        Me.Controls.Add(Me.txtAsduLength)
        Me.Controls.Add(Me.txtSrcEndpoint)
        Me.Controls.Add(Me.lblSrcEndpoint)
        Me.Controls.Add(Me.txtClusterId)
        Me.Controls.Add(Me.lblClusterId)
        Me.Controls.Add(Me.txtProfileId)
        Me.Controls.Add(Me.lblProfileId)
        Me.Controls.Add(Me.txtDstEndpoint)
        Me.Controls.Add(Me.lblDstEndpoint)
        Me.Controls.Add(Me.txtDstAddress)
        Me.Controls.Add(Me.lblDstAddress)
        Me.Controls.Add(Me.txtDstAddrMode)
        Me.Controls.Add(Me.lblDstAddrMode)
        Me.Controls.Add(Me.ShapeContainer1)
        Me.Name = "frmAPSDE_DATA_Request"
        Me.Text = "APSDE_DATA.Request"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblDstAddrMode As System.Windows.Forms.Label
    Friend WithEvents txtDstAddrMode As System.Windows.Forms.TextBox
    Friend WithEvents lblDstAddress As System.Windows.Forms.Label
    Friend WithEvents txtDstAddress As System.Windows.Forms.TextBox
    Friend WithEvents lblDstEndpoint As System.Windows.Forms.Label
    Friend WithEvents txtDstEndpoint As System.Windows.Forms.TextBox
    Friend WithEvents lblProfileId As System.Windows.Forms.Label
    Friend WithEvents txtProfileId As System.Windows.Forms.TextBox
    Friend WithEvents lblClusterId As System.Windows.Forms.Label
    Friend WithEvents txtClusterId As System.Windows.Forms.TextBox
    Friend WithEvents lblSrcEndpoint As System.Windows.Forms.Label
    Friend WithEvents txtSrcEndpoint As System.Windows.Forms.TextBox
    Friend WithEvents txtAsduLength As System.Windows.Forms.TextBox
    Friend WithEvents lblAsduLength As System.Windows.Forms.Label
    Friend WithEvents txtAsdu As System.Windows.Forms.TextBox
    Friend WithEvents lblAsdu As System.Windows.Forms.Label
    Friend WithEvents txtTxOptions As System.Windows.Forms.TextBox
    Friend WithEvents lblTxOptions As System.Windows.Forms.Label
    Friend WithEvents txtRadiusCounter As System.Windows.Forms.TextBox
    Friend WithEvents lblRadiusCounter As System.Windows.Forms.Label
    Friend WithEvents txtAPSDEDATARequest As System.Windows.Forms.TextBox
    Friend WithEvents lblAPSDEDATARequest As System.Windows.Forms.Label
    Friend WithEvents ShapeContainer1 As Microsoft.VisualBasic.PowerPacks.ShapeContainer
    Friend WithEvents LineShape1 As Microsoft.VisualBasic.PowerPacks.LineShape
    Friend WithEvents btnContinue As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button

End Class
