<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idMainCountDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idMainCountDia))
        Me.idCountLengthGroupBox = New System.Windows.Forms.GroupBox()
        Me.idCountQuantityGroupBox = New System.Windows.Forms.GroupBox()
        Me.idCountAreaGroupBox = New System.Windows.Forms.GroupBox()
        Me.idCountAreaD = New System.Windows.Forms.Button()
        Me.idCountAreaS = New System.Windows.Forms.Button()
        Me.idCountAreaW = New System.Windows.Forms.Button()
        Me.idAreaNoOff = New System.Windows.Forms.Button()
        Me.idAreaNoOn = New System.Windows.Forms.Button()
        Me.idCalcAreaRegionSOn = New System.Windows.Forms.Button()
        Me.idCountInfoShow = New System.Windows.Forms.Button()
        Me.idCalcAreaOff = New System.Windows.Forms.Button()
        Me.idCalcAreaOn = New System.Windows.Forms.Button()
        Me.idCountDrawB = New System.Windows.Forms.Button()
        Me.idCountDrawA = New System.Windows.Forms.Button()
        Me.idDimAligned = New System.Windows.Forms.Button()
        Me.idCountDimAC = New System.Windows.Forms.Button()
        Me.idCountDimA = New System.Windows.Forms.Button()
        Me.idCalcLDimMM = New System.Windows.Forms.Button()
        Me.idCalcLDimCM = New System.Windows.Forms.Button()
        Me.idBlocksManage = New System.Windows.Forms.Button()
        Me.idCalcAreaRegion = New System.Windows.Forms.Button()
        Me.idCountLengthGroupBox.SuspendLayout()
        Me.idCountQuantityGroupBox.SuspendLayout()
        Me.idCountAreaGroupBox.SuspendLayout()
        Me.SuspendLayout()
        '
        'idCountLengthGroupBox
        '
        Me.idCountLengthGroupBox.Controls.Add(Me.idDimAligned)
        Me.idCountLengthGroupBox.Controls.Add(Me.idCountDimAC)
        Me.idCountLengthGroupBox.Controls.Add(Me.idCountDimA)
        Me.idCountLengthGroupBox.Controls.Add(Me.idCalcLDimMM)
        Me.idCountLengthGroupBox.Controls.Add(Me.idCalcLDimCM)
        Me.idCountLengthGroupBox.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountLengthGroupBox.Location = New System.Drawing.Point(11, 190)
        Me.idCountLengthGroupBox.Name = "idCountLengthGroupBox"
        Me.idCountLengthGroupBox.Size = New System.Drawing.Size(172, 210)
        Me.idCountLengthGroupBox.TabIndex = 8
        Me.idCountLengthGroupBox.TabStop = False
        Me.idCountLengthGroupBox.Text = "計算標註長度"
        '
        'idCountQuantityGroupBox
        '
        Me.idCountQuantityGroupBox.Controls.Add(Me.idBlocksManage)
        Me.idCountQuantityGroupBox.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountQuantityGroupBox.Location = New System.Drawing.Point(11, 405)
        Me.idCountQuantityGroupBox.Name = "idCountQuantityGroupBox"
        Me.idCountQuantityGroupBox.Size = New System.Drawing.Size(172, 70)
        Me.idCountQuantityGroupBox.TabIndex = 7
        Me.idCountQuantityGroupBox.TabStop = False
        Me.idCountQuantityGroupBox.Text = "計算圖塊數量"
        '
        'idCountAreaGroupBox
        '
        Me.idCountAreaGroupBox.Controls.Add(Me.idCountAreaD)
        Me.idCountAreaGroupBox.Controls.Add(Me.idCountAreaS)
        Me.idCountAreaGroupBox.Controls.Add(Me.idCountAreaW)
        Me.idCountAreaGroupBox.Controls.Add(Me.idCalcAreaRegion)
        Me.idCountAreaGroupBox.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountAreaGroupBox.Location = New System.Drawing.Point(11, 10)
        Me.idCountAreaGroupBox.Name = "idCountAreaGroupBox"
        Me.idCountAreaGroupBox.Size = New System.Drawing.Size(172, 175)
        Me.idCountAreaGroupBox.TabIndex = 6
        Me.idCountAreaGroupBox.TabStop = False
        Me.idCountAreaGroupBox.Text = "計算面域面積"
        '
        'idCountAreaD
        '
        Me.idCountAreaD.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountAreaD.Location = New System.Drawing.Point(10, 97)
        Me.idCountAreaD.Name = "idCountAreaD"
        Me.idCountAreaD.Size = New System.Drawing.Size(150, 30)
        Me.idCountAreaD.TabIndex = 2
        Me.idCountAreaD.Text = "建立自定面積"
        Me.idCountAreaD.UseVisualStyleBackColor = True
        '
        'idCountAreaS
        '
        Me.idCountAreaS.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountAreaS.Location = New System.Drawing.Point(10, 27)
        Me.idCountAreaS.Name = "idCountAreaS"
        Me.idCountAreaS.Size = New System.Drawing.Size(150, 30)
        Me.idCountAreaS.TabIndex = 0
        Me.idCountAreaS.Text = "建立結構面積"
        Me.idCountAreaS.UseVisualStyleBackColor = True
        '
        'idCountAreaW
        '
        Me.idCountAreaW.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountAreaW.Location = New System.Drawing.Point(10, 62)
        Me.idCountAreaW.Name = "idCountAreaW"
        Me.idCountAreaW.Size = New System.Drawing.Size(150, 30)
        Me.idCountAreaW.TabIndex = 1
        Me.idCountAreaW.Text = "建立施作面積"
        Me.idCountAreaW.UseVisualStyleBackColor = True
        '
        'idAreaNoOff
        '
        Me.idAreaNoOff.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idAreaNoOff.Image = CType(resources.GetObject("idAreaNoOff.Image"), System.Drawing.Image)
        Me.idAreaNoOff.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idAreaNoOff.Location = New System.Drawing.Point(21, 731)
        Me.idAreaNoOff.Name = "idAreaNoOff"
        Me.idAreaNoOff.Size = New System.Drawing.Size(150, 30)
        Me.idAreaNoOff.TabIndex = 7
        Me.idAreaNoOff.Text = "關閉區域編號"
        Me.idAreaNoOff.UseVisualStyleBackColor = True
        '
        'idAreaNoOn
        '
        Me.idAreaNoOn.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idAreaNoOn.Image = CType(resources.GetObject("idAreaNoOn.Image"), System.Drawing.Image)
        Me.idAreaNoOn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idAreaNoOn.Location = New System.Drawing.Point(21, 695)
        Me.idAreaNoOn.Name = "idAreaNoOn"
        Me.idAreaNoOn.Size = New System.Drawing.Size(150, 30)
        Me.idAreaNoOn.TabIndex = 6
        Me.idAreaNoOn.Text = "顯示區域編號"
        Me.idAreaNoOn.UseVisualStyleBackColor = True
        '
        'idCalcAreaRegionSOn
        '
        Me.idCalcAreaRegionSOn.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCalcAreaRegionSOn.Image = CType(resources.GetObject("idCalcAreaRegionSOn.Image"), System.Drawing.Image)
        Me.idCalcAreaRegionSOn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idCalcAreaRegionSOn.Location = New System.Drawing.Point(21, 659)
        Me.idCalcAreaRegionSOn.Name = "idCalcAreaRegionSOn"
        Me.idCalcAreaRegionSOn.Size = New System.Drawing.Size(150, 30)
        Me.idCalcAreaRegionSOn.TabIndex = 5
        Me.idCalcAreaRegionSOn.Text = "顯示結構面積"
        Me.idCalcAreaRegionSOn.UseVisualStyleBackColor = True
        '
        'idCountInfoShow
        '
        Me.idCountInfoShow.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountInfoShow.Image = CType(resources.GetObject("idCountInfoShow.Image"), System.Drawing.Image)
        Me.idCountInfoShow.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idCountInfoShow.Location = New System.Drawing.Point(21, 624)
        Me.idCountInfoShow.Name = "idCountInfoShow"
        Me.idCountInfoShow.Size = New System.Drawing.Size(150, 30)
        Me.idCountInfoShow.TabIndex = 4
        Me.idCountInfoShow.Text = "顯示計算資訊"
        Me.idCountInfoShow.UseVisualStyleBackColor = True
        '
        'idCalcAreaOff
        '
        Me.idCalcAreaOff.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCalcAreaOff.Image = CType(resources.GetObject("idCalcAreaOff.Image"), System.Drawing.Image)
        Me.idCalcAreaOff.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idCalcAreaOff.Location = New System.Drawing.Point(21, 589)
        Me.idCalcAreaOff.Name = "idCalcAreaOff"
        Me.idCalcAreaOff.Size = New System.Drawing.Size(150, 30)
        Me.idCalcAreaOff.TabIndex = 3
        Me.idCalcAreaOff.Text = "關閉圖面結構"
        Me.idCalcAreaOff.UseVisualStyleBackColor = True
        '
        'idCalcAreaOn
        '
        Me.idCalcAreaOn.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCalcAreaOn.Image = CType(resources.GetObject("idCalcAreaOn.Image"), System.Drawing.Image)
        Me.idCalcAreaOn.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idCalcAreaOn.Location = New System.Drawing.Point(21, 554)
        Me.idCalcAreaOn.Name = "idCalcAreaOn"
        Me.idCalcAreaOn.Size = New System.Drawing.Size(150, 30)
        Me.idCalcAreaOn.TabIndex = 2
        Me.idCalcAreaOn.Text = "顯示圖面結構"
        Me.idCalcAreaOn.UseVisualStyleBackColor = True
        '
        'idCountDrawB
        '
        Me.idCountDrawB.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountDrawB.Image = CType(resources.GetObject("idCountDrawB.Image"), System.Drawing.Image)
        Me.idCountDrawB.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idCountDrawB.Location = New System.Drawing.Point(21, 484)
        Me.idCountDrawB.Name = "idCountDrawB"
        Me.idCountDrawB.Size = New System.Drawing.Size(150, 30)
        Me.idCountDrawB.TabIndex = 1
        Me.idCountDrawB.Text = "顯示天花圖"
        Me.idCountDrawB.UseVisualStyleBackColor = True
        '
        'idCountDrawA
        '
        Me.idCountDrawA.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountDrawA.Image = CType(resources.GetObject("idCountDrawA.Image"), System.Drawing.Image)
        Me.idCountDrawA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idCountDrawA.Location = New System.Drawing.Point(21, 519)
        Me.idCountDrawA.Name = "idCountDrawA"
        Me.idCountDrawA.Size = New System.Drawing.Size(150, 30)
        Me.idCountDrawA.TabIndex = 0
        Me.idCountDrawA.Text = "顯示平面圖"
        Me.idCountDrawA.UseVisualStyleBackColor = True
        '
        'idDimAligned
        '
        Me.idDimAligned.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDimAligned.Image = CType(resources.GetObject("idDimAligned.Image"), System.Drawing.Image)
        Me.idDimAligned.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idDimAligned.Location = New System.Drawing.Point(10, 27)
        Me.idDimAligned.Name = "idDimAligned"
        Me.idDimAligned.Size = New System.Drawing.Size(150, 30)
        Me.idDimAligned.TabIndex = 0
        Me.idDimAligned.Text = "單次標註圖層"
        Me.idDimAligned.UseVisualStyleBackColor = True
        '
        'idCountDimAC
        '
        Me.idCountDimAC.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountDimAC.Image = CType(resources.GetObject("idCountDimAC.Image"), System.Drawing.Image)
        Me.idCountDimAC.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idCountDimAC.Location = New System.Drawing.Point(10, 97)
        Me.idCountDimAC.Name = "idCountDimAC"
        Me.idCountDimAC.Size = New System.Drawing.Size(150, 30)
        Me.idCountDimAC.TabIndex = 2
        Me.idCountDimAC.Text = "連續標註物件"
        Me.idCountDimAC.UseVisualStyleBackColor = True
        '
        'idCountDimA
        '
        Me.idCountDimA.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCountDimA.Image = CType(resources.GetObject("idCountDimA.Image"), System.Drawing.Image)
        Me.idCountDimA.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idCountDimA.Location = New System.Drawing.Point(10, 62)
        Me.idCountDimA.Name = "idCountDimA"
        Me.idCountDimA.Size = New System.Drawing.Size(150, 30)
        Me.idCountDimA.TabIndex = 1
        Me.idCountDimA.Text = "單次標註物件"
        Me.idCountDimA.UseVisualStyleBackColor = True
        '
        'idCalcLDimMM
        '
        Me.idCalcLDimMM.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCalcLDimMM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.idCalcLDimMM.Image = CType(resources.GetObject("idCalcLDimMM.Image"), System.Drawing.Image)
        Me.idCalcLDimMM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idCalcLDimMM.Location = New System.Drawing.Point(10, 167)
        Me.idCalcLDimMM.Name = "idCalcLDimMM"
        Me.idCalcLDimMM.Size = New System.Drawing.Size(150, 30)
        Me.idCalcLDimMM.TabIndex = 4
        Me.idCalcLDimMM.Text = "計算標註-公釐"
        Me.idCalcLDimMM.UseVisualStyleBackColor = True
        '
        'idCalcLDimCM
        '
        Me.idCalcLDimCM.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCalcLDimCM.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.idCalcLDimCM.Image = CType(resources.GetObject("idCalcLDimCM.Image"), System.Drawing.Image)
        Me.idCalcLDimCM.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idCalcLDimCM.Location = New System.Drawing.Point(10, 132)
        Me.idCalcLDimCM.Name = "idCalcLDimCM"
        Me.idCalcLDimCM.Size = New System.Drawing.Size(150, 30)
        Me.idCalcLDimCM.TabIndex = 3
        Me.idCalcLDimCM.Text = "計算標註-公分"
        Me.idCalcLDimCM.UseVisualStyleBackColor = True
        '
        'idBlocksManage
        '
        Me.idBlocksManage.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idBlocksManage.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.idBlocksManage.Image = CType(resources.GetObject("idBlocksManage.Image"), System.Drawing.Image)
        Me.idBlocksManage.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idBlocksManage.Location = New System.Drawing.Point(10, 27)
        Me.idBlocksManage.Name = "idBlocksManage"
        Me.idBlocksManage.Size = New System.Drawing.Size(150, 30)
        Me.idBlocksManage.TabIndex = 0
        Me.idBlocksManage.Text = "圖塊計算器"
        Me.idBlocksManage.UseVisualStyleBackColor = True
        '
        'idCalcAreaRegion
        '
        Me.idCalcAreaRegion.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idCalcAreaRegion.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.idCalcAreaRegion.Image = CType(resources.GetObject("idCalcAreaRegion.Image"), System.Drawing.Image)
        Me.idCalcAreaRegion.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.idCalcAreaRegion.Location = New System.Drawing.Point(10, 132)
        Me.idCalcAreaRegion.Name = "idCalcAreaRegion"
        Me.idCalcAreaRegion.Size = New System.Drawing.Size(150, 30)
        Me.idCalcAreaRegion.TabIndex = 3
        Me.idCalcAreaRegion.Text = "計算面域面積"
        Me.idCalcAreaRegion.UseVisualStyleBackColor = True
        '
        'idMainCountDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 15.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(194, 773)
        Me.Controls.Add(Me.idAreaNoOff)
        Me.Controls.Add(Me.idAreaNoOn)
        Me.Controls.Add(Me.idCalcAreaRegionSOn)
        Me.Controls.Add(Me.idCountInfoShow)
        Me.Controls.Add(Me.idCalcAreaOff)
        Me.Controls.Add(Me.idCalcAreaOn)
        Me.Controls.Add(Me.idCountDrawB)
        Me.Controls.Add(Me.idCountDrawA)
        Me.Controls.Add(Me.idCountLengthGroupBox)
        Me.Controls.Add(Me.idCountQuantityGroupBox)
        Me.Controls.Add(Me.idCountAreaGroupBox)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idMainCountDia"
        Me.Text = "計算工具"
        Me.TopMost = True
        Me.idCountLengthGroupBox.ResumeLayout(False)
        Me.idCountQuantityGroupBox.ResumeLayout(False)
        Me.idCountAreaGroupBox.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents idCountDrawB As Button
    Friend WithEvents idCountDrawA As Button
    Friend WithEvents idCountLengthGroupBox As GroupBox
    Friend WithEvents idCountDimAC As Button
    Friend WithEvents idCountDimA As Button
    Friend WithEvents idCalcLDimMM As Button
    Friend WithEvents idCalcLDimCM As Button
    Friend WithEvents idCountQuantityGroupBox As GroupBox
    Friend WithEvents idBlocksManage As Button
    Friend WithEvents idCountAreaGroupBox As GroupBox
    Friend WithEvents idCountAreaW As Button
    Friend WithEvents idCalcAreaRegion As Button
    Friend WithEvents idCalcAreaOn As Button
    Friend WithEvents idCalcAreaOff As Button
    Friend WithEvents idCountInfoShow As Button
    Friend WithEvents idDimAligned As Button
    Friend WithEvents idCountAreaS As Button
    Friend WithEvents idCountAreaD As Button
    Friend WithEvents idCalcAreaRegionSOn As Button
    Friend WithEvents idAreaNoOn As Button
    Friend WithEvents idAreaNoOff As Button
End Class
