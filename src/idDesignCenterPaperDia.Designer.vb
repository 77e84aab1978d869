<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idDesignCenterPaperDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idDesignCenterPaperDia))
        Me.idOK = New System.Windows.Forms.Button()
        Me.idDCPaperName = New System.Windows.Forms.Label()
        Me.idDCPaperNameLabel = New System.Windows.Forms.Label()
        Me.idPaperListBox = New System.Windows.Forms.ListBox()
        Me.SuspendLayout()
        '
        'idOK
        '
        Me.idOK.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idOK.Location = New System.Drawing.Point(240, 182)
        Me.idOK.Name = "idOK"
        Me.idOK.Size = New System.Drawing.Size(90, 32)
        Me.idOK.TabIndex = 0
        Me.idOK.Text = "確定"
        Me.idOK.UseVisualStyleBackColor = True
        '
        'idDCPaperName
        '
        Me.idDCPaperName.AutoSize = True
        Me.idDCPaperName.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDCPaperName.Location = New System.Drawing.Point(72, 187)
        Me.idDCPaperName.Name = "idDCPaperName"
        Me.idDCPaperName.Size = New System.Drawing.Size(0, 22)
        Me.idDCPaperName.TabIndex = 2
        '
        'idDCPaperNameLabel
        '
        Me.idDCPaperNameLabel.AutoSize = True
        Me.idDCPaperNameLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDCPaperNameLabel.Location = New System.Drawing.Point(6, 187)
        Me.idDCPaperNameLabel.Name = "idDCPaperNameLabel"
        Me.idDCPaperNameLabel.Size = New System.Drawing.Size(78, 22)
        Me.idDCPaperNameLabel.TabIndex = 3
        Me.idDCPaperNameLabel.Text = "圖紙組："
        '
        'idPaperListBox
        '
        Me.idPaperListBox.FormattingEnabled = True
        Me.idPaperListBox.ItemHeight = 22
        Me.idPaperListBox.Location = New System.Drawing.Point(11, 8)
        Me.idPaperListBox.Name = "idPaperListBox"
        Me.idPaperListBox.Size = New System.Drawing.Size(320, 158)
        Me.idPaperListBox.Sorted = True
        Me.idPaperListBox.TabIndex = 1
        '
        'idDesignCenterPaperDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(342, 231)
        Me.Controls.Add(Me.idOK)
        Me.Controls.Add(Me.idDCPaperName)
        Me.Controls.Add(Me.idDCPaperNameLabel)
        Me.Controls.Add(Me.idPaperListBox)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idDesignCenterPaperDia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 選擇圖紙組"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents idOK As System.Windows.Forms.Button
    Friend WithEvents idDCPaperName As System.Windows.Forms.Label
    Friend WithEvents idDCPaperNameLabel As System.Windows.Forms.Label
    Friend WithEvents idPaperListBox As System.Windows.Forms.ListBox
End Class
