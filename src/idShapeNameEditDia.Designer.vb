<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idShapeNameEditDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idShapeNameEditDia))
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.idRowSpace = New System.Windows.Forms.Label()
        Me.idFontSize = New System.Windows.Forms.Label()
        Me.idRowSpaceTextBox = New System.Windows.Forms.TextBox()
        Me.idFontSizeTextBox = New System.Windows.Forms.TextBox()
        Me.idCompleteButton = New System.Windows.Forms.Button()
        Me.idSaveOK = New System.Windows.Forms.Button()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idEditLayerName = New System.Windows.Forms.TextBox()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.idRowSpace)
        Me.GroupBox1.Controls.Add(Me.idFontSize)
        Me.GroupBox1.Controls.Add(Me.idRowSpaceTextBox)
        Me.GroupBox1.Controls.Add(Me.idFontSizeTextBox)
        Me.GroupBox1.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(31, 396)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(340, 80)
        Me.GroupBox1.TabIndex = 19
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "顯示設定"
        '
        'idRowSpace
        '
        Me.idRowSpace.AutoSize = True
        Me.idRowSpace.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRowSpace.Location = New System.Drawing.Point(183, 36)
        Me.idRowSpace.Name = "idRowSpace"
        Me.idRowSpace.Size = New System.Drawing.Size(78, 22)
        Me.idRowSpace.TabIndex = 6
        Me.idRowSpace.Text = "行距大小"
        '
        'idFontSize
        '
        Me.idFontSize.AutoSize = True
        Me.idFontSize.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idFontSize.Location = New System.Drawing.Point(40, 36)
        Me.idFontSize.Name = "idFontSize"
        Me.idFontSize.Size = New System.Drawing.Size(78, 22)
        Me.idFontSize.TabIndex = 5
        Me.idFontSize.Text = "字型大小"
        '
        'idRowSpaceTextBox
        '
        Me.idRowSpaceTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRowSpaceTextBox.Location = New System.Drawing.Point(261, 32)
        Me.idRowSpaceTextBox.Name = "idRowSpaceTextBox"
        Me.idRowSpaceTextBox.Size = New System.Drawing.Size(40, 30)
        Me.idRowSpaceTextBox.TabIndex = 3
        Me.idRowSpaceTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'idFontSizeTextBox
        '
        Me.idFontSizeTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idFontSizeTextBox.Location = New System.Drawing.Point(118, 32)
        Me.idFontSizeTextBox.Name = "idFontSizeTextBox"
        Me.idFontSizeTextBox.Size = New System.Drawing.Size(40, 30)
        Me.idFontSizeTextBox.TabIndex = 2
        Me.idFontSizeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'idCompleteButton
        '
        Me.idCompleteButton.Font = New System.Drawing.Font("微軟正黑體", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCompleteButton.ForeColor = System.Drawing.Color.Red
        Me.idCompleteButton.Location = New System.Drawing.Point(47, 485)
        Me.idCompleteButton.Name = "idCompleteButton"
        Me.idCompleteButton.Size = New System.Drawing.Size(130, 40)
        Me.idCompleteButton.TabIndex = 18
        Me.idCompleteButton.Text = "儲存完成"
        Me.idCompleteButton.UseVisualStyleBackColor = True
        '
        'idSaveOK
        '
        Me.idSaveOK.Enabled = False
        Me.idSaveOK.Location = New System.Drawing.Point(47, 485)
        Me.idSaveOK.Name = "idSaveOK"
        Me.idSaveOK.Size = New System.Drawing.Size(130, 40)
        Me.idSaveOK.TabIndex = 16
        Me.idSaveOK.Text = "儲存"
        Me.idSaveOK.UseVisualStyleBackColor = True
        '
        'idQuit
        '
        Me.idQuit.Location = New System.Drawing.Point(233, 485)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(130, 40)
        Me.idQuit.TabIndex = 15
        Me.idQuit.Text = "結束"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idEditLayerName
        '
        Me.idEditLayerName.Location = New System.Drawing.Point(21, 29)
        Me.idEditLayerName.Multiline = True
        Me.idEditLayerName.Name = "idEditLayerName"
        Me.idEditLayerName.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.idEditLayerName.Size = New System.Drawing.Size(360, 360)
        Me.idEditLayerName.TabIndex = 17
        '
        'idShapeNameEditDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(402, 555)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.idCompleteButton)
        Me.Controls.Add(Me.idSaveOK)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.idEditLayerName)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idShapeNameEditDia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 建立【外形名稱】選單"
        Me.TopMost = True
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents idRowSpace As System.Windows.Forms.Label
    Friend WithEvents idFontSize As System.Windows.Forms.Label
    Friend WithEvents idRowSpaceTextBox As System.Windows.Forms.TextBox
    Friend WithEvents idFontSizeTextBox As System.Windows.Forms.TextBox
    Friend WithEvents idCompleteButton As System.Windows.Forms.Button
    Friend WithEvents idSaveOK As System.Windows.Forms.Button
    Friend WithEvents idQuit As System.Windows.Forms.Button
    Friend WithEvents idEditLayerName As System.Windows.Forms.TextBox
End Class
