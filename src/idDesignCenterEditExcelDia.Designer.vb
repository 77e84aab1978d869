<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idDesignCenterEditExcelDia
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

    '為 Windows Form 設計工具所需的
    Private components As System.ComponentModel.IContainer

    '注意:  以下為 Windows Form 設計工具所需的程序
    '可以使用 Windows Form 設計工具進行修改。
    '請不要使用程式碼編輯器進行修改。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idDesignCenterEditExcelDia))
        Me.idTabControl = New System.Windows.Forms.TabControl()
        Me.idBlocksExcelEdit = New System.Windows.Forms.Button()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idUpdate = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'idTabControl
        '
        Me.idTabControl.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idTabControl.Location = New System.Drawing.Point(1, 4)
        Me.idTabControl.Margin = New System.Windows.Forms.Padding(4, 3, 4, 3)
        Me.idTabControl.Name = "idTabControl"
        Me.idTabControl.SelectedIndex = 0
        Me.idTabControl.Size = New System.Drawing.Size(280, 580)
        Me.idTabControl.TabIndex = 3
        '
        'idBlocksExcelEdit
        '
        Me.idBlocksExcelEdit.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idBlocksExcelEdit.Location = New System.Drawing.Point(11, 590)
        Me.idBlocksExcelEdit.Name = "idBlocksExcelEdit"
        Me.idBlocksExcelEdit.Size = New System.Drawing.Size(260, 40)
        Me.idBlocksExcelEdit.TabIndex = 2
        Me.idBlocksExcelEdit.Text = "編輯圖庫表"
        Me.idBlocksExcelEdit.UseVisualStyleBackColor = True
        '
        'idQuit
        '
        Me.idQuit.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idQuit.Location = New System.Drawing.Point(150, 636)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(120, 30)
        Me.idQuit.TabIndex = 0
        Me.idQuit.Text = "結束"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idUpdate
        '
        Me.idUpdate.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idUpdate.Location = New System.Drawing.Point(11, 636)
        Me.idUpdate.Name = "idUpdate"
        Me.idUpdate.Size = New System.Drawing.Size(120, 30)
        Me.idUpdate.TabIndex = 1
        Me.idUpdate.Text = "更新"
        Me.idUpdate.UseVisualStyleBackColor = True
        '
        'idDesignCenterEditExcelDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(282, 675)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.idUpdate)
        Me.Controls.Add(Me.idBlocksExcelEdit)
        Me.Controls.Add(Me.idTabControl)
        Me.Font = New System.Drawing.Font("新細明體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idDesignCenterEditExcelDia"
        Me.Text = "室內設計中心"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents idTabControl As System.Windows.Forms.TabControl
    Friend WithEvents idBlocksExcelEdit As System.Windows.Forms.Button
    Friend WithEvents idQuit As System.Windows.Forms.Button
    Friend WithEvents idUpdate As System.Windows.Forms.Button
End Class
