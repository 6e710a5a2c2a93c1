<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class TC_Control
    Inherits System.Windows.Forms.UserControl

    'TC_Control overrides dispose to clean up the component list.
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
        Me.lblTCType = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblProcess = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.lblAmbient = New System.Windows.Forms.Label
        Me.lblName = New System.Windows.Forms.Label
        Me.pgbSignal = New System.Windows.Forms.ProgressBar
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblAddress = New System.Windows.Forms.Label
        Me.pgbBattery = New System.Windows.Forms.ProgressBar
        Me.Label6 = New System.Windows.Forms.Label
        Me.optF = New System.Windows.Forms.RadioButton
        Me.optC = New System.Windows.Forms.RadioButton
        Me.lblSigPercent = New System.Windows.Forms.Label
        Me.lblBatPercent = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.tmrBlinkProc = New System.Windows.Forms.Timer(Me.components)
        Me.Label7 = New System.Windows.Forms.Label
        Me.pnlRx = New System.Windows.Forms.Panel
        Me.tmrBlinkRx = New System.Windows.Forms.Timer(Me.components)
        Me.tmrBlinkAmb = New System.Windows.Forms.Timer(Me.components)
        Me.lblDPl = New System.Windows.Forms.Label
        Me.lblDP = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblTCType
        '
        Me.lblTCType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.lblTCType.Font = New System.Drawing.Font("Microsoft Sans Serif", 24.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTCType.Location = New System.Drawing.Point(0, 0)
        Me.lblTCType.Name = "lblTCType"
        Me.lblTCType.Size = New System.Drawing.Size(39, 39)
        Me.lblTCType.TabIndex = 0
        Me.lblTCType.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label1.Location = New System.Drawing.Point(5, 71)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(61, 16)
        Me.Label1.TabIndex = 1
        Me.Label1.Text = "Process:"
        '
        'lblProcess
        '
        Me.lblProcess.BackColor = System.Drawing.Color.White
        Me.lblProcess.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.lblProcess.Font = New System.Drawing.Font("Microsoft Sans Serif", 18.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblProcess.Location = New System.Drawing.Point(72, 67)
        Me.lblProcess.Name = "lblProcess"
        Me.lblProcess.Size = New System.Drawing.Size(111, 28)
        Me.lblProcess.TabIndex = 2
        Me.lblProcess.Text = "0000 °F"
        Me.lblProcess.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label3.Location = New System.Drawing.Point(6, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(60, 16)
        Me.Label3.TabIndex = 3
        Me.Label3.Text = "Ambient:"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label5.Location = New System.Drawing.Point(4, 42)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(62, 16)
        Me.Label5.TabIndex = 5
        Me.Label5.Text = "Address:"
        '
        'lblAmbient
        '
        Me.lblAmbient.BackColor = System.Drawing.SystemColors.Control
        Me.lblAmbient.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAmbient.Location = New System.Drawing.Point(72, 95)
        Me.lblAmbient.Name = "lblAmbient"
        Me.lblAmbient.Size = New System.Drawing.Size(57, 23)
        Me.lblAmbient.TabIndex = 6
        Me.lblAmbient.Text = "000 °F"
        Me.lblAmbient.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lblName
        '
        Me.lblName.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblName.Location = New System.Drawing.Point(45, 0)
        Me.lblName.Name = "lblName"
        Me.lblName.Size = New System.Drawing.Size(152, 39)
        Me.lblName.TabIndex = 7
        '
        'pgbSignal
        '
        Me.pgbSignal.BackColor = System.Drawing.Color.Silver
        Me.pgbSignal.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.pgbSignal.Location = New System.Drawing.Point(64, 160)
        Me.pgbSignal.Name = "pgbSignal"
        Me.pgbSignal.Size = New System.Drawing.Size(88, 12)
        Me.pgbSignal.TabIndex = 8
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label4.Location = New System.Drawing.Point(5, 158)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(49, 16)
        Me.Label4.TabIndex = 9
        Me.Label4.Text = "Signal:"
        '
        'lblAddress
        '
        Me.lblAddress.AutoSize = True
        Me.lblAddress.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblAddress.Location = New System.Drawing.Point(69, 45)
        Me.lblAddress.Name = "lblAddress"
        Me.lblAddress.Size = New System.Drawing.Size(14, 13)
        Me.lblAddress.TabIndex = 10
        Me.lblAddress.Text = "0"
        '
        'pgbBattery
        '
        Me.pgbBattery.BackColor = System.Drawing.Color.Silver
        Me.pgbBattery.ForeColor = System.Drawing.SystemColors.ActiveCaption
        Me.pgbBattery.Location = New System.Drawing.Point(64, 174)
        Me.pgbBattery.Name = "pgbBattery"
        Me.pgbBattery.Size = New System.Drawing.Size(88, 12)
        Me.pgbBattery.TabIndex = 11
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label6.Location = New System.Drawing.Point(5, 174)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(53, 16)
        Me.Label6.TabIndex = 12
        Me.Label6.Text = "Battery:"
        '
        'optF
        '
        Me.optF.AutoSize = True
        Me.optF.Checked = True
        Me.optF.Location = New System.Drawing.Point(53, 138)
        Me.optF.Name = "optF"
        Me.optF.Size = New System.Drawing.Size(35, 17)
        Me.optF.TabIndex = 13
        Me.optF.TabStop = True
        Me.optF.Text = "°F"
        Me.optF.UseVisualStyleBackColor = True
        '
        'optC
        '
        Me.optC.AutoSize = True
        Me.optC.Location = New System.Drawing.Point(93, 138)
        Me.optC.Name = "optC"
        Me.optC.Size = New System.Drawing.Size(36, 17)
        Me.optC.TabIndex = 14
        Me.optC.Text = "°C"
        Me.optC.UseVisualStyleBackColor = True
        '
        'lblSigPercent
        '
        Me.lblSigPercent.AutoSize = True
        Me.lblSigPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblSigPercent.Location = New System.Drawing.Point(156, 158)
        Me.lblSigPercent.Name = "lblSigPercent"
        Me.lblSigPercent.Size = New System.Drawing.Size(27, 16)
        Me.lblSigPercent.TabIndex = 15
        Me.lblSigPercent.Text = "0%"
        '
        'lblBatPercent
        '
        Me.lblBatPercent.AutoSize = True
        Me.lblBatPercent.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblBatPercent.Location = New System.Drawing.Point(156, 174)
        Me.lblBatPercent.Name = "lblBatPercent"
        Me.lblBatPercent.Size = New System.Drawing.Size(27, 16)
        Me.lblBatPercent.TabIndex = 16
        Me.lblBatPercent.Text = "0%"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label2.Location = New System.Drawing.Point(6, 137)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(41, 16)
        Me.Label2.TabIndex = 17
        Me.Label2.Text = "Units:"
        '
        'tmrBlinkProc
        '
        Me.tmrBlinkProc.Interval = 250
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.Label7.Location = New System.Drawing.Point(140, 138)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(27, 16)
        Me.Label7.TabIndex = 18
        Me.Label7.Text = "Rx:"
        '
        'pnlRx
        '
        Me.pnlRx.BackColor = System.Drawing.SystemColors.Control
        Me.pnlRx.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.pnlRx.Location = New System.Drawing.Point(168, 140)
        Me.pnlRx.Name = "pnlRx"
        Me.pnlRx.Size = New System.Drawing.Size(15, 15)
        Me.pnlRx.TabIndex = 19
        '
        'tmrBlinkRx
        '
        '
        'tmrBlinkAmb
        '
        Me.tmrBlinkAmb.Interval = 250
        '
        'lblDPl
        '
        Me.lblDPl.AutoSize = True
        Me.lblDPl.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDPl.Location = New System.Drawing.Point(6, 119)
        Me.lblDPl.Name = "lblDPl"
        Me.lblDPl.Size = New System.Drawing.Size(67, 16)
        Me.lblDPl.TabIndex = 21
        Me.lblDPl.Text = "Dewpoint:"
        Me.lblDPl.Visible = False
        '
        'lblDP
        '
        Me.lblDP.BackColor = System.Drawing.SystemColors.Control
        Me.lblDP.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDP.Location = New System.Drawing.Point(72, 116)
        Me.lblDP.Name = "lblDP"
        Me.lblDP.Size = New System.Drawing.Size(57, 23)
        Me.lblDP.TabIndex = 22
        Me.lblDP.Text = "000 °F"
        Me.lblDP.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.lblDP.Visible = False
        '
        'TC_Control
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.SystemColors.Control
        Me.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.Controls.Add(Me.lblDP)
        Me.Controls.Add(Me.lblDPl)
        Me.Controls.Add(Me.pnlRx)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblBatPercent)
        Me.Controls.Add(Me.lblSigPercent)
        Me.Controls.Add(Me.optC)
        Me.Controls.Add(Me.optF)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.pgbBattery)
        Me.Controls.Add(Me.lblAddress)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.pgbSignal)
        Me.Controls.Add(Me.lblName)
        Me.Controls.Add(Me.lblAmbient)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.lblProcess)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblTCType)
        Me.Name = "TC_Control"
        Me.Size = New System.Drawing.Size(200, 200)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblTCType As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblProcess As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblAmbient As System.Windows.Forms.Label
    Friend WithEvents lblName As System.Windows.Forms.Label
    Friend WithEvents pgbSignal As System.Windows.Forms.ProgressBar
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblAddress As System.Windows.Forms.Label
    Friend WithEvents pgbBattery As System.Windows.Forms.ProgressBar
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents optF As System.Windows.Forms.RadioButton
    Friend WithEvents optC As System.Windows.Forms.RadioButton
    Friend WithEvents lblSigPercent As System.Windows.Forms.Label
    Friend WithEvents lblBatPercent As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents tmrBlinkProc As System.Windows.Forms.Timer
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents pnlRx As System.Windows.Forms.Panel
    Friend WithEvents tmrBlinkRx As System.Windows.Forms.Timer
    Friend WithEvents tmrBlinkAmb As System.Windows.Forms.Timer
    Friend WithEvents lblDPl As System.Windows.Forms.Label
    Friend WithEvents lblDP As System.Windows.Forms.Label

End Class
