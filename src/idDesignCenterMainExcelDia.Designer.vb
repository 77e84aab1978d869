<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Class idDesignCenterMainExcelDia
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idDesignCenterMainExcelDia))
        Me.idBlocksExcelEdit = New System.Windows.Forms.Button()
        Me.idTabControl = New System.Windows.Forms.TabControl()
        Me.idUpdate = New System.Windows.Forms.Button()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'idBlocksExcelEdit
        '
        Me.idBlocksExcelEdit.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idBlocksExcelEdit.Location = New System.Drawing.Point(11, 594)
        Me.idBlocksExcelEdit.Name = "idBlocksExcelEdit"
        Me.idBlocksExcelEdit.Size = New System.Drawing.Size(260, 34)
        Me.idBlocksExcelEdit.TabIndex = 2
        Me.idBlocksExcelEdit.Text = "我的圖庫"
        Me.idBlocksExcelEdit.UseVisualStyleBackColor = True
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
        'idDesignCenterMainExcelDia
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
        Me.Name = "idDesignCenterMainExcelDia"
        Me.Text = "室內設計中心"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents idBlocksExcelEdit As Button
    Friend WithEvents idTabControl As TabControl
    Friend WithEvents idUpdate As Button
    Friend WithEvents idQuit As Button
End Class
