<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class draleLiaExpiryDateForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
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

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(draleLiaExpiryDateForm))
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idExpiryDateTextLabel = New System.Windows.Forms.Label()
        Me.idLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.Splitter1 = New System.Windows.Forms.Splitter()
        Me.draleLiaImage = New System.Windows.Forms.PictureBox()
        Me.idExpiryDateLabel = New System.Windows.Forms.Label()
        CType(Me.draleLiaImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'idQuit
        '
        Me.idQuit.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idQuit.Location = New System.Drawing.Point(439, 260)
        Me.idQuit.Margin = New System.Windows.Forms.Padding(4)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(120, 40)
        Me.idQuit.TabIndex = 92
        Me.idQuit.Text = "關閉"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idExpiryDateTextLabel
        '
        Me.idExpiryDateTextLabel.AutoSize = True
        Me.idExpiryDateTextLabel.Font = New System.Drawing.Font("微軟正黑體", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExpiryDateTextLabel.ForeColor = System.Drawing.Color.Red
        Me.idExpiryDateTextLabel.Location = New System.Drawing.Point(223, 117)
        Me.idExpiryDateTextLabel.Name = "idExpiryDateTextLabel"
        Me.idExpiryDateTextLabel.Size = New System.Drawing.Size(155, 36)
        Me.idExpiryDateTextLabel.TabIndex = 94
        Me.idExpiryDateTextLabel.Text = "授權已到期"
        Me.idExpiryDateTextLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'idLinkLabel
        '
        Me.idLinkLabel.AutoSize = True
        Me.idLinkLabel.Font = New System.Drawing.Font("微軟正黑體", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.idLinkLabel.Location = New System.Drawing.Point(175, 210)
        Me.idLinkLabel.Name = "idLinkLabel"
        Me.idLinkLabel.Size = New System.Drawing.Size(250, 29)
        Me.idLinkLabel.TabIndex = 96
        Me.idLinkLabel.TabStop = True
        Me.idLinkLabel.Text = "www.fennobex.com.tw"
        Me.idLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'Splitter1
        '
        Me.Splitter1.Location = New System.Drawing.Point(0, 0)
        Me.Splitter1.Name = "Splitter1"
        Me.Splitter1.Size = New System.Drawing.Size(3, 320)
        Me.Splitter1.TabIndex = 0
        Me.Splitter1.TabStop = False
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
        Me.draleLiaImage.TabIndex = 101
        Me.draleLiaImage.TabStop = False
        '
        'idExpiryDateLabel
        '
        Me.idExpiryDateLabel.AutoSize = True
        Me.idExpiryDateLabel.Font = New System.Drawing.Font("微軟正黑體", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExpiryDateLabel.ForeColor = System.Drawing.Color.Red
        Me.idExpiryDateLabel.Location = New System.Drawing.Point(71, 165)
        Me.idExpiryDateLabel.Name = "idExpiryDateLabel"
        Me.idExpiryDateLabel.Size = New System.Drawing.Size(459, 36)
        Me.idExpiryDateLabel.TabIndex = 102
        Me.idExpiryDateLabel.Text = "使用授權到期日：0000年00月00日"
        Me.idExpiryDateLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'draleLiaExpiryDateForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.idExpiryDateTextLabel)
        Me.Controls.Add(Me.draleLiaImage)
        Me.Controls.Add(Me.Splitter1)
        Me.Controls.Add(Me.idLinkLabel)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.idExpiryDateLabel)
        Me.Font = New System.Drawing.Font("微軟正黑體", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "draleLiaExpiryDateForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.draleLiaImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents idQuit As Button
    Friend WithEvents idExpiryDateTextLabel As Label
    Friend WithEvents idLinkLabel As LinkLabel
    Friend WithEvents Splitter1 As Splitter
    Friend WithEvents draleLiaImage As PictureBox
    Friend WithEvents idExpiryDateLabel As Label
End Class
