<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class idRegionNameEditDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idRegionNameEditDia))
        Me.idSpaceFrame = New System.Windows.Forms.GroupBox()
        Me.idRadioButton9 = New System.Windows.Forms.RadioButton()
        Me.idRadioButton8 = New System.Windows.Forms.RadioButton()
        Me.idRadioButton7 = New System.Windows.Forms.RadioButton()
        Me.idRadioButton6 = New System.Windows.Forms.RadioButton()
        Me.idRadioButton5 = New System.Windows.Forms.RadioButton()
        Me.idRadioButton4 = New System.Windows.Forms.RadioButton()
        Me.idRadioButton3 = New System.Windows.Forms.RadioButton()
        Me.idRadioButton2 = New System.Windows.Forms.RadioButton()
        Me.idRadioButton1 = New System.Windows.Forms.RadioButton()
        Me.idEditLayerName = New System.Windows.Forms.TextBox()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idSaveOK = New System.Windows.Forms.Button()
        Me.idFontSize = New System.Windows.Forms.Label()
        Me.idRowSpace = New System.Windows.Forms.Label()
        Me.idFontSizeTextBox = New System.Windows.Forms.TextBox()
        Me.idRowSpaceTextBox = New System.Windows.Forms.TextBox()
        Me.idCompleteButton = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.idSpaceFrame.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'idSpaceFrame
        '
        Me.idSpaceFrame.Controls.Add(Me.idRadioButton9)
        Me.idSpaceFrame.Controls.Add(Me.idRadioButton8)
        Me.idSpaceFrame.Controls.Add(Me.idRadioButton7)
        Me.idSpaceFrame.Controls.Add(Me.idRadioButton6)
        Me.idSpaceFrame.Controls.Add(Me.idRadioButton5)
        Me.idSpaceFrame.Controls.Add(Me.idRadioButton4)
        Me.idSpaceFrame.Controls.Add(Me.idRadioButton3)
        Me.idSpaceFrame.Controls.Add(Me.idRadioButton2)
        Me.idSpaceFrame.Controls.Add(Me.idRadioButton1)
        Me.idSpaceFrame.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idSpaceFrame.Location = New System.Drawing.Point(20, 20)
        Me.idSpaceFrame.Name = "idSpaceFrame"
        Me.idSpaceFrame.Size = New System.Drawing.Size(150, 508)
        Me.idSpaceFrame.TabIndex = 0
        Me.idSpaceFrame.TabStop = False
        Me.idSpaceFrame.Text = "空間類別"
        '
        'idRadioButton9
        '
        Me.idRadioButton9.AutoSize = True
        Me.idRadioButton9.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRadioButton9.Location = New System.Drawing.Point(26, 340)
        Me.idRadioButton9.Name = "idRadioButton9"
        Me.idRadioButton9.Size = New System.Drawing.Size(65, 26)
        Me.idRadioButton9.TabIndex = 8
        Me.idRadioButton9.Text = "其它"
        Me.idRadioButton9.UseVisualStyleBackColor = True
        '
        'idRadioButton8
        '
        Me.idRadioButton8.AutoSize = True
        Me.idRadioButton8.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRadioButton8.Location = New System.Drawing.Point(26, 302)
        Me.idRadioButton8.Name = "idRadioButton8"
        Me.idRadioButton8.Size = New System.Drawing.Size(99, 26)
        Me.idRadioButton8.TabIndex = 7
        Me.idRadioButton8.Text = "公共空間"
        Me.idRadioButton8.UseVisualStyleBackColor = True
        '
        'idRadioButton7
        '
        Me.idRadioButton7.AutoSize = True
        Me.idRadioButton7.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRadioButton7.Location = New System.Drawing.Point(26, 264)
        Me.idRadioButton7.Name = "idRadioButton7"
        Me.idRadioButton7.Size = New System.Drawing.Size(99, 26)
        Me.idRadioButton7.TabIndex = 6
        Me.idRadioButton7.Text = "商業空間"
        Me.idRadioButton7.UseVisualStyleBackColor = True
        '
        'idRadioButton6
        '
        Me.idRadioButton6.AutoSize = True
        Me.idRadioButton6.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRadioButton6.Location = New System.Drawing.Point(26, 226)
        Me.idRadioButton6.Name = "idRadioButton6"
        Me.idRadioButton6.Size = New System.Drawing.Size(99, 26)
        Me.idRadioButton6.TabIndex = 5
        Me.idRadioButton6.Text = "辦公空間"
        Me.idRadioButton6.UseVisualStyleBackColor = True
        '
        'idRadioButton5
        '
        Me.idRadioButton5.AutoSize = True
        Me.idRadioButton5.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRadioButton5.Location = New System.Drawing.Point(26, 188)
        Me.idRadioButton5.Name = "idRadioButton5"
        Me.idRadioButton5.Size = New System.Drawing.Size(65, 26)
        Me.idRadioButton5.TabIndex = 4
        Me.idRadioButton5.Text = "餐廳"
        Me.idRadioButton5.UseVisualStyleBackColor = True
        '
        'idRadioButton4
        '
        Me.idRadioButton4.AutoSize = True
        Me.idRadioButton4.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRadioButton4.Location = New System.Drawing.Point(26, 150)
        Me.idRadioButton4.Name = "idRadioButton4"
        Me.idRadioButton4.Size = New System.Drawing.Size(65, 26)
        Me.idRadioButton4.TabIndex = 3
        Me.idRadioButton4.Text = "飯店"
        Me.idRadioButton4.UseVisualStyleBackColor = True
        '
        'idRadioButton3
        '
        Me.idRadioButton3.AutoSize = True
        Me.idRadioButton3.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRadioButton3.Location = New System.Drawing.Point(26, 112)
        Me.idRadioButton3.Name = "idRadioButton3"
        Me.idRadioButton3.Size = New System.Drawing.Size(65, 26)
        Me.idRadioButton3.TabIndex = 2
        Me.idRadioButton3.Text = "商場"
        Me.idRadioButton3.UseVisualStyleBackColor = True
        '
        'idRadioButton2
        '
        Me.idRadioButton2.AutoSize = True
        Me.idRadioButton2.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRadioButton2.Location = New System.Drawing.Point(26, 74)
        Me.idRadioButton2.Name = "idRadioButton2"
        Me.idRadioButton2.Size = New System.Drawing.Size(65, 26)
        Me.idRadioButton2.TabIndex = 1
        Me.idRadioButton2.Text = "商店"
        Me.idRadioButton2.UseVisualStyleBackColor = True
        '
        'idRadioButton1
        '
        Me.idRadioButton1.AutoSize = True
        Me.idRadioButton1.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRadioButton1.Location = New System.Drawing.Point(26, 36)
        Me.idRadioButton1.Name = "idRadioButton1"
        Me.idRadioButton1.Size = New System.Drawing.Size(65, 26)
        Me.idRadioButton1.TabIndex = 0
        Me.idRadioButton1.Text = "住宅"
        Me.idRadioButton1.UseVisualStyleBackColor = True
        '
        'idEditLayerName
        '
        Me.idEditLayerName.Location = New System.Drawing.Point(200, 32)
        Me.idEditLayerName.Multiline = True
        Me.idEditLayerName.Name = "idEditLayerName"
        Me.idEditLayerName.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.idEditLayerName.Size = New System.Drawing.Size(360, 360)
        Me.idEditLayerName.TabIndex = 3
        '
        'idQuit
        '
        Me.idQuit.Location = New System.Drawing.Point(412, 488)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(130, 40)
        Me.idQuit.TabIndex = 0
        Me.idQuit.Text = "結束"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idSaveOK
        '
        Me.idSaveOK.Enabled = False
        Me.idSaveOK.Location = New System.Drawing.Point(226, 488)
        Me.idSaveOK.Name = "idSaveOK"
        Me.idSaveOK.Size = New System.Drawing.Size(130, 40)
        Me.idSaveOK.TabIndex = 2
        Me.idSaveOK.Text = "儲存"
        Me.idSaveOK.UseVisualStyleBackColor = True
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
        'idFontSizeTextBox
        '
        Me.idFontSizeTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idFontSizeTextBox.Location = New System.Drawing.Point(118, 32)
        Me.idFontSizeTextBox.Name = "idFontSizeTextBox"
        Me.idFontSizeTextBox.Size = New System.Drawing.Size(40, 30)
        Me.idFontSizeTextBox.TabIndex = 3
        Me.idFontSizeTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'idRowSpaceTextBox
        '
        Me.idRowSpaceTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRowSpaceTextBox.Location = New System.Drawing.Point(261, 32)
        Me.idRowSpaceTextBox.Name = "idRowSpaceTextBox"
        Me.idRowSpaceTextBox.Size = New System.Drawing.Size(40, 30)
        Me.idRowSpaceTextBox.TabIndex = 4
        Me.idRowSpaceTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'idCompleteButton
        '
        Me.idCompleteButton.Font = New System.Drawing.Font("微軟正黑體", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCompleteButton.ForeColor = System.Drawing.Color.Red
        Me.idCompleteButton.Location = New System.Drawing.Point(226, 488)
        Me.idCompleteButton.Name = "idCompleteButton"
        Me.idCompleteButton.Size = New System.Drawing.Size(130, 40)
        Me.idCompleteButton.TabIndex = 9
        Me.idCompleteButton.Text = "儲存完成"
        Me.idCompleteButton.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.idRowSpace)
        Me.GroupBox1.Controls.Add(Me.idFontSize)
        Me.GroupBox1.Controls.Add(Me.idRowSpaceTextBox)
        Me.GroupBox1.Controls.Add(Me.idFontSizeTextBox)
        Me.GroupBox1.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.GroupBox1.Location = New System.Drawing.Point(210, 396)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(340, 80)
        Me.GroupBox1.TabIndex = 10
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "顯示設定"
        '
        'idRegionNameEditDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(582, 555)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.idCompleteButton)
        Me.Controls.Add(Me.idSaveOK)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.idEditLayerName)
        Me.Controls.Add(Me.idSpaceFrame)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idRegionNameEditDia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 建立【區域名稱】選單"
        Me.TopMost = True
        Me.idSpaceFrame.ResumeLayout(False)
        Me.idSpaceFrame.PerformLayout()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents idSpaceFrame As GroupBox
    Friend WithEvents idRadioButton9 As RadioButton
    Friend WithEvents idRadioButton8 As RadioButton
    Friend WithEvents idRadioButton7 As RadioButton
    Friend WithEvents idRadioButton6 As RadioButton
    Friend WithEvents idRadioButton5 As RadioButton
    Friend WithEvents idRadioButton4 As RadioButton
    Friend WithEvents idRadioButton3 As RadioButton
    Friend WithEvents idRadioButton2 As RadioButton
    Friend WithEvents idRadioButton1 As RadioButton
    Friend WithEvents idEditLayerName As TextBox
    Friend WithEvents idQuit As Button
    Friend WithEvents idSaveOK As Button
    Friend WithEvents idFontSize As Label
    Friend WithEvents idRowSpace As Label
    Friend WithEvents idFontSizeTextBox As TextBox
    Friend WithEvents idRowSpaceTextBox As TextBox
    Friend WithEvents idCompleteButton As Button
    Friend WithEvents GroupBox1 As GroupBox
End Class
