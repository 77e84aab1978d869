<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idBlockRenameDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idBlockRenameDia))
        Me.idGetBlockOne = New System.Windows.Forms.Button()
        Me.idCompleteButton = New System.Windows.Forms.Button()
        Me.idRenameOK = New System.Windows.Forms.Button()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idOldBlockNameLabelShow = New System.Windows.Forms.Label()
        Me.idNewBlockNameLabel = New System.Windows.Forms.Label()
        Me.idOldBlockNameLabel = New System.Windows.Forms.Label()
        Me.idBlocksQutLabel = New System.Windows.Forms.Label()
        Me.idNewBlockNameTextBox = New System.Windows.Forms.TextBox()
        Me.idBlocksQut = New System.Windows.Forms.Label()
        Me.idBlockLayerNameLabel = New System.Windows.Forms.Label()
        Me.idBlockLayerNameShow = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'idGetBlockOne
        '
        Me.idGetBlockOne.Location = New System.Drawing.Point(54, 180)
        Me.idGetBlockOne.Name = "idGetBlockOne"
        Me.idGetBlockOne.Size = New System.Drawing.Size(130, 40)
        Me.idGetBlockOne.TabIndex = 1
        Me.idGetBlockOne.Text = "選取圖塊"
        Me.idGetBlockOne.UseVisualStyleBackColor = True
        '
        'idCompleteButton
        '
        Me.idCompleteButton.Font = New System.Drawing.Font("微軟正黑體", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCompleteButton.ForeColor = System.Drawing.Color.Red
        Me.idCompleteButton.Location = New System.Drawing.Point(226, 180)
        Me.idCompleteButton.Name = "idCompleteButton"
        Me.idCompleteButton.Size = New System.Drawing.Size(130, 40)
        Me.idCompleteButton.TabIndex = 28
        Me.idCompleteButton.Text = "完成"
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
        Me.idQuit.Location = New System.Drawing.Point(398, 180)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(130, 40)
        Me.idQuit.TabIndex = 0
        Me.idQuit.Text = "結束"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idOldBlockNameLabelShow
        '
        Me.idOldBlockNameLabelShow.AutoSize = True
        Me.idOldBlockNameLabelShow.Location = New System.Drawing.Point(140, 86)
        Me.idOldBlockNameLabelShow.Name = "idOldBlockNameLabelShow"
        Me.idOldBlockNameLabelShow.Size = New System.Drawing.Size(0, 22)
        Me.idOldBlockNameLabelShow.TabIndex = 26
        '
        'idNewBlockNameLabel
        '
        Me.idNewBlockNameLabel.AutoSize = True
        Me.idNewBlockNameLabel.Location = New System.Drawing.Point(41, 131)
        Me.idNewBlockNameLabel.Name = "idNewBlockNameLabel"
        Me.idNewBlockNameLabel.Size = New System.Drawing.Size(95, 22)
        Me.idNewBlockNameLabel.TabIndex = 25
        Me.idNewBlockNameLabel.Text = "更新名稱："
        '
        'idOldBlockNameLabel
        '
        Me.idOldBlockNameLabel.AutoSize = True
        Me.idOldBlockNameLabel.Location = New System.Drawing.Point(41, 86)
        Me.idOldBlockNameLabel.Name = "idOldBlockNameLabel"
        Me.idOldBlockNameLabel.Size = New System.Drawing.Size(95, 22)
        Me.idOldBlockNameLabel.TabIndex = 24
        Me.idOldBlockNameLabel.Text = "圖塊名稱："
        '
        'idBlocksQutLabel
        '
        Me.idBlocksQutLabel.AutoSize = True
        Me.idBlocksQutLabel.Location = New System.Drawing.Point(41, 41)
        Me.idBlocksQutLabel.Name = "idBlocksQutLabel"
        Me.idBlocksQutLabel.Size = New System.Drawing.Size(95, 22)
        Me.idBlocksQutLabel.TabIndex = 20
        Me.idBlocksQutLabel.Text = "圖塊總數："
        '
        'idNewBlockNameTextBox
        '
        Me.idNewBlockNameTextBox.Location = New System.Drawing.Point(140, 127)
        Me.idNewBlockNameTextBox.Name = "idNewBlockNameTextBox"
        Me.idNewBlockNameTextBox.Size = New System.Drawing.Size(400, 30)
        Me.idNewBlockNameTextBox.TabIndex = 30
        '
        'idBlocksQut
        '
        Me.idBlocksQut.AutoSize = True
        Me.idBlocksQut.Location = New System.Drawing.Point(140, 41)
        Me.idBlocksQut.Name = "idBlocksQut"
        Me.idBlocksQut.Size = New System.Drawing.Size(0, 22)
        Me.idBlocksQut.TabIndex = 22
        '
        'idBlockLayerNameLabel
        '
        Me.idBlockLayerNameLabel.AutoSize = True
        Me.idBlockLayerNameLabel.Location = New System.Drawing.Point(240, 41)
        Me.idBlockLayerNameLabel.Name = "idBlockLayerNameLabel"
        Me.idBlockLayerNameLabel.Size = New System.Drawing.Size(61, 22)
        Me.idBlockLayerNameLabel.TabIndex = 31
        Me.idBlockLayerNameLabel.Text = "圖層："
        '
        'idBlockLayerNameShow
        '
        Me.idBlockLayerNameShow.AutoSize = True
        Me.idBlockLayerNameShow.Location = New System.Drawing.Point(300, 41)
        Me.idBlockLayerNameShow.Name = "idBlockLayerNameShow"
        Me.idBlockLayerNameShow.Size = New System.Drawing.Size(0, 22)
        Me.idBlockLayerNameShow.TabIndex = 32
        '
        'idBlockRenameDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 255)
        Me.Controls.Add(Me.idBlockLayerNameShow)
        Me.Controls.Add(Me.idBlockLayerNameLabel)
        Me.Controls.Add(Me.idGetBlockOne)
        Me.Controls.Add(Me.idCompleteButton)
        Me.Controls.Add(Me.idRenameOK)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.idOldBlockNameLabelShow)
        Me.Controls.Add(Me.idNewBlockNameLabel)
        Me.Controls.Add(Me.idOldBlockNameLabel)
        Me.Controls.Add(Me.idBlocksQut)
        Me.Controls.Add(Me.idBlocksQutLabel)
        Me.Controls.Add(Me.idNewBlockNameTextBox)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idBlockRenameDia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 圖塊更名"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents idGetBlockOne As Button
    Friend WithEvents idCompleteButton As Button
    Friend WithEvents idRenameOK As Button
    Friend WithEvents idQuit As Button
    Friend WithEvents idOldBlockNameLabelShow As Label
    Friend WithEvents idNewBlockNameLabel As Label
    Friend WithEvents idOldBlockNameLabel As Label
    Friend WithEvents idBlocksQutLabel As Label
    Friend WithEvents idNewBlockNameTextBox As TextBox
    Friend WithEvents idBlocksQut As Label
    Friend WithEvents idBlockLayerNameLabel As Label
    Friend WithEvents idBlockLayerNameShow As Label
End Class
