<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class draleLiaNetworkErrASForm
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
    Friend WithEvents idStartLabel As System.Windows.Forms.Label
    Friend WithEvents idQuit As System.Windows.Forms.Button

    '為 Windows Form 設計工具的必要項
    Private components As System.ComponentModel.IContainer
   Friend WithEvents draleLiaImage As PictureBox
    Friend WithEvents idLinkLabel As LinkLabel

    '注意: 以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(draleLiaNetworkErrASForm))
        Me.idStartLabel = New System.Windows.Forms.Label()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.draleLiaImage = New System.Windows.Forms.PictureBox()
        Me.idLinkLabel = New System.Windows.Forms.LinkLabel()
        CType(Me.draleLiaImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'idStartLabel
        '
        Me.idStartLabel.AutoSize = True
        Me.idStartLabel.Font = New System.Drawing.Font("微軟正黑體", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idStartLabel.ForeColor = System.Drawing.Color.Red
        Me.idStartLabel.Location = New System.Drawing.Point(125, 142)
        Me.idStartLabel.Name = "idStartLabel"
        Me.idStartLabel.Size = New System.Drawing.Size(351, 36)
        Me.idStartLabel.TabIndex = 99
        Me.idStartLabel.Text = "啟用產品需要網際網路連線"
        Me.idStartLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'idQuit
        '
        Me.idQuit.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idQuit.Location = New System.Drawing.Point(439, 260)
        Me.idQuit.Margin = New System.Windows.Forms.Padding(4)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(120, 40)
        Me.idQuit.TabIndex = 98
        Me.idQuit.Text = "關閉"
        Me.idQuit.UseVisualStyleBackColor = True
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
        Me.draleLiaImage.TabIndex = 100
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
        Me.idLinkLabel.TabIndex = 101
        Me.idLinkLabel.TabStop = True
        Me.idLinkLabel.Text = "www.vendor.example"
        Me.idLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'draleLiaNetworkErrASForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.idStartLabel)
        Me.Controls.Add(Me.idLinkLabel)
        Me.Controls.Add(Me.draleLiaImage)
        Me.Controls.Add(Me.idQuit)
        Me.Font = New System.Drawing.Font("微軟正黑體", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "draleLiaNetworkErrASForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.draleLiaImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
End Class
