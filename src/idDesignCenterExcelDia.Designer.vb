<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idDesignCenterExcelDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idDesignCenterExcelDia))
        Me.idTabControl = New System.Windows.Forms.TabControl()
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
        Me.idTabControl.TabIndex = 2
        '
        'idDesignCenterDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(282, 585)
        Me.Controls.Add(Me.idTabControl)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idDesignCenterDia"
        Me.Text = "室內設計中心"
        Me.TopMost = True
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents idTabControl As Windows.Forms.TabControl
End Class
