<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idAreaTableDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idAreaTableDia))
        Me.idCountAreaGroupBox = New System.Windows.Forms.GroupBox()
        Me.idCountAreaD = New System.Windows.Forms.Button()
        Me.idCountAreaS = New System.Windows.Forms.Button()
        Me.idCountAreaW = New System.Windows.Forms.Button()
        Me.idCalcAreaRegion = New System.Windows.Forms.Button()
        Me.idTableRegionArea = New System.Windows.Forms.Button()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idCountAreaGroupBox.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.SuspendLayout()
        '
        'idCountAreaGroupBox
        '
        Me.idCountAreaGroupBox.Controls.Add(Me.idCountAreaD)
        Me.idCountAreaGroupBox.Controls.Add(Me.idCountAreaS)
        Me.idCountAreaGroupBox.Controls.Add(Me.idCountAreaW)
        Me.idCountAreaGroupBox.Controls.Add(Me.idCalcAreaRegion)
        Me.idCountAreaGroupBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountAreaGroupBox.Location = New System.Drawing.Point(14, 141)
        Me.idCountAreaGroupBox.Margin = New System.Windows.Forms.Padding(4)
        Me.idCountAreaGroupBox.Name = "idCountAreaGroupBox"
        Me.idCountAreaGroupBox.Padding = New System.Windows.Forms.Padding(4)
        Me.idCountAreaGroupBox.Size = New System.Drawing.Size(215, 257)
        Me.idCountAreaGroupBox.TabIndex = 7
        Me.idCountAreaGroupBox.TabStop = False
        Me.idCountAreaGroupBox.Text = "計算面域面積"
        '
        'idCountAreaD
        '
        Me.idCountAreaD.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountAreaD.Location = New System.Drawing.Point(12, 142)
        Me.idCountAreaD.Margin = New System.Windows.Forms.Padding(4)
        Me.idCountAreaD.Name = "idCountAreaD"
        Me.idCountAreaD.Size = New System.Drawing.Size(188, 44)
        Me.idCountAreaD.TabIndex = 5
        Me.idCountAreaD.Text = "建立自定面積"
        Me.idCountAreaD.UseVisualStyleBackColor = True
        '
        'idCountAreaS
        '
        Me.idCountAreaS.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountAreaS.Location = New System.Drawing.Point(12, 40)
        Me.idCountAreaS.Margin = New System.Windows.Forms.Padding(4)
        Me.idCountAreaS.Name = "idCountAreaS"
        Me.idCountAreaS.Size = New System.Drawing.Size(188, 44)
        Me.idCountAreaS.TabIndex = 3
        Me.idCountAreaS.Text = "建立結構面積"
        Me.idCountAreaS.UseVisualStyleBackColor = True
        '
        'idCountAreaW
        '
        Me.idCountAreaW.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountAreaW.Location = New System.Drawing.Point(12, 91)
        Me.idCountAreaW.Margin = New System.Windows.Forms.Padding(4)
        Me.idCountAreaW.Name = "idCountAreaW"
        Me.idCountAreaW.Size = New System.Drawing.Size(188, 44)
        Me.idCountAreaW.TabIndex = 4
        Me.idCountAreaW.Text = "建立施作面積"
        Me.idCountAreaW.UseVisualStyleBackColor = True
        '
        'idCalcAreaRegion
        '
        Me.idCalcAreaRegion.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCalcAreaRegion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.idCalcAreaRegion.Image = CType(resources.GetObject("idCalcAreaRegion.Image"), System.Drawing.Image)
        Me.idCalcAreaRegion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idCalcAreaRegion.Location = New System.Drawing.Point(12, 194)
        Me.idCalcAreaRegion.Margin = New System.Windows.Forms.Padding(4)
        Me.idCalcAreaRegion.Name = "idCalcAreaRegion"
        Me.idCalcAreaRegion.Size = New System.Drawing.Size(188, 44)
        Me.idCalcAreaRegion.TabIndex = 6
        Me.idCalcAreaRegion.Text = "計算面域面積"
        Me.idCalcAreaRegion.UseVisualStyleBackColor = True
        '
        'idTableRegionArea
        '
        Me.idTableRegionArea.Location = New System.Drawing.Point(12, 40)
        Me.idTableRegionArea.Name = "idTableRegionArea"
        Me.idTableRegionArea.Size = New System.Drawing.Size(188, 44)
        Me.idTableRegionArea.TabIndex = 1
        Me.idTableRegionArea.Text = "建立面積圖例"
        Me.idTableRegionArea.UseVisualStyleBackColor = True
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.idTableRegionArea)
        Me.GroupBox1.Location = New System.Drawing.Point(14, 15)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(215, 110)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "建立面積圖例"
        '
        'idQuit
        '
        Me.idQuit.Location = New System.Drawing.Point(27, 414)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(188, 44)
        Me.idQuit.TabIndex = 0
        Me.idQuit.Text = "結束"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idAreaTableDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(242, 473)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.GroupBox1)
        Me.Controls.Add(Me.idCountAreaGroupBox)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idAreaTableDia"
        Me.Text = "建立面積圖例"
        Me.TopMost = True
        Me.idCountAreaGroupBox.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents idCountAreaGroupBox As GroupBox
    Friend WithEvents idCountAreaD As Button
    Friend WithEvents idCountAreaS As Button
    Friend WithEvents idCountAreaW As Button
    Friend WithEvents idCalcAreaRegion As Button
    Friend WithEvents idTableRegionArea As Button
    Friend WithEvents GroupBox1 As GroupBox
    Friend WithEvents idQuit As Button
End Class
