<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idObjectLayerNameDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idObjectLayerNameDia))
        Me.idRegionComboBox = New System.Windows.Forms.ComboBox()
        Me.idObjectComboBox = New System.Windows.Forms.ComboBox()
        Me.idLayerNameOK = New System.Windows.Forms.Button()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idActiveLayerNameLabel = New System.Windows.Forms.Label()
        Me.idNLayerNameLabel = New System.Windows.Forms.Label()
        Me.idRegionNameLabel = New System.Windows.Forms.Label()
        Me.idRegionNameTitleLabel = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'idRegionComboBox
        '
        Me.idRegionComboBox.FormattingEnabled = True
        Me.idRegionComboBox.Location = New System.Drawing.Point(281, 37)
        Me.idRegionComboBox.Name = "idRegionComboBox"
        Me.idRegionComboBox.Size = New System.Drawing.Size(260, 30)
        Me.idRegionComboBox.TabIndex = 42
        '
        'idObjectComboBox
        '
        Me.idObjectComboBox.FormattingEnabled = True
        Me.idObjectComboBox.Location = New System.Drawing.Point(281, 82)
        Me.idObjectComboBox.Name = "idObjectComboBox"
        Me.idObjectComboBox.Size = New System.Drawing.Size(260, 30)
        Me.idObjectComboBox.TabIndex = 41
        '
        'idLayerNameOK
        '
        Me.idLayerNameOK.Location = New System.Drawing.Point(226, 180)
        Me.idLayerNameOK.Name = "idLayerNameOK"
        Me.idLayerNameOK.Size = New System.Drawing.Size(130, 40)
        Me.idLayerNameOK.TabIndex = 1
        Me.idLayerNameOK.Text = "指定位置"
        Me.idLayerNameOK.UseVisualStyleBackColor = True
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
        'idActiveLayerNameLabel
        '
        Me.idActiveLayerNameLabel.AutoSize = True
        Me.idActiveLayerNameLabel.Location = New System.Drawing.Point(195, 86)
        Me.idActiveLayerNameLabel.Name = "idActiveLayerNameLabel"
        Me.idActiveLayerNameLabel.Size = New System.Drawing.Size(82, 22)
        Me.idActiveLayerNameLabel.TabIndex = 35
        Me.idActiveLayerNameLabel.Text = "Z_名稱00"
        '
        'idNLayerNameLabel
        '
        Me.idNLayerNameLabel.AutoSize = True
        Me.idNLayerNameLabel.Location = New System.Drawing.Point(41, 86)
        Me.idNLayerNameLabel.Name = "idNLayerNameLabel"
        Me.idNLayerNameLabel.Size = New System.Drawing.Size(163, 22)
        Me.idNLayerNameLabel.TabIndex = 33
        Me.idNLayerNameLabel.Text = "建立物件名稱圖層："
        '
        'idRegionNameLabel
        '
        Me.idRegionNameLabel.AutoSize = True
        Me.idRegionNameLabel.Location = New System.Drawing.Point(130, 41)
        Me.idRegionNameLabel.Name = "idRegionNameLabel"
        Me.idRegionNameLabel.Size = New System.Drawing.Size(0, 22)
        Me.idRegionNameLabel.TabIndex = 32
        '
        'idRegionNameTitleLabel
        '
        Me.idRegionNameTitleLabel.AutoSize = True
        Me.idRegionNameTitleLabel.Location = New System.Drawing.Point(41, 41)
        Me.idRegionNameTitleLabel.Name = "idRegionNameTitleLabel"
        Me.idRegionNameTitleLabel.Size = New System.Drawing.Size(95, 22)
        Me.idRegionNameTitleLabel.TabIndex = 31
        Me.idRegionNameTitleLabel.Text = "空間類別："
        '
        'idObjectLayerNameDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 255)
        Me.Controls.Add(Me.idRegionComboBox)
        Me.Controls.Add(Me.idObjectComboBox)
        Me.Controls.Add(Me.idLayerNameOK)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.idActiveLayerNameLabel)
        Me.Controls.Add(Me.idNLayerNameLabel)
        Me.Controls.Add(Me.idRegionNameLabel)
        Me.Controls.Add(Me.idRegionNameTitleLabel)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idObjectLayerNameDia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 建立【物件】的物件名稱圖層"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents idRegionComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents idObjectComboBox As System.Windows.Forms.ComboBox
    Friend WithEvents idLayerNameOK As System.Windows.Forms.Button
    Friend WithEvents idQuit As System.Windows.Forms.Button
    Friend WithEvents idActiveLayerNameLabel As System.Windows.Forms.Label
    Friend WithEvents idNLayerNameLabel As System.Windows.Forms.Label
    Friend WithEvents idRegionNameLabel As System.Windows.Forms.Label
    Friend WithEvents idRegionNameTitleLabel As System.Windows.Forms.Label
End Class
