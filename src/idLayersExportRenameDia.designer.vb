<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class idLayersExportRenameDia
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
    '請避免使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idLayersExportRenameDia))
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.OK_Button = New System.Windows.Forms.Button()
        Me.Cancel_Button = New System.Windows.Forms.Button()
        Me.idExportNameTextBox = New System.Windows.Forms.TextBox()
        Me.idExportNameLabel = New System.Windows.Forms.Label()
        Me.idExportNewNameTextBox = New System.Windows.Forms.TextBox()
        Me.idExportNewNameLabel = New System.Windows.Forms.Label()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TableLayoutPanel1.ColumnCount = 2
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.OK_Button, 0, 0)
        Me.TableLayoutPanel1.Controls.Add(Me.Cancel_Button, 1, 0)
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(79, 106)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(244, 48)
        Me.TableLayoutPanel1.TabIndex = 0
        '
        'OK_Button
        '
        Me.OK_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.OK_Button.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.OK_Button.Location = New System.Drawing.Point(16, 8)
        Me.OK_Button.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.OK_Button.Name = "OK_Button"
        Me.OK_Button.Size = New System.Drawing.Size(90, 32)
        Me.OK_Button.TabIndex = 0
        Me.OK_Button.Text = "更名"
        '
        'Cancel_Button
        '
        Me.Cancel_Button.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.Cancel_Button.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Cancel_Button.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Cancel_Button.Location = New System.Drawing.Point(138, 8)
        Me.Cancel_Button.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.Cancel_Button.Name = "Cancel_Button"
        Me.Cancel_Button.Size = New System.Drawing.Size(90, 32)
        Me.Cancel_Button.TabIndex = 1
        Me.Cancel_Button.Text = "取消"
        '
        'idExportNameTextBox
        '
        Me.idExportNameTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExportNameTextBox.Location = New System.Drawing.Point(134, 12)
        Me.idExportNameTextBox.Name = "idExportNameTextBox"
        Me.idExportNameTextBox.ReadOnly = True
        Me.idExportNameTextBox.Size = New System.Drawing.Size(246, 30)
        Me.idExportNameTextBox.TabIndex = 21
        '
        'idExportNameLabel
        '
        Me.idExportNameLabel.AutoSize = True
        Me.idExportNameLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExportNameLabel.Location = New System.Drawing.Point(22, 16)
        Me.idExportNameLabel.Name = "idExportNameLabel"
        Me.idExportNameLabel.Size = New System.Drawing.Size(112, 22)
        Me.idExportNameLabel.TabIndex = 22
        Me.idExportNameLabel.Text = "原檔案名稱："
        '
        'idExportNewNameTextBox
        '
        Me.idExportNewNameTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExportNewNameTextBox.Location = New System.Drawing.Point(134, 54)
        Me.idExportNewNameTextBox.Name = "idExportNewNameTextBox"
        Me.idExportNewNameTextBox.Size = New System.Drawing.Size(246, 30)
        Me.idExportNewNameTextBox.TabIndex = 2
        '
        'idExportNewNameLabel
        '
        Me.idExportNewNameLabel.AutoSize = True
        Me.idExportNewNameLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExportNewNameLabel.Location = New System.Drawing.Point(22, 58)
        Me.idExportNewNameLabel.Name = "idExportNewNameLabel"
        Me.idExportNewNameLabel.Size = New System.Drawing.Size(112, 22)
        Me.idExportNewNameLabel.TabIndex = 24
        Me.idExportNewNameLabel.Text = "新檔案名稱："
        '
        'idLayersExportRenameDia
        '
        Me.AcceptButton = Me.OK_Button
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.Cancel_Button
        Me.ClientSize = New System.Drawing.Size(402, 175)
        Me.Controls.Add(Me.idExportNewNameTextBox)
        Me.Controls.Add(Me.idExportNewNameLabel)
        Me.Controls.Add(Me.idExportNameTextBox)
        Me.Controls.Add(Me.idExportNameLabel)
        Me.Controls.Add(Me.TableLayoutPanel1)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idLayersExportRenameDia"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 更名匯出圖層檔案"
        Me.TopMost = True
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents TableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents OK_Button As Button
    Friend WithEvents Cancel_Button As Button
    Friend WithEvents idExportNameTextBox As TextBox
    Friend WithEvents idExportNameLabel As Label
    Friend WithEvents idExportNewNameTextBox As TextBox
    Friend WithEvents idExportNewNameLabel As Label
End Class
