<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idBlocksManageDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idBlocksManageDia))
        Me.idBlocksListBox = New System.Windows.Forms.ListBox()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idRenameOK = New System.Windows.Forms.Button()
        Me.idExcel = New System.Windows.Forms.Button()
        Me.idGetBlockOne = New System.Windows.Forms.Button()
        Me.idGetBlocksAll = New System.Windows.Forms.Button()
        Me.idGetBlocksMany = New System.Windows.Forms.Button()
        Me.idNewBlockNameLabel = New System.Windows.Forms.Label()
        Me.idOldBlockNameLabel = New System.Windows.Forms.Label()
        Me.idBlocksQutLabel = New System.Windows.Forms.Label()
        Me.idNewBlockNameTextBox = New System.Windows.Forms.TextBox()
        Me.idOldBlockNameLabelShow = New System.Windows.Forms.Label()
        Me.idBlocksQut = New System.Windows.Forms.Label()
        Me.idBlockLayerNameLabel = New System.Windows.Forms.Label()
        Me.idBlockLayerNameShow = New System.Windows.Forms.Label()
        Me.idCompleteButton = New System.Windows.Forms.Button()
        Me.idTable = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'idBlocksListBox
        '
        Me.idBlocksListBox.FormattingEnabled = True
        Me.idBlocksListBox.ItemHeight = 22
        Me.idBlocksListBox.Location = New System.Drawing.Point(11, 12)
        Me.idBlocksListBox.Name = "idBlocksListBox"
        Me.idBlocksListBox.Size = New System.Drawing.Size(500, 290)
        Me.idBlocksListBox.Sorted = True
        Me.idBlocksListBox.TabIndex = 6
        '
        'idQuit
        '
        Me.idQuit.Location = New System.Drawing.Point(361, 500)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(130, 40)
        Me.idQuit.TabIndex = 0
        Me.idQuit.Text = "結束"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idRenameOK
        '
        Me.idRenameOK.Location = New System.Drawing.Point(401, 387)
        Me.idRenameOK.Name = "idRenameOK"
        Me.idRenameOK.Size = New System.Drawing.Size(90, 36)
        Me.idRenameOK.TabIndex = 8
        Me.idRenameOK.Text = "更名"
        Me.idRenameOK.UseVisualStyleBackColor = True
        '
        'idExcel
        '
        Me.idExcel.Location = New System.Drawing.Point(31, 500)
        Me.idExcel.Name = "idExcel"
        Me.idExcel.Size = New System.Drawing.Size(130, 40)
        Me.idExcel.TabIndex = 4
        Me.idExcel.Text = "匯出 Excel"
        Me.idExcel.UseVisualStyleBackColor = True
        '
        'idGetBlockOne
        '
        Me.idGetBlockOne.Location = New System.Drawing.Point(31, 440)
        Me.idGetBlockOne.Name = "idGetBlockOne"
        Me.idGetBlockOne.Size = New System.Drawing.Size(130, 40)
        Me.idGetBlockOne.TabIndex = 3
        Me.idGetBlockOne.Text = "單一圖塊"
        Me.idGetBlockOne.UseVisualStyleBackColor = True
        '
        'idGetBlocksAll
        '
        Me.idGetBlocksAll.Location = New System.Drawing.Point(196, 440)
        Me.idGetBlocksAll.Name = "idGetBlocksAll"
        Me.idGetBlocksAll.Size = New System.Drawing.Size(130, 40)
        Me.idGetBlocksAll.TabIndex = 2
        Me.idGetBlocksAll.Text = "全部圖塊"
        Me.idGetBlocksAll.UseVisualStyleBackColor = True
        '
        'idGetBlocksMany
        '
        Me.idGetBlocksMany.Location = New System.Drawing.Point(361, 440)
        Me.idGetBlocksMany.Name = "idGetBlocksMany"
        Me.idGetBlocksMany.Size = New System.Drawing.Size(130, 40)
        Me.idGetBlocksMany.TabIndex = 1
        Me.idGetBlocksMany.Text = "選擇圖塊"
        Me.idGetBlocksMany.UseVisualStyleBackColor = True
        '
        'idNewBlockNameLabel
        '
        Me.idNewBlockNameLabel.AutoSize = True
        Me.idNewBlockNameLabel.Location = New System.Drawing.Point(27, 394)
        Me.idNewBlockNameLabel.Name = "idNewBlockNameLabel"
        Me.idNewBlockNameLabel.Size = New System.Drawing.Size(95, 22)
        Me.idNewBlockNameLabel.TabIndex = 10
        Me.idNewBlockNameLabel.Text = "更新名稱："
        '
        'idOldBlockNameLabel
        '
        Me.idOldBlockNameLabel.AutoSize = True
        Me.idOldBlockNameLabel.Location = New System.Drawing.Point(27, 362)
        Me.idOldBlockNameLabel.Name = "idOldBlockNameLabel"
        Me.idOldBlockNameLabel.Size = New System.Drawing.Size(95, 22)
        Me.idOldBlockNameLabel.TabIndex = 11
        Me.idOldBlockNameLabel.Text = "圖塊名稱："
        '
        'idBlocksQutLabel
        '
        Me.idBlocksQutLabel.AutoSize = True
        Me.idBlocksQutLabel.Location = New System.Drawing.Point(27, 326)
        Me.idBlocksQutLabel.Name = "idBlocksQutLabel"
        Me.idBlocksQutLabel.Size = New System.Drawing.Size(95, 22)
        Me.idBlocksQutLabel.TabIndex = 13
        Me.idBlocksQutLabel.Text = "圖塊總數："
        '
        'idNewBlockNameTextBox
        '
        Me.idNewBlockNameTextBox.Location = New System.Drawing.Point(120, 390)
        Me.idNewBlockNameTextBox.Name = "idNewBlockNameTextBox"
        Me.idNewBlockNameTextBox.Size = New System.Drawing.Size(270, 30)
        Me.idNewBlockNameTextBox.TabIndex = 7
        '
        'idOldBlockNameLabelShow
        '
        Me.idOldBlockNameLabelShow.AutoSize = True
        Me.idOldBlockNameLabelShow.Location = New System.Drawing.Point(120, 362)
        Me.idOldBlockNameLabelShow.Name = "idOldBlockNameLabelShow"
        Me.idOldBlockNameLabelShow.Size = New System.Drawing.Size(0, 22)
        Me.idOldBlockNameLabelShow.TabIndex = 12
        '
        'idBlocksQut
        '
        Me.idBlocksQut.AutoSize = True
        Me.idBlocksQut.Location = New System.Drawing.Point(120, 326)
        Me.idBlocksQut.Name = "idBlocksQut"
        Me.idBlocksQut.Size = New System.Drawing.Size(0, 22)
        Me.idBlocksQut.TabIndex = 14
        '
        'idBlockLayerNameLabel
        '
        Me.idBlockLayerNameLabel.AutoSize = True
        Me.idBlockLayerNameLabel.Location = New System.Drawing.Point(203, 326)
        Me.idBlockLayerNameLabel.Name = "idBlockLayerNameLabel"
        Me.idBlockLayerNameLabel.Size = New System.Drawing.Size(61, 22)
        Me.idBlockLayerNameLabel.TabIndex = 15
        Me.idBlockLayerNameLabel.Text = "圖層："
        '
        'idBlockLayerNameShow
        '
        Me.idBlockLayerNameShow.AutoSize = True
        Me.idBlockLayerNameShow.Location = New System.Drawing.Point(255, 326)
        Me.idBlockLayerNameShow.Name = "idBlockLayerNameShow"
        Me.idBlockLayerNameShow.Size = New System.Drawing.Size(0, 22)
        Me.idBlockLayerNameShow.TabIndex = 16
        '
        'idCompleteButton
        '
        Me.idCompleteButton.Font = New System.Drawing.Font("微軟正黑體", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCompleteButton.ForeColor = System.Drawing.Color.Red
        Me.idCompleteButton.Location = New System.Drawing.Point(401, 387)
        Me.idCompleteButton.Name = "idCompleteButton"
        Me.idCompleteButton.Size = New System.Drawing.Size(90, 36)
        Me.idCompleteButton.TabIndex = 9
        Me.idCompleteButton.Text = "完成"
        Me.idCompleteButton.UseVisualStyleBackColor = True
        '
        'idTable
        '
        Me.idTable.Location = New System.Drawing.Point(196, 500)
        Me.idTable.Name = "idTable"
        Me.idTable.Size = New System.Drawing.Size(130, 40)
        Me.idTable.TabIndex = 5
        Me.idTable.Text = "建立圖例"
        Me.idTable.UseVisualStyleBackColor = True
        '
        'idBlocksManageDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(522, 560)
        Me.Controls.Add(Me.idTable)
        Me.Controls.Add(Me.idCompleteButton)
        Me.Controls.Add(Me.idBlockLayerNameShow)
        Me.Controls.Add(Me.idBlockLayerNameLabel)
        Me.Controls.Add(Me.idBlocksQut)
        Me.Controls.Add(Me.idOldBlockNameLabelShow)
        Me.Controls.Add(Me.idNewBlockNameTextBox)
        Me.Controls.Add(Me.idBlocksQutLabel)
        Me.Controls.Add(Me.idOldBlockNameLabel)
        Me.Controls.Add(Me.idNewBlockNameLabel)
        Me.Controls.Add(Me.idGetBlocksMany)
        Me.Controls.Add(Me.idGetBlocksAll)
        Me.Controls.Add(Me.idGetBlockOne)
        Me.Controls.Add(Me.idExcel)
        Me.Controls.Add(Me.idRenameOK)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.idBlocksListBox)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idBlocksManageDia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 圖塊計算器"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents idBlocksListBox As Windows.Forms.ListBox
    Friend WithEvents idQuit As Windows.Forms.Button
    Friend WithEvents idRenameOK As Windows.Forms.Button
    Friend WithEvents idExcel As Windows.Forms.Button
    Friend WithEvents idGetBlockOne As Windows.Forms.Button
    Friend WithEvents idGetBlocksAll As Windows.Forms.Button
    Friend WithEvents idGetBlocksMany As Windows.Forms.Button
    Friend WithEvents idNewBlockNameLabel As Windows.Forms.Label
    Friend WithEvents idOldBlockNameLabel As Windows.Forms.Label
    Friend WithEvents idBlocksQutLabel As Windows.Forms.Label
    Friend WithEvents idNewBlockNameTextBox As Windows.Forms.TextBox
    Friend WithEvents idOldBlockNameLabelShow As Windows.Forms.Label
    Friend WithEvents idBlocksQut As Windows.Forms.Label
    Friend WithEvents idBlockLayerNameLabel As Windows.Forms.Label
    Friend WithEvents idBlockLayerNameShow As Windows.Forms.Label
    Friend WithEvents idCompleteButton As Windows.Forms.Button
    Friend WithEvents idTable As Windows.Forms.Button
End Class
