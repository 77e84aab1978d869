<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class draleLiaStartupForm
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(draleLiaStartupForm))
        Me.idStartupTimer = New System.Windows.Forms.Timer(Me.components)
        Me.idProgressBar = New System.Windows.Forms.ProgressBar()
        Me.idAuthorizedKeyTextBox = New System.Windows.Forms.TextBox()
        Me.idAuthorizedKeyLabel = New System.Windows.Forms.Label()
        Me.idExpiryDateLabel = New System.Windows.Forms.Label()
        Me.idStartup = New System.Windows.Forms.Button()
        Me.idSerialNumberTextBox = New System.Windows.Forms.TextBox()
        Me.idSerialNumberLabel = New System.Windows.Forms.Label()
        Me.idExpiryDateTextBox = New System.Windows.Forms.TextBox()
        Me.idAuthorizeReset = New System.Windows.Forms.Button()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idAuthorizeResetTimer = New System.Windows.Forms.Timer(Me.components)
        Me.idGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.idShowTextBox = New System.Windows.Forms.TextBox()
        Me.idStartupErrTimer = New System.Windows.Forms.Timer(Me.components)
        Me.idStartupExpiredTimer = New System.Windows.Forms.Timer(Me.components)
        Me.draleLiaImage = New System.Windows.Forms.PictureBox()
        Me.idManual = New System.Windows.Forms.Button()
        Me.idAuthorizeResetErrTimer = New System.Windows.Forms.Timer(Me.components)
        Me.idVersion = New System.Windows.Forms.Button()
        Me.idGroupBox1.SuspendLayout()
        CType(Me.draleLiaImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'idProgressBar
        '
        Me.idProgressBar.Location = New System.Drawing.Point(20, 146)
        Me.idProgressBar.MarqueeAnimationSpeed = 10
        Me.idProgressBar.Name = "idProgressBar"
        Me.idProgressBar.Size = New System.Drawing.Size(520, 5)
        Me.idProgressBar.Step = 1
        Me.idProgressBar.TabIndex = 60
        Me.idProgressBar.Visible = False
        '
        'idAuthorizedKeyTextBox
        '
        Me.idAuthorizedKeyTextBox.Enabled = False
        Me.idAuthorizedKeyTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idAuthorizedKeyTextBox.Location = New System.Drawing.Point(96, 72)
        Me.idAuthorizedKeyTextBox.MaxLength = 50
        Me.idAuthorizedKeyTextBox.Name = "idAuthorizedKeyTextBox"
        Me.idAuthorizedKeyTextBox.Size = New System.Drawing.Size(320, 30)
        Me.idAuthorizedKeyTextBox.TabIndex = 1
        '
        'idAuthorizedKeyLabel
        '
        Me.idAuthorizedKeyLabel.AutoSize = True
        Me.idAuthorizedKeyLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idAuthorizedKeyLabel.Location = New System.Drawing.Point(14, 75)
        Me.idAuthorizedKeyLabel.Name = "idAuthorizedKeyLabel"
        Me.idAuthorizedKeyLabel.Size = New System.Drawing.Size(78, 22)
        Me.idAuthorizedKeyLabel.TabIndex = 14
        Me.idAuthorizedKeyLabel.Text = "產品金鑰"
        '
        'idExpiryDateLabel
        '
        Me.idExpiryDateLabel.AutoSize = True
        Me.idExpiryDateLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExpiryDateLabel.Location = New System.Drawing.Point(14, 115)
        Me.idExpiryDateLabel.Name = "idExpiryDateLabel"
        Me.idExpiryDateLabel.Size = New System.Drawing.Size(78, 22)
        Me.idExpiryDateLabel.TabIndex = 11
        Me.idExpiryDateLabel.Text = "授權期限"
        Me.idExpiryDateLabel.Visible = False
        '
        'idStartup
        '
        Me.idStartup.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idStartup.ForeColor = System.Drawing.Color.Black
        Me.idStartup.Location = New System.Drawing.Point(430, 32)
        Me.idStartup.Margin = New System.Windows.Forms.Padding(4)
        Me.idStartup.Name = "idStartup"
        Me.idStartup.Size = New System.Drawing.Size(110, 107)
        Me.idStartup.TabIndex = 2
        Me.idStartup.Text = "啟用產品"
        Me.idStartup.UseVisualStyleBackColor = True
        Me.idStartup.Visible = False
        '
        'idSerialNumberTextBox
        '
        Me.idSerialNumberTextBox.Enabled = False
        Me.idSerialNumberTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idSerialNumberTextBox.Location = New System.Drawing.Point(96, 32)
        Me.idSerialNumberTextBox.MaxLength = 50
        Me.idSerialNumberTextBox.Name = "idSerialNumberTextBox"
        Me.idSerialNumberTextBox.Size = New System.Drawing.Size(320, 30)
        Me.idSerialNumberTextBox.TabIndex = 0
        '
        'idSerialNumberLabel
        '
        Me.idSerialNumberLabel.AutoSize = True
        Me.idSerialNumberLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idSerialNumberLabel.Location = New System.Drawing.Point(14, 35)
        Me.idSerialNumberLabel.Name = "idSerialNumberLabel"
        Me.idSerialNumberLabel.Size = New System.Drawing.Size(78, 22)
        Me.idSerialNumberLabel.TabIndex = 13
        Me.idSerialNumberLabel.Text = "產品序號"
        '
        'idExpiryDateTextBox
        '
        Me.idExpiryDateTextBox.Enabled = False
        Me.idExpiryDateTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExpiryDateTextBox.Location = New System.Drawing.Point(96, 112)
        Me.idExpiryDateTextBox.MaxLength = 50
        Me.idExpiryDateTextBox.Name = "idExpiryDateTextBox"
        Me.idExpiryDateTextBox.Size = New System.Drawing.Size(320, 30)
        Me.idExpiryDateTextBox.TabIndex = 10
        '
        'idAuthorizeReset
        '
        Me.idAuthorizeReset.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idAuthorizeReset.Location = New System.Drawing.Point(430, 32)
        Me.idAuthorizeReset.Margin = New System.Windows.Forms.Padding(4)
        Me.idAuthorizeReset.Name = "idAuthorizeReset"
        Me.idAuthorizeReset.Size = New System.Drawing.Size(110, 110)
        Me.idAuthorizeReset.TabIndex = 5
        Me.idAuthorizeReset.Text = "授權轉移"
        Me.idAuthorizeReset.UseVisualStyleBackColor = True
        Me.idAuthorizeReset.Visible = False
        '
        'idQuit
        '
        Me.idQuit.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idQuit.Location = New System.Drawing.Point(440, 260)
        Me.idQuit.Margin = New System.Windows.Forms.Padding(4)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(120, 40)
        Me.idQuit.TabIndex = 3
        Me.idQuit.Text = "關閉"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idAuthorizeResetTimer
        '
        '
        'idGroupBox1
        '
        Me.idGroupBox1.Controls.Add(Me.idExpiryDateTextBox)
        Me.idGroupBox1.Controls.Add(Me.idShowTextBox)
        Me.idGroupBox1.Controls.Add(Me.idStartup)
        Me.idGroupBox1.Controls.Add(Me.idProgressBar)
        Me.idGroupBox1.Controls.Add(Me.idAuthorizedKeyTextBox)
        Me.idGroupBox1.Controls.Add(Me.idAuthorizedKeyLabel)
        Me.idGroupBox1.Controls.Add(Me.idExpiryDateLabel)
        Me.idGroupBox1.Controls.Add(Me.idSerialNumberTextBox)
        Me.idGroupBox1.Controls.Add(Me.idSerialNumberLabel)
        Me.idGroupBox1.Controls.Add(Me.idAuthorizeReset)
        Me.idGroupBox1.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idGroupBox1.Location = New System.Drawing.Point(20, 70)
        Me.idGroupBox1.Name = "idGroupBox1"
        Me.idGroupBox1.Size = New System.Drawing.Size(560, 166)
        Me.idGroupBox1.TabIndex = 83
        Me.idGroupBox1.TabStop = False
        '
        'idShowTextBox
        '
        Me.idShowTextBox.BackColor = System.Drawing.SystemColors.Control
        Me.idShowTextBox.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.idShowTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idShowTextBox.Location = New System.Drawing.Point(140, 116)
        Me.idShowTextBox.MaxLength = 30
        Me.idShowTextBox.Name = "idShowTextBox"
        Me.idShowTextBox.Size = New System.Drawing.Size(280, 23)
        Me.idShowTextBox.TabIndex = 88
        Me.idShowTextBox.TabStop = False
        Me.idShowTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'idStartupErrTimer
        '
        '
        'idStartupExpiredTimer
        '
        '
        'draleLiaImage
        '
        Me.draleLiaImage.BackColor = System.Drawing.SystemColors.Control
        Me.draleLiaImage.ErrorImage = Nothing
        Me.draleLiaImage.Image = My.Resources.Resources.draleLiaBanner
        Me.draleLiaImage.InitialImage = Nothing
        Me.draleLiaImage.Location = New System.Drawing.Point(0, 0)
        Me.draleLiaImage.Name = "draleLiaImage"
        Me.draleLiaImage.Size = New System.Drawing.Size(600, 60)
        Me.draleLiaImage.TabIndex = 89
        Me.draleLiaImage.TabStop = False
        '
        'idManual
        '
        Me.idManual.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idManual.Location = New System.Drawing.Point(38, 260)
        Me.idManual.Margin = New System.Windows.Forms.Padding(4)
        Me.idManual.Name = "idManual"
        Me.idManual.Size = New System.Drawing.Size(120, 40)
        Me.idManual.TabIndex = 5
        Me.idManual.Text = "閱讀使用手冊"
        Me.idManual.UseVisualStyleBackColor = True
        '
        'idAuthorizeResetErrTimer
        '
        '
        'idVersion
        '
        Me.idVersion.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idVersion.Location = New System.Drawing.Point(239, 260)
        Me.idVersion.Margin = New System.Windows.Forms.Padding(4)
        Me.idVersion.Name = "idVersion"
        Me.idVersion.Size = New System.Drawing.Size(120, 40)
        Me.idVersion.TabIndex = 90
        Me.idVersion.Text = "版本資訊"
        Me.idVersion.UseVisualStyleBackColor = True
        '
        'draleLiaStartupForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.idVersion)
        Me.Controls.Add(Me.draleLiaImage)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.idGroupBox1)
        Me.Controls.Add(Me.idManual)
        Me.Font = New System.Drawing.Font("微軟正黑體", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "draleLiaStartupForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        Me.idGroupBox1.ResumeLayout(False)
        Me.idGroupBox1.PerformLayout()
        CType(Me.draleLiaImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents idStartupTimer As System.Windows.Forms.Timer
    Friend WithEvents idProgressBar As System.Windows.Forms.ProgressBar
    Friend WithEvents idAuthorizedKeyTextBox As System.Windows.Forms.TextBox
    Friend WithEvents idAuthorizedKeyLabel As System.Windows.Forms.Label
    Friend WithEvents idExpiryDateLabel As System.Windows.Forms.Label
    Friend WithEvents idStartup As System.Windows.Forms.Button
    Friend WithEvents idSerialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents idSerialNumberLabel As System.Windows.Forms.Label
    Friend WithEvents idExpiryDateTextBox As System.Windows.Forms.TextBox
    Friend WithEvents idAuthorizeReset As System.Windows.Forms.Button
    Friend WithEvents idQuit As System.Windows.Forms.Button
    Friend WithEvents idAuthorizeResetTimer As System.Windows.Forms.Timer
    Friend WithEvents idGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents idStartupErrTimer As System.Windows.Forms.Timer
    Friend WithEvents idStartupExpiredTimer As System.Windows.Forms.Timer
    Friend WithEvents draleLiaImage As System.Windows.Forms.PictureBox
    Friend WithEvents idManual As System.Windows.Forms.Button
    Friend WithEvents idAuthorizeResetErrTimer As System.Windows.Forms.Timer
    Friend WithEvents idShowTextBox As System.Windows.Forms.TextBox
    Friend WithEvents idVersion As System.Windows.Forms.Button
End Class
