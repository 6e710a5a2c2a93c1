<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dlgCWiz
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(dlgCWiz))
        Me.lblContinue = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnBack = New System.Windows.Forms.Button
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblPeldenor = New System.Windows.Forms.Label
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.ProgressBar1 = New System.Windows.Forms.ProgressBar
        Me.pctLogo = New System.Windows.Forms.PictureBox
        Me.gbOptions = New System.Windows.Forms.GroupBox
        Me.gbAlpha = New System.Windows.Forms.GroupBox
        Me.rb392 = New System.Windows.Forms.RadioButton
        Me.rb385 = New System.Windows.Forms.RadioButton
        Me.gbWire = New System.Windows.Forms.GroupBox
        Me.rb3Wire = New System.Windows.Forms.RadioButton
        Me.rb2Wire = New System.Windows.Forms.RadioButton
        Me.cboSR = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblTCType = New System.Windows.Forms.Label
        Me.updnAddress = New System.Windows.Forms.NumericUpDown
        Me.cboTC = New System.Windows.Forms.ComboBox
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.gbOptions.SuspendLayout()
        Me.gbAlpha.SuspendLayout()
        Me.gbWire.SuspendLayout()
        CType(Me.updnAddress, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lblContinue
        '
        Me.lblContinue.Location = New System.Drawing.Point(154, 268)
        Me.lblContinue.Name = "lblContinue"
        Me.lblContinue.Size = New System.Drawing.Size(139, 19)
        Me.lblContinue.TabIndex = 4
        Me.lblContinue.Text = "To continue, click Next."
        '
        'lblDescription
        '
        Me.lblDescription.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblDescription.Location = New System.Drawing.Point(153, 62)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(268, 115)
        Me.lblDescription.TabIndex = 6
        Me.lblDescription.Text = "The configuration wizard helps you configure UWTC transmitters."
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Microsoft Sans Serif", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.lblTitle.Location = New System.Drawing.Point(153, 2)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(272, 60)
        Me.lblTitle.TabIndex = 7
        Me.lblTitle.Text = "Welcome to the Universal Wireless Thermocouple Connector (UWTC) Configuration Wiz" & _
            "ard"
        '
        'btnBack
        '
        Me.btnBack.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnBack.AutoSize = True
        Me.btnBack.Location = New System.Drawing.Point(157, 290)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(72, 23)
        Me.btnBack.TabIndex = 9
        Me.btnBack.Text = "< Back"
        '
        'btnNext
        '
        Me.btnNext.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnNext.AutoSize = True
        Me.btnNext.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnNext.Location = New System.Drawing.Point(230, 290)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 23)
        Me.btnNext.TabIndex = 10
        Me.btnNext.Text = "Next >"
        '
        'btnCancel
        '
        Me.btnCancel.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.btnCancel.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btnCancel.Location = New System.Drawing.Point(351, 290)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 23)
        Me.btnCancel.TabIndex = 11
        Me.btnCancel.Text = "Cancel"
        '
        'lblPeldenor
        '
        Me.lblPeldenor.AutoSize = True
        Me.lblPeldenor.Location = New System.Drawing.Point(0, 290)
        Me.lblPeldenor.Name = "lblPeldenor"
        Me.lblPeldenor.Size = New System.Drawing.Size(124, 13)
        Me.lblPeldenor.TabIndex = 12
        Me.lblPeldenor.Text = "Peldenor Engineering, Inc."
        '
        'Timer1
        '
        '
        'ProgressBar1
        '
        Me.ProgressBar1.Location = New System.Drawing.Point(157, 159)
        Me.ProgressBar1.Name = "ProgressBar1"
        Me.ProgressBar1.Size = New System.Drawing.Size(190, 15)
        Me.ProgressBar1.TabIndex = 13
        Me.ProgressBar1.Visible = False
        '
        'pctLogo
        '
        Me.pctLogo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pctLogo.ErrorImage = Nothing
        Me.pctLogo.Image = Global.UWTC_Configurator.My.Resources.Resources.uwtc5
        Me.pctLogo.InitialImage = CType(resources.GetObject("pctLogo.InitialImage"), System.Drawing.Image)
        Me.pctLogo.Location = New System.Drawing.Point(3, 2)
        Me.pctLogo.Name = "pctLogo"
        Me.pctLogo.Size = New System.Drawing.Size(144, 165)
        Me.pctLogo.SizeMode = System.Windows.Forms.PictureBoxSizeMode.StretchImage
        Me.pctLogo.TabIndex = 8
        Me.pctLogo.TabStop = False
        '
        'gbOptions
        '
        Me.gbOptions.Controls.Add(Me.gbWire)
        Me.gbOptions.Controls.Add(Me.cboSR)
        Me.gbOptions.Controls.Add(Me.Label3)
        Me.gbOptions.Controls.Add(Me.Label2)
        Me.gbOptions.Controls.Add(Me.lblTCType)
        Me.gbOptions.Controls.Add(Me.updnAddress)
        Me.gbOptions.Controls.Add(Me.cboTC)
        Me.gbOptions.Controls.Add(Me.gbAlpha)
        Me.gbOptions.Location = New System.Drawing.Point(12, 173)
        Me.gbOptions.Name = "gbOptions"
        Me.gbOptions.Size = New System.Drawing.Size(411, 80)
        Me.gbOptions.TabIndex = 20
        Me.gbOptions.TabStop = False
        Me.gbOptions.Text = "RTD Sensor Options:"
        Me.gbOptions.Visible = False
        '
        'gbAlpha
        '
        Me.gbAlpha.Controls.Add(Me.rb392)
        Me.gbAlpha.Controls.Add(Me.rb385)
        Me.gbAlpha.Location = New System.Drawing.Point(87, 19)
        Me.gbAlpha.Name = "gbAlpha"
        Me.gbAlpha.Size = New System.Drawing.Size(82, 57)
        Me.gbAlpha.TabIndex = 21
        Me.gbAlpha.TabStop = False
        Me.gbAlpha.Text = "Alpha:"
        '
        'rb392
        '
        Me.rb392.AutoSize = True
        Me.rb392.Location = New System.Drawing.Point(5, 34)
        Me.rb392.Name = "rb392"
        Me.rb392.Size = New System.Drawing.Size(64, 17)
        Me.rb392.TabIndex = 25
        Me.rb392.Text = "0.00392"
        Me.rb392.UseVisualStyleBackColor = True
        '
        'rb385
        '
        Me.rb385.AutoSize = True
        Me.rb385.Checked = True
        Me.rb385.Location = New System.Drawing.Point(5, 17)
        Me.rb385.Name = "rb385"
        Me.rb385.Size = New System.Drawing.Size(64, 17)
        Me.rb385.TabIndex = 24
        Me.rb385.TabStop = True
        Me.rb385.Text = "0.00385"
        Me.rb385.UseVisualStyleBackColor = True
        '
        'gbWire
        '
        Me.gbWire.Controls.Add(Me.rb3Wire)
        Me.gbWire.Controls.Add(Me.rb2Wire)
        Me.gbWire.Location = New System.Drawing.Point(9, 19)
        Me.gbWire.Name = "gbWire"
        Me.gbWire.Size = New System.Drawing.Size(69, 57)
        Me.gbWire.TabIndex = 27
        Me.gbWire.TabStop = False
        Me.gbWire.Text = "Type:"
        '
        'rb3Wire
        '
        Me.rb3Wire.AutoSize = True
        Me.rb3Wire.Location = New System.Drawing.Point(6, 34)
        Me.rb3Wire.Name = "rb3Wire"
        Me.rb3Wire.Size = New System.Drawing.Size(56, 17)
        Me.rb3Wire.TabIndex = 25
        Me.rb3Wire.Text = "3 Wire"
        Me.rb3Wire.UseVisualStyleBackColor = True
        '
        'rb2Wire
        '
        Me.rb2Wire.AutoSize = True
        Me.rb2Wire.Checked = True
        Me.rb2Wire.Location = New System.Drawing.Point(6, 17)
        Me.rb2Wire.Name = "rb2Wire"
        Me.rb2Wire.Size = New System.Drawing.Size(56, 17)
        Me.rb2Wire.TabIndex = 24
        Me.rb2Wire.TabStop = True
        Me.rb2Wire.Text = "2 Wire"
        Me.rb2Wire.UseVisualStyleBackColor = True
        '
        'cboSR
        '
        Me.cboSR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboSR.FormattingEnabled = True
        Me.cboSR.Items.AddRange(New Object() {"2", "3", "4", "5", "10", "15", "30", "45", "60", "75", "90", "105", "120"})
        Me.cboSR.Location = New System.Drawing.Point(331, 50)
        Me.cboSR.Name = "cboSR"
        Me.cboSR.Size = New System.Drawing.Size(47, 21)
        Me.cboSR.TabIndex = 31
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(328, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(77, 31)
        Me.Label3.TabIndex = 30
        Me.Label3.Text = "Sample Rate (Sec/Sample):"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(243, 35)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 13)
        Me.Label2.TabIndex = 29
        Me.Label2.Text = "Address:"
        '
        'lblTCType
        '
        Me.lblTCType.AutoSize = True
        Me.lblTCType.Location = New System.Drawing.Point(172, 34)
        Me.lblTCType.Name = "lblTCType"
        Me.lblTCType.Size = New System.Drawing.Size(51, 13)
        Me.lblTCType.TabIndex = 28
        Me.lblTCType.Text = "TC Type:"
        '
        'updnAddress
        '
        Me.updnAddress.Location = New System.Drawing.Point(246, 51)
        Me.updnAddress.Maximum = New Decimal(New Integer() {65535, 0, 0, 0})
        Me.updnAddress.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.updnAddress.Name = "updnAddress"
        Me.updnAddress.Size = New System.Drawing.Size(60, 20)
        Me.updnAddress.TabIndex = 26
        Me.updnAddress.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.updnAddress.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'cboTC
        '
        Me.cboTC.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cboTC.FormattingEnabled = True
        Me.cboTC.Items.AddRange(New Object() {"B", "C", "E", "J", "K", "N", "R", "S", "T"})
        Me.cboTC.Location = New System.Drawing.Point(175, 50)
        Me.cboTC.Name = "cboTC"
        Me.cboTC.Size = New System.Drawing.Size(37, 21)
        Me.cboTC.Sorted = True
        Me.cboTC.TabIndex = 25
        '
        'dlgCWiz
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 13.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(435, 334)
        Me.Controls.Add(Me.gbOptions)
        Me.Controls.Add(Me.ProgressBar1)
        Me.Controls.Add(Me.lblPeldenor)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.pctLogo)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.lblContinue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "dlgCWiz"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "Configuration Wizard - Peldenor Engineering, Inc."
        CType(Me.pctLogo, System.ComponentModel.ISupportInitialize).EndInit()
        Me.gbOptions.ResumeLayout(False)
        Me.gbOptions.PerformLayout()
        Me.gbAlpha.ResumeLayout(False)
        Me.gbAlpha.PerformLayout()
        Me.gbWire.ResumeLayout(False)
        Me.gbWire.PerformLayout()
        CType(Me.updnAddress, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lblContinue As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents pctLogo As System.Windows.Forms.PictureBox
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblPeldenor As System.Windows.Forms.Label
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ProgressBar1 As System.Windows.Forms.ProgressBar
    Friend WithEvents gbOptions As System.Windows.Forms.GroupBox
    Friend WithEvents gbWire As System.Windows.Forms.GroupBox
    Friend WithEvents rb3Wire As System.Windows.Forms.RadioButton
    Friend WithEvents rb2Wire As System.Windows.Forms.RadioButton
    Friend WithEvents cboSR As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblTCType As System.Windows.Forms.Label
    Friend WithEvents updnAddress As System.Windows.Forms.NumericUpDown
    Friend WithEvents cboTC As System.Windows.Forms.ComboBox
    Friend WithEvents gbAlpha As System.Windows.Forms.GroupBox
    Friend WithEvents rb392 As System.Windows.Forms.RadioButton
    Friend WithEvents rb385 As System.Windows.Forms.RadioButton
End Class
