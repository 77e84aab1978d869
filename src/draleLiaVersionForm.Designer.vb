<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class draleLiaVersionForm
    Inherits System.Windows.Forms.Form

    'Form 覆寫 Dispose 以清除元件清單。
    <System.Diagnostics.DebuggerNonUserCode()>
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
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(draleLiaVersionForm))
        Me.draleLiaImage = New System.Windows.Forms.PictureBox()
        Me.idLinkLabel = New System.Windows.Forms.LinkLabel()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idVersionLabel = New System.Windows.Forms.Label()
        Me.idUpdate = New System.Windows.Forms.Button()
        CType(Me.draleLiaImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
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
        'idLinkLabel
        '
        Me.idLinkLabel.AutoSize = True
        Me.idLinkLabel.Font = New System.Drawing.Font("微軟正黑體", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.idLinkLabel.Location = New System.Drawing.Point(175, 210)
        Me.idLinkLabel.Name = "idLinkLabel"
        Me.idLinkLabel.Size = New System.Drawing.Size(250, 29)
        Me.idLinkLabel.TabIndex = 103
        Me.idLinkLabel.TabStop = True
        Me.idLinkLabel.Text = "www.vendor.example"
        Me.idLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'idQuit
        '
        Me.idQuit.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idQuit.Location = New System.Drawing.Point(439, 260)
        Me.idQuit.Margin = New System.Windows.Forms.Padding(4)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(120, 40)
        Me.idQuit.TabIndex = 104
        Me.idQuit.Text = "關閉"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idVersionLabel
        '
        Me.idVersionLabel.AutoSize = True
        Me.idVersionLabel.Font = New System.Drawing.Font("微軟正黑體", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idVersionLabel.ForeColor = System.Drawing.Color.Red
        Me.idVersionLabel.Location = New System.Drawing.Point(170, 142)
        Me.idVersionLabel.Name = "idVersionLabel"
        Me.idVersionLabel.Size = New System.Drawing.Size(261, 36)
        Me.idVersionLabel.TabIndex = 105
        Me.idVersionLabel.Text = "使用版本：00.0.0.0"
        Me.idVersionLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'idUpdate
        '
        Me.idUpdate.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idUpdate.Location = New System.Drawing.Point(38, 260)
        Me.idUpdate.Margin = New System.Windows.Forms.Padding(4)
        Me.idUpdate.Name = "idUpdate"
        Me.idUpdate.Size = New System.Drawing.Size(120, 40)
        Me.idUpdate.TabIndex = 106
        Me.idUpdate.Text = "檢查更新"
        Me.idUpdate.UseVisualStyleBackColor = True
        '
        'draleLiaVersionForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.idUpdate)
        Me.Controls.Add(Me.idVersionLabel)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.idLinkLabel)
        Me.Controls.Add(Me.draleLiaImage)
        Me.Font = New System.Drawing.Font("微軟正黑體", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "draleLiaVersionForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.draleLiaImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents draleLiaImage As PictureBox
    Friend WithEvents idLinkLabel As LinkLabel
    Friend WithEvents idQuit As Button
    Friend WithEvents idVersionLabel As Label
    Friend WithEvents idUpdate As Button
End Class
