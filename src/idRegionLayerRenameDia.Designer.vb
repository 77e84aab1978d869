<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idRegionLayerRenameDia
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

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idRegionLayerRenameDia))
        Me.idRegionNameTitleLabel = New System.Windows.Forms.Label()
        Me.idRegionNameLabel = New System.Windows.Forms.Label()
        Me.idNLayerNameLabel = New System.Windows.Forms.Label()
        Me.idALayerNameLabel = New System.Windows.Forms.Label()
        Me.idActiveLayerNameLabel = New System.Windows.Forms.Label()
        Me.idActiveLayerNameShowLabel = New System.Windows.Forms.Label()
        Me.idCompleteButton = New System.Windows.Forms.Button()
        Me.idRenameOK = New System.Windows.Forms.Button()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idGetEntity = New System.Windows.Forms.Button()
        Me.idRegionComboBox = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'idRegionNameTitleLabel
        '
        Me.idRegionNameTitleLabel.AutoSize = True
        Me.idRegionNameTitleLabel.Location = New System.Drawing.Point(41, 41)
        Me.idRegionNameTitleLabel.Name = "idRegionNameTitleLabel"
        Me.idRegionNameTitleLabel.Size = New System.Drawing.Size(95, 22)
        Me.idRegionNameTitleLabel.TabIndex = 0
        Me.idRegionNameTitleLabel.Text = "空間類別："
        '
        'idRegionNameLabel
        '
        Me.idRegionNameLabel.AutoSize = True
        Me.idRegionNameLabel.Location = New System.Drawing.Point(130, 41)
        Me.idRegionNameLabel.Name = "idRegionNameLabel"
        Me.idRegionNameLabel.Size = New System.Drawing.Size(0, 22)
        Me.idRegionNameLabel.TabIndex = 1
        '
        'idNLayerNameLabel
        '
        Me.idNLayerNameLabel.AutoSize = True
        Me.idNLayerNameLabel.Location = New System.Drawing.Point(41, 86)
        Me.idNLayerNameLabel.Name = "idNLayerNameLabel"
        Me.idNLayerNameLabel.Size = New System.Drawing.Size(163, 22)
        Me.idNLayerNameLabel.TabIndex = 2
        Me.idNLayerNameLabel.Text = "更名區域名稱圖層："
        '
        'idALayerNameLabel
        '
        Me.idALayerNameLabel.AutoSize = True
        Me.idALayerNameLabel.Location = New System.Drawing.Point(41, 131)
        Me.idALayerNameLabel.Name = "idALayerNameLabel"
        Me.idALayerNameLabel.Size = New System.Drawing.Size(163, 22)
        Me.idALayerNameLabel.TabIndex = 3
        Me.idALayerNameLabel.Text = "目前區域名稱圖層："
        '
        'idActiveLayerNameLabel
        '
        Me.idActiveLayerNameLabel.AutoSize = True
        Me.idActiveLayerNameLabel.Location = New System.Drawing.Point(195, 86)
        Me.idActiveLayerNameLabel.Name = "idActiveLayerNameLabel"
        Me.idActiveLayerNameLabel.Size = New System.Drawing.Size(82, 22)
        Me.idActiveLayerNameLabel.TabIndex = 4
        Me.idActiveLayerNameLabel.Text = "Z_名稱00"
        '
        'idActiveLayerNameShowLabel
        '
        Me.idActiveLayerNameShowLabel.AutoSize = True
        Me.idActiveLayerNameShowLabel.Location = New System.Drawing.Point(195, 131)
        Me.idActiveLayerNameShowLabel.Name = "idActiveLayerNameShowLabel"
        Me.idActiveLayerNameShowLabel.Size = New System.Drawing.Size(0, 22)
        Me.idActiveLayerNameShowLabel.TabIndex = 5
        '
        'idCompleteButton
        '
        Me.idCompleteButton.Font = New System.Drawing.Font("微軟正黑體", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCompleteButton.ForeColor = System.Drawing.Color.Red
        Me.idCompleteButton.Location = New System.Drawing.Point(226, 180)
        Me.idCompleteButton.Name = "idCompleteButton"
        Me.idCompleteButton.Size = New System.Drawing.Size(130, 40)
        Me.idCompleteButton.TabIndex = 16
        Me.idCompleteButton.Text = "更名完成"
        Me.idCompleteButton.UseVisualStyleBackColor = True
        '
        'idRenameOK
        '
        Me.idRenameOK.Enabled = False
        Me.idRenameOK.Location = New System.Drawing.Point(226, 180)
        Me.idRenameOK.Name = "idRenameOK"
        Me.idRenameOK.Size = New System.Drawing.Size(130, 40)
        Me.idRenameOK.TabIndex = 2
        Me.idRenameOK.Text = "更名"
        Me.idRenameOK.UseVisualStyleBackColor = True
        '
        'idQuit
        '
        Me.idQuit.Location = New System.Drawing.Point(388, 180)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(130, 40)
        Me.idQuit.TabIndex = 0
        Me.idQuit.Text = "結束"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idGetEntity
        '
        Me.idGetEntity.Location = New System.Drawing.Point(64, 180)
        Me.idGetEntity.Name = "idGetEntity"
        Me.idGetEntity.Size = New System.Drawing.Size(130, 40)
        Me.idGetEntity.TabIndex = 1
        Me.idGetEntity.Text = "選取物件"
        Me.idGetEntity.UseVisualStyleBackColor = True
        '
        'idRegionComboBox
        '
        Me.idRegionComboBox.FormattingEnabled = True
        Me.idRegionComboBox.Location = New System.Drawing.Point(281, 82)
        Me.idRegionComboBox.Name = "idRegionComboBox"
        Me.idRegionComboBox.Size = New System.Drawing.Size(260, 30)
        Me.idRegionComboBox.TabIndex = 18
        '
        'idRegionLayerRenameDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 255)
        Me.Controls.Add(Me.idRegionComboBox)
        Me.Controls.Add(Me.idGetEntity)
        Me.Controls.Add(Me.idCompleteButton)
        Me.Controls.Add(Me.idRenameOK)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.idActiveLayerNameShowLabel)
        Me.Controls.Add(Me.idActiveLayerNameLabel)
        Me.Controls.Add(Me.idALayerNameLabel)
        Me.Controls.Add(Me.idNLayerNameLabel)
        Me.Controls.Add(Me.idRegionNameLabel)
        Me.Controls.Add(Me.idRegionNameTitleLabel)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idRegionLayerRenameDia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 編輯【面域名稱】圖層"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents idRegionNameTitleLabel As Label
    Friend WithEvents idRegionNameLabel As Label
    Friend WithEvents idNLayerNameLabel As Label
    Friend WithEvents idALayerNameLabel As Label
    Friend WithEvents idActiveLayerNameLabel As Label
    Friend WithEvents idActiveLayerNameShowLabel As Label
    Friend WithEvents idCompleteButton As Button
    Friend WithEvents idRenameOK As Button
    Friend WithEvents idQuit As Button
    Friend WithEvents idGetEntity As Button
    Friend WithEvents idRegionComboBox As ComboBox
End Class
