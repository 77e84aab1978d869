<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idDesignCenterMyBlocksEditDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idDesignCenterMyBlocksEditDia))
        Me.idOK = New System.Windows.Forms.Button()
        Me.idDCMyBlocksName = New System.Windows.Forms.Label()
        Me.idDCMyBlocksNameLabel = New System.Windows.Forms.Label()
        Me.idMyBlocksListBox = New System.Windows.Forms.ListBox()
        Me.idGroupBox = New System.Windows.Forms.GroupBox()
        Me.idDelete = New System.Windows.Forms.Button()
        Me.idDeleteName = New System.Windows.Forms.Label()
        Me.idDeleteLabel = New System.Windows.Forms.Label()
        Me.idNew = New System.Windows.Forms.Button()
        Me.idNewTextBox = New System.Windows.Forms.TextBox()
        Me.idNewLabel = New System.Windows.Forms.Label()
        Me.idRename = New System.Windows.Forms.Button()
        Me.idRenameTextBox = New System.Windows.Forms.TextBox()
        Me.idRenameLabel = New System.Windows.Forms.Label()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idEditBlocks = New System.Windows.Forms.Button()
        Me.idGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'idOK
        '
        Me.idOK.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idOK.Location = New System.Drawing.Point(240, 182)
        Me.idOK.Name = "idOK"
        Me.idOK.Size = New System.Drawing.Size(90, 32)
        Me.idOK.TabIndex = 4
        Me.idOK.Text = "確定"
        Me.idOK.UseVisualStyleBackColor = True
        '
        'idDCMyBlocksName
        '
        Me.idDCMyBlocksName.AutoSize = True
        Me.idDCMyBlocksName.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDCMyBlocksName.Location = New System.Drawing.Point(72, 187)
        Me.idDCMyBlocksName.Name = "idDCMyBlocksName"
        Me.idDCMyBlocksName.Size = New System.Drawing.Size(0, 22)
        Me.idDCMyBlocksName.TabIndex = 6
        '
        'idDCMyBlocksNameLabel
        '
        Me.idDCMyBlocksNameLabel.AutoSize = True
        Me.idDCMyBlocksNameLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDCMyBlocksNameLabel.Location = New System.Drawing.Point(6, 187)
        Me.idDCMyBlocksNameLabel.Name = "idDCMyBlocksNameLabel"
        Me.idDCMyBlocksNameLabel.Size = New System.Drawing.Size(78, 22)
        Me.idDCMyBlocksNameLabel.TabIndex = 7
        Me.idDCMyBlocksNameLabel.Text = "圖庫組："
        '
        'idMyBlocksListBox
        '
        Me.idMyBlocksListBox.FormattingEnabled = True
        Me.idMyBlocksListBox.ItemHeight = 22
        Me.idMyBlocksListBox.Location = New System.Drawing.Point(11, 8)
        Me.idMyBlocksListBox.Name = "idMyBlocksListBox"
        Me.idMyBlocksListBox.Size = New System.Drawing.Size(320, 158)
        Me.idMyBlocksListBox.Sorted = True
        Me.idMyBlocksListBox.TabIndex = 5
        '
        'idGroupBox
        '
        Me.idGroupBox.Controls.Add(Me.idDelete)
        Me.idGroupBox.Controls.Add(Me.idDeleteName)
        Me.idGroupBox.Controls.Add(Me.idDeleteLabel)
        Me.idGroupBox.Controls.Add(Me.idNew)
        Me.idGroupBox.Controls.Add(Me.idNewTextBox)
        Me.idGroupBox.Controls.Add(Me.idNewLabel)
        Me.idGroupBox.Controls.Add(Me.idRename)
        Me.idGroupBox.Controls.Add(Me.idRenameTextBox)
        Me.idGroupBox.Controls.Add(Me.idRenameLabel)
        Me.idGroupBox.Location = New System.Drawing.Point(6, 235)
        Me.idGroupBox.Name = "idGroupBox"
        Me.idGroupBox.Size = New System.Drawing.Size(330, 170)
        Me.idGroupBox.TabIndex = 8
        Me.idGroupBox.TabStop = False
        Me.idGroupBox.Text = "編輯圖庫組"
        '
        'idDelete
        '
        Me.idDelete.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDelete.Location = New System.Drawing.Point(234, 118)
        Me.idDelete.Name = "idDelete"
        Me.idDelete.Size = New System.Drawing.Size(90, 32)
        Me.idDelete.TabIndex = 23
        Me.idDelete.Text = "刪除"
        Me.idDelete.UseVisualStyleBackColor = True
        '
        'idDeleteName
        '
        Me.idDeleteName.AutoSize = True
        Me.idDeleteName.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDeleteName.Location = New System.Drawing.Point(70, 123)
        Me.idDeleteName.Name = "idDeleteName"
        Me.idDeleteName.Size = New System.Drawing.Size(0, 22)
        Me.idDeleteName.TabIndex = 24
        '
        'idDeleteLabel
        '
        Me.idDeleteLabel.AutoSize = True
        Me.idDeleteLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDeleteLabel.Location = New System.Drawing.Point(2, 123)
        Me.idDeleteLabel.Name = "idDeleteLabel"
        Me.idDeleteLabel.Size = New System.Drawing.Size(78, 22)
        Me.idDeleteLabel.TabIndex = 25
        Me.idDeleteLabel.Text = "圖庫組："
        '
        'idNew
        '
        Me.idNew.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idNew.Location = New System.Drawing.Point(234, 74)
        Me.idNew.Name = "idNew"
        Me.idNew.Size = New System.Drawing.Size(90, 32)
        Me.idNew.TabIndex = 22
        Me.idNew.Text = "新建"
        Me.idNew.UseVisualStyleBackColor = True
        '
        'idNewTextBox
        '
        Me.idNewTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idNewTextBox.Location = New System.Drawing.Point(70, 75)
        Me.idNewTextBox.Name = "idNewTextBox"
        Me.idNewTextBox.Size = New System.Drawing.Size(160, 30)
        Me.idNewTextBox.TabIndex = 20
        '
        'idNewLabel
        '
        Me.idNewLabel.AutoSize = True
        Me.idNewLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idNewLabel.Location = New System.Drawing.Point(2, 79)
        Me.idNewLabel.Name = "idNewLabel"
        Me.idNewLabel.Size = New System.Drawing.Size(78, 22)
        Me.idNewLabel.TabIndex = 21
        Me.idNewLabel.Text = "新名稱："
        '
        'idRename
        '
        Me.idRename.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRename.Location = New System.Drawing.Point(234, 30)
        Me.idRename.Name = "idRename"
        Me.idRename.Size = New System.Drawing.Size(90, 32)
        Me.idRename.TabIndex = 19
        Me.idRename.Text = "更名"
        Me.idRename.UseVisualStyleBackColor = True
        '
        'idRenameTextBox
        '
        Me.idRenameTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRenameTextBox.Location = New System.Drawing.Point(70, 31)
        Me.idRenameTextBox.Name = "idRenameTextBox"
        Me.idRenameTextBox.Size = New System.Drawing.Size(160, 30)
        Me.idRenameTextBox.TabIndex = 17
        '
        'idRenameLabel
        '
        Me.idRenameLabel.AutoSize = True
        Me.idRenameLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRenameLabel.Location = New System.Drawing.Point(2, 35)
        Me.idRenameLabel.Name = "idRenameLabel"
        Me.idRenameLabel.Size = New System.Drawing.Size(78, 22)
        Me.idRenameLabel.TabIndex = 18
        Me.idRenameLabel.Text = "更名稱："
        '
        'idQuit
        '
        Me.idQuit.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idQuit.Location = New System.Drawing.Point(240, 420)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(90, 32)
        Me.idQuit.TabIndex = 9
        Me.idQuit.Text = "取消"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idEditBlocks
        '
        Me.idEditBlocks.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idEditBlocks.Location = New System.Drawing.Point(11, 420)
        Me.idEditBlocks.Name = "idEditBlocks"
        Me.idEditBlocks.Size = New System.Drawing.Size(220, 32)
        Me.idEditBlocks.TabIndex = 10
        Me.idEditBlocks.Text = "編輯圖庫"
        Me.idEditBlocks.UseVisualStyleBackColor = True
        '
        'idDesignCenterMyBlocksEditDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 475)
        Me.Controls.Add(Me.idEditBlocks)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.idGroupBox)
        Me.Controls.Add(Me.idOK)
        Me.Controls.Add(Me.idDCMyBlocksName)
        Me.Controls.Add(Me.idDCMyBlocksNameLabel)
        Me.Controls.Add(Me.idMyBlocksListBox)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idDesignCenterMyBlocksEditDia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 編輯圖庫組"
        Me.TopMost = True
        Me.idGroupBox.ResumeLayout(False)
        Me.idGroupBox.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents idOK As Button
    Friend WithEvents idDCMyBlocksName As Label
    Friend WithEvents idDCMyBlocksNameLabel As Label
    Friend WithEvents idMyBlocksListBox As ListBox
    Friend WithEvents idGroupBox As GroupBox
    Friend WithEvents idDelete As Button
    Friend WithEvents idDeleteName As Label
    Friend WithEvents idDeleteLabel As Label
    Friend WithEvents idNew As Button
    Friend WithEvents idNewTextBox As TextBox
    Friend WithEvents idNewLabel As Label
    Friend WithEvents idRename As Button
    Friend WithEvents idRenameTextBox As TextBox
    Friend WithEvents idRenameLabel As Label
    Friend WithEvents idQuit As Button
    Friend WithEvents idEditBlocks As Button
End Class
