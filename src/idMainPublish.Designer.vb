<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idMainPublish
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idMainPublish))
        Me.idGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.idPlotNo = New System.Windows.Forms.Button()
        Me.idPlotAll = New System.Windows.Forms.Button()
        Me.idGroupBox3 = New System.Windows.Forms.GroupBox()
        Me.idPlotRefQAll = New System.Windows.Forms.CheckBox()
        Me.idPlotHatchAll = New System.Windows.Forms.CheckBox()
        Me.idPlotR = New System.Windows.Forms.CheckBox()
        Me.idPlotQ = New System.Windows.Forms.CheckBox()
        Me.idPlotP = New System.Windows.Forms.CheckBox()
        Me.idPlotO = New System.Windows.Forms.CheckBox()
        Me.idPlotD3 = New System.Windows.Forms.CheckBox()
        Me.idPlotD2 = New System.Windows.Forms.CheckBox()
        Me.idPlotD1 = New System.Windows.Forms.CheckBox()
        Me.idPlotC3 = New System.Windows.Forms.CheckBox()
        Me.idPlotC2 = New System.Windows.Forms.CheckBox()
        Me.idPlotC1 = New System.Windows.Forms.CheckBox()
        Me.idPlotB = New System.Windows.Forms.CheckBox()
        Me.idPlotN = New System.Windows.Forms.CheckBox()
        Me.idPlotM = New System.Windows.Forms.CheckBox()
        Me.idPlotL = New System.Windows.Forms.CheckBox()
        Me.idPlotK = New System.Windows.Forms.CheckBox()
        Me.idPlotJ = New System.Windows.Forms.CheckBox()
        Me.idPlotI = New System.Windows.Forms.CheckBox()
        Me.idPlotH = New System.Windows.Forms.CheckBox()
        Me.idPlotG = New System.Windows.Forms.CheckBox()
        Me.idPlotF = New System.Windows.Forms.CheckBox()
        Me.idPlotE = New System.Windows.Forms.CheckBox()
        Me.idPlotA = New System.Windows.Forms.CheckBox()
        Me.idGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.idPlotNoO = New System.Windows.Forms.Button()
        Me.idPlotAllO = New System.Windows.Forms.Button()
        Me.idPlotXB = New System.Windows.Forms.CheckBox()
        Me.idPlotXA = New System.Windows.Forms.CheckBox()
        Me.idPlot0B = New System.Windows.Forms.CheckBox()
        Me.idPlot0A = New System.Windows.Forms.CheckBox()
        Me.idAutoPlotQuit = New System.Windows.Forms.Button()
        Me.idAutoPreview = New System.Windows.Forms.Button()
        Me.idAutoPlotDraw = New System.Windows.Forms.Button()
        Me.idPlotFrame = New System.Windows.Forms.CheckBox()
        Me.idGroupBox1.SuspendLayout()
        Me.idGroupBox3.SuspendLayout()
        Me.idGroupBox2.SuspendLayout()
        Me.SuspendLayout()
        '
        'idGroupBox1
        '
        Me.idGroupBox1.Controls.Add(Me.idPlotNo)
        Me.idGroupBox1.Controls.Add(Me.idPlotAll)
        Me.idGroupBox1.Controls.Add(Me.idGroupBox3)
        Me.idGroupBox1.Controls.Add(Me.idPlotR)
        Me.idGroupBox1.Controls.Add(Me.idPlotQ)
        Me.idGroupBox1.Controls.Add(Me.idPlotP)
        Me.idGroupBox1.Controls.Add(Me.idPlotO)
        Me.idGroupBox1.Controls.Add(Me.idPlotD3)
        Me.idGroupBox1.Controls.Add(Me.idPlotD2)
        Me.idGroupBox1.Controls.Add(Me.idPlotD1)
        Me.idGroupBox1.Controls.Add(Me.idPlotC3)
        Me.idGroupBox1.Controls.Add(Me.idPlotC2)
        Me.idGroupBox1.Controls.Add(Me.idPlotC1)
        Me.idGroupBox1.Controls.Add(Me.idPlotB)
        Me.idGroupBox1.Controls.Add(Me.idPlotN)
        Me.idGroupBox1.Controls.Add(Me.idPlotM)
        Me.idGroupBox1.Controls.Add(Me.idPlotL)
        Me.idGroupBox1.Controls.Add(Me.idPlotK)
        Me.idGroupBox1.Controls.Add(Me.idPlotJ)
        Me.idGroupBox1.Controls.Add(Me.idPlotI)
        Me.idGroupBox1.Controls.Add(Me.idPlotH)
        Me.idGroupBox1.Controls.Add(Me.idPlotG)
        Me.idGroupBox1.Controls.Add(Me.idPlotF)
        Me.idGroupBox1.Controls.Add(Me.idPlotE)
        Me.idGroupBox1.Controls.Add(Me.idPlotA)
        Me.idGroupBox1.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idGroupBox1.Location = New System.Drawing.Point(21, 20)
        Me.idGroupBox1.Name = "idGroupBox1"
        Me.idGroupBox1.Size = New System.Drawing.Size(700, 380)
        Me.idGroupBox1.TabIndex = 0
        Me.idGroupBox1.TabStop = False
        Me.idGroupBox1.Text = "選擇發佈設計圖面"
        '
        'idPlotNo
        '
        Me.idPlotNo.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotNo.Location = New System.Drawing.Point(500, 332)
        Me.idPlotNo.Name = "idPlotNo"
        Me.idPlotNo.Size = New System.Drawing.Size(130, 40)
        Me.idPlotNo.TabIndex = 3
        Me.idPlotNo.Text = "清除選圖"
        Me.idPlotNo.UseVisualStyleBackColor = True
        '
        'idPlotAll
        '
        Me.idPlotAll.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotAll.Location = New System.Drawing.Point(500, 286)
        Me.idPlotAll.Name = "idPlotAll"
        Me.idPlotAll.Size = New System.Drawing.Size(130, 40)
        Me.idPlotAll.TabIndex = 4
        Me.idPlotAll.Text = "全選圖面"
        Me.idPlotAll.UseVisualStyleBackColor = True
        '
        'idGroupBox3
        '
        Me.idGroupBox3.Controls.Add(Me.idPlotRefQAll)
        Me.idGroupBox3.Controls.Add(Me.idPlotHatchAll)
        Me.idGroupBox3.Location = New System.Drawing.Point(474, 180)
        Me.idGroupBox3.Name = "idGroupBox3"
        Me.idGroupBox3.Size = New System.Drawing.Size(178, 100)
        Me.idGroupBox3.TabIndex = 22
        Me.idGroupBox3.TabStop = False
        Me.idGroupBox3.Text = "設備配置圖列印選項"
        '
        'idPlotRefQAll
        '
        Me.idPlotRefQAll.AutoSize = True
        Me.idPlotRefQAll.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotRefQAll.Location = New System.Drawing.Point(39, 60)
        Me.idPlotRefQAll.Name = "idPlotRefQAll"
        Me.idPlotRefQAll.Size = New System.Drawing.Size(100, 26)
        Me.idPlotRefQAll.TabIndex = 1
        Me.idPlotRefQAll.Text = "傢俱配置"
        Me.idPlotRefQAll.UseVisualStyleBackColor = True
        '
        'idPlotHatchAll
        '
        Me.idPlotHatchAll.AutoSize = True
        Me.idPlotHatchAll.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotHatchAll.Location = New System.Drawing.Point(39, 30)
        Me.idPlotHatchAll.Name = "idPlotHatchAll"
        Me.idPlotHatchAll.Size = New System.Drawing.Size(100, 26)
        Me.idPlotHatchAll.TabIndex = 0
        Me.idPlotHatchAll.Text = "牆柱塗示"
        Me.idPlotHatchAll.UseVisualStyleBackColor = True
        '
        'idPlotR
        '
        Me.idPlotR.AutoSize = True
        Me.idPlotR.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotR.Location = New System.Drawing.Point(480, 138)
        Me.idPlotR.Name = "idPlotR"
        Me.idPlotR.Size = New System.Drawing.Size(166, 26)
        Me.idPlotR.TabIndex = 21
        Me.idPlotR.Text = "景觀設施配置圖 R"
        Me.idPlotR.UseVisualStyleBackColor = True
        '
        'idPlotQ
        '
        Me.idPlotQ.AutoSize = True
        Me.idPlotQ.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotQ.Location = New System.Drawing.Point(480, 105)
        Me.idPlotQ.Name = "idPlotQ"
        Me.idPlotQ.Size = New System.Drawing.Size(169, 26)
        Me.idPlotQ.TabIndex = 20
        Me.idPlotQ.Text = "傢俱式樣索引圖 Q"
        Me.idPlotQ.UseVisualStyleBackColor = True
        '
        'idPlotP
        '
        Me.idPlotP.AutoSize = True
        Me.idPlotP.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotP.Location = New System.Drawing.Point(480, 72)
        Me.idPlotP.Name = "idPlotP"
        Me.idPlotP.Size = New System.Drawing.Size(165, 26)
        Me.idPlotP.TabIndex = 19
        Me.idPlotP.Text = "招牌設備配置圖 P"
        Me.idPlotP.UseVisualStyleBackColor = True
        '
        'idPlotO
        '
        Me.idPlotO.AutoSize = True
        Me.idPlotO.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotO.Location = New System.Drawing.Point(480, 39)
        Me.idPlotO.Name = "idPlotO"
        Me.idPlotO.Size = New System.Drawing.Size(169, 26)
        Me.idPlotO.TabIndex = 18
        Me.idPlotO.Text = "指標設備配置圖 O"
        Me.idPlotO.UseVisualStyleBackColor = True
        '
        'idPlotD3
        '
        Me.idPlotD3.AutoSize = True
        Me.idPlotD3.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotD3.Location = New System.Drawing.Point(27, 270)
        Me.idPlotD3.Name = "idPlotD3"
        Me.idPlotD3.Size = New System.Drawing.Size(178, 26)
        Me.idPlotD3.TabIndex = 17
        Me.idPlotD3.Text = "地坪材料標示圖 D3"
        Me.idPlotD3.UseVisualStyleBackColor = True
        '
        'idPlotD2
        '
        Me.idPlotD2.AutoSize = True
        Me.idPlotD2.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotD2.Location = New System.Drawing.Point(27, 237)
        Me.idPlotD2.Name = "idPlotD2"
        Me.idPlotD2.Size = New System.Drawing.Size(178, 26)
        Me.idPlotD2.TabIndex = 16
        Me.idPlotD2.Text = "牆面材料標示圖 D2"
        Me.idPlotD2.UseVisualStyleBackColor = True
        '
        'idPlotD1
        '
        Me.idPlotD1.AutoSize = True
        Me.idPlotD1.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotD1.Location = New System.Drawing.Point(27, 204)
        Me.idPlotD1.Name = "idPlotD1"
        Me.idPlotD1.Size = New System.Drawing.Size(178, 26)
        Me.idPlotD1.TabIndex = 15
        Me.idPlotD1.Text = "天花材料標示圖 D1"
        Me.idPlotD1.UseVisualStyleBackColor = True
        '
        'idPlotC3
        '
        Me.idPlotC3.AutoSize = True
        Me.idPlotC3.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotC3.Location = New System.Drawing.Point(27, 171)
        Me.idPlotC3.Name = "idPlotC3"
        Me.idPlotC3.Size = New System.Drawing.Size(176, 26)
        Me.idPlotC3.TabIndex = 14
        Me.idPlotC3.Text = "天花設備放樣圖 C3"
        Me.idPlotC3.UseVisualStyleBackColor = True
        '
        'idPlotC2
        '
        Me.idPlotC2.AutoSize = True
        Me.idPlotC2.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotC2.Location = New System.Drawing.Point(27, 138)
        Me.idPlotC2.Name = "idPlotC2"
        Me.idPlotC2.Size = New System.Drawing.Size(176, 26)
        Me.idPlotC2.TabIndex = 13
        Me.idPlotC2.Text = "天花尺寸放樣圖 C2"
        Me.idPlotC2.UseVisualStyleBackColor = True
        '
        'idPlotC1
        '
        Me.idPlotC1.AutoSize = True
        Me.idPlotC1.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotC1.Location = New System.Drawing.Point(27, 105)
        Me.idPlotC1.Name = "idPlotC1"
        Me.idPlotC1.Size = New System.Drawing.Size(176, 26)
        Me.idPlotC1.TabIndex = 12
        Me.idPlotC1.Text = "平面尺寸放樣圖 C1"
        Me.idPlotC1.UseVisualStyleBackColor = True
        '
        'idPlotB
        '
        Me.idPlotB.AutoSize = True
        Me.idPlotB.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotB.Location = New System.Drawing.Point(27, 72)
        Me.idPlotB.Name = "idPlotB"
        Me.idPlotB.Size = New System.Drawing.Size(131, 26)
        Me.idPlotB.TabIndex = 11
        Me.idPlotB.Text = "天花配置圖 B"
        Me.idPlotB.UseVisualStyleBackColor = True
        '
        'idPlotN
        '
        Me.idPlotN.AutoSize = True
        Me.idPlotN.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotN.Location = New System.Drawing.Point(260, 336)
        Me.idPlotN.Name = "idPlotN"
        Me.idPlotN.Size = New System.Drawing.Size(169, 26)
        Me.idPlotN.TabIndex = 10
        Me.idPlotN.Text = "視聽設備配置圖 N"
        Me.idPlotN.UseVisualStyleBackColor = True
        '
        'idPlotM
        '
        Me.idPlotM.AutoSize = True
        Me.idPlotM.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotM.Location = New System.Drawing.Point(260, 303)
        Me.idPlotM.Name = "idPlotM"
        Me.idPlotM.Size = New System.Drawing.Size(171, 26)
        Me.idPlotM.TabIndex = 9
        Me.idPlotM.Text = "保全設備配置圖 M"
        Me.idPlotM.UseVisualStyleBackColor = True
        '
        'idPlotL
        '
        Me.idPlotL.AutoSize = True
        Me.idPlotL.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotL.Location = New System.Drawing.Point(260, 270)
        Me.idPlotL.Name = "idPlotL"
        Me.idPlotL.Size = New System.Drawing.Size(164, 26)
        Me.idPlotL.TabIndex = 8
        Me.idPlotL.Text = "資訊設備配置圖 L"
        Me.idPlotL.UseVisualStyleBackColor = True
        '
        'idPlotK
        '
        Me.idPlotK.AutoSize = True
        Me.idPlotK.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotK.Location = New System.Drawing.Point(260, 237)
        Me.idPlotK.Name = "idPlotK"
        Me.idPlotK.Size = New System.Drawing.Size(166, 26)
        Me.idPlotK.TabIndex = 7
        Me.idPlotK.Text = "消防設備配置圖 K"
        Me.idPlotK.UseVisualStyleBackColor = True
        '
        'idPlotJ
        '
        Me.idPlotJ.AutoSize = True
        Me.idPlotJ.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotJ.Location = New System.Drawing.Point(260, 204)
        Me.idPlotJ.Name = "idPlotJ"
        Me.idPlotJ.Size = New System.Drawing.Size(161, 26)
        Me.idPlotJ.TabIndex = 6
        Me.idPlotJ.Text = "空調設備配置圖 J"
        Me.idPlotJ.UseVisualStyleBackColor = True
        '
        'idPlotI
        '
        Me.idPlotI.AutoSize = True
        Me.idPlotI.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotI.Location = New System.Drawing.Point(260, 171)
        Me.idPlotI.Name = "idPlotI"
        Me.idPlotI.Size = New System.Drawing.Size(160, 26)
        Me.idPlotI.TabIndex = 5
        Me.idPlotI.Text = "給水設備配置圖 I"
        Me.idPlotI.UseVisualStyleBackColor = True
        '
        'idPlotH
        '
        Me.idPlotH.AutoSize = True
        Me.idPlotH.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotH.Location = New System.Drawing.Point(260, 138)
        Me.idPlotH.Name = "idPlotH"
        Me.idPlotH.Size = New System.Drawing.Size(168, 26)
        Me.idPlotH.TabIndex = 4
        Me.idPlotH.Text = "電力設備配置圖 H"
        Me.idPlotH.UseVisualStyleBackColor = True
        '
        'idPlotG
        '
        Me.idPlotG.AutoSize = True
        Me.idPlotG.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotG.Location = New System.Drawing.Point(260, 105)
        Me.idPlotG.Name = "idPlotG"
        Me.idPlotG.Size = New System.Drawing.Size(168, 26)
        Me.idPlotG.TabIndex = 3
        Me.idPlotG.Text = "燈具設備配置圖 G"
        Me.idPlotG.UseVisualStyleBackColor = True
        '
        'idPlotF
        '
        Me.idPlotF.AutoSize = True
        Me.idPlotF.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotF.Location = New System.Drawing.Point(260, 72)
        Me.idPlotF.Name = "idPlotF"
        Me.idPlotF.Size = New System.Drawing.Size(164, 26)
        Me.idPlotF.TabIndex = 2
        Me.idPlotF.Text = "廚具設備配置圖 F"
        Me.idPlotF.UseVisualStyleBackColor = True
        '
        'idPlotE
        '
        Me.idPlotE.AutoSize = True
        Me.idPlotE.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotE.Location = New System.Drawing.Point(260, 39)
        Me.idPlotE.Name = "idPlotE"
        Me.idPlotE.Size = New System.Drawing.Size(164, 26)
        Me.idPlotE.TabIndex = 1
        Me.idPlotE.Text = "衛浴設備配置圖 E"
        Me.idPlotE.UseVisualStyleBackColor = True
        '
        'idPlotA
        '
        Me.idPlotA.AutoSize = True
        Me.idPlotA.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotA.Location = New System.Drawing.Point(27, 39)
        Me.idPlotA.Name = "idPlotA"
        Me.idPlotA.Size = New System.Drawing.Size(133, 26)
        Me.idPlotA.TabIndex = 0
        Me.idPlotA.Text = "平面配置圖 A"
        Me.idPlotA.UseVisualStyleBackColor = True
        '
        'idGroupBox2
        '
        Me.idGroupBox2.Controls.Add(Me.idPlotNoO)
        Me.idGroupBox2.Controls.Add(Me.idPlotAllO)
        Me.idGroupBox2.Controls.Add(Me.idPlotXB)
        Me.idGroupBox2.Controls.Add(Me.idPlotXA)
        Me.idGroupBox2.Controls.Add(Me.idPlot0B)
        Me.idGroupBox2.Controls.Add(Me.idPlot0A)
        Me.idGroupBox2.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idGroupBox2.Location = New System.Drawing.Point(21, 410)
        Me.idGroupBox2.Name = "idGroupBox2"
        Me.idGroupBox2.Size = New System.Drawing.Size(420, 180)
        Me.idGroupBox2.TabIndex = 1
        Me.idGroupBox2.TabStop = False
        Me.idGroupBox2.Text = "選擇發佈原有圖面"
        '
        'idPlotNoO
        '
        Me.idPlotNoO.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotNoO.Location = New System.Drawing.Point(260, 100)
        Me.idPlotNoO.Name = "idPlotNoO"
        Me.idPlotNoO.Size = New System.Drawing.Size(130, 40)
        Me.idPlotNoO.TabIndex = 5
        Me.idPlotNoO.Text = "清除選圖"
        Me.idPlotNoO.UseVisualStyleBackColor = True
        '
        'idPlotAllO
        '
        Me.idPlotAllO.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotAllO.Location = New System.Drawing.Point(260, 54)
        Me.idPlotAllO.Name = "idPlotAllO"
        Me.idPlotAllO.Size = New System.Drawing.Size(130, 40)
        Me.idPlotAllO.TabIndex = 6
        Me.idPlotAllO.Text = "全選圖面"
        Me.idPlotAllO.UseVisualStyleBackColor = True
        '
        'idPlotXB
        '
        Me.idPlotXB.AutoSize = True
        Me.idPlotXB.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotXB.Location = New System.Drawing.Point(27, 135)
        Me.idPlotXB.Name = "idPlotXB"
        Me.idPlotXB.Size = New System.Drawing.Size(176, 26)
        Me.idPlotXB.TabIndex = 3
        Me.idPlotXB.Text = "原有天花拆除圖 XB"
        Me.idPlotXB.UseVisualStyleBackColor = True
        '
        'idPlotXA
        '
        Me.idPlotXA.AutoSize = True
        Me.idPlotXA.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlotXA.Location = New System.Drawing.Point(27, 102)
        Me.idPlotXA.Name = "idPlotXA"
        Me.idPlotXA.Size = New System.Drawing.Size(178, 26)
        Me.idPlotXA.TabIndex = 2
        Me.idPlotXA.Text = "原有平面拆除圖 XA"
        Me.idPlotXA.UseVisualStyleBackColor = True
        '
        'idPlot0B
        '
        Me.idPlot0B.AutoSize = True
        Me.idPlot0B.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlot0B.Location = New System.Drawing.Point(27, 69)
        Me.idPlot0B.Name = "idPlot0B"
        Me.idPlot0B.Size = New System.Drawing.Size(175, 26)
        Me.idPlot0B.TabIndex = 1
        Me.idPlot0B.Text = "原有天花配置圖 0B"
        Me.idPlot0B.UseVisualStyleBackColor = True
        '
        'idPlot0A
        '
        Me.idPlot0A.AutoSize = True
        Me.idPlot0A.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPlot0A.Location = New System.Drawing.Point(27, 36)
        Me.idPlot0A.Name = "idPlot0A"
        Me.idPlot0A.Size = New System.Drawing.Size(177, 26)
        Me.idPlot0A.TabIndex = 0
        Me.idPlot0A.Text = "原有平面配置圖 0A"
        Me.idPlot0A.UseVisualStyleBackColor = True
        '
        'idAutoPlotQuit
        '
        Me.idAutoPlotQuit.Location = New System.Drawing.Point(520, 550)
        Me.idAutoPlotQuit.Name = "idAutoPlotQuit"
        Me.idAutoPlotQuit.Size = New System.Drawing.Size(130, 40)
        Me.idAutoPlotQuit.TabIndex = 0
        Me.idAutoPlotQuit.Text = "結束"
        Me.idAutoPlotQuit.UseVisualStyleBackColor = True
        '
        'idAutoPreview
        '
        Me.idAutoPreview.Location = New System.Drawing.Point(520, 498)
        Me.idAutoPreview.Name = "idAutoPreview"
        Me.idAutoPreview.Size = New System.Drawing.Size(130, 40)
        Me.idAutoPreview.TabIndex = 1
        Me.idAutoPreview.Text = "預覽"
        Me.idAutoPreview.UseVisualStyleBackColor = True
        '
        'idAutoPlotDraw
        '
        Me.idAutoPlotDraw.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idAutoPlotDraw.Location = New System.Drawing.Point(520, 445)
        Me.idAutoPlotDraw.Name = "idAutoPlotDraw"
        Me.idAutoPlotDraw.Size = New System.Drawing.Size(130, 40)
        Me.idAutoPlotDraw.TabIndex = 2
        Me.idAutoPlotDraw.Text = "發佈"
        Me.idAutoPlotDraw.UseVisualStyleBackColor = True
        '
        'idPlotFrame
        '
        Me.idPlotFrame.AutoSize = True
        Me.idPlotFrame.Location = New System.Drawing.Point(530, 408)
        Me.idPlotFrame.Name = "idPlotFrame"
        Me.idPlotFrame.Size = New System.Drawing.Size(117, 26)
        Me.idPlotFrame.TabIndex = 5
        Me.idPlotFrame.Text = "不列印圖框"
        Me.idPlotFrame.UseVisualStyleBackColor = True
        '
        'idMainPublish
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(742, 615)
        Me.Controls.Add(Me.idPlotFrame)
        Me.Controls.Add(Me.idAutoPlotDraw)
        Me.Controls.Add(Me.idAutoPreview)
        Me.Controls.Add(Me.idAutoPlotQuit)
        Me.Controls.Add(Me.idGroupBox2)
        Me.Controls.Add(Me.idGroupBox1)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idMainPublish"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 發佈平面設計圖"
        Me.TopMost = True
        Me.idGroupBox1.ResumeLayout(False)
        Me.idGroupBox1.PerformLayout()
        Me.idGroupBox3.ResumeLayout(False)
        Me.idGroupBox3.PerformLayout()
        Me.idGroupBox2.ResumeLayout(False)
        Me.idGroupBox2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents idGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents idGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents idPlot0A As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotXA As System.Windows.Forms.CheckBox
    Friend WithEvents idPlot0B As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotXB As System.Windows.Forms.CheckBox
    Friend WithEvents idAutoPlotQuit As System.Windows.Forms.Button
    Friend WithEvents idPlotA As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotN As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotM As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotL As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotK As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotJ As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotI As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotH As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotG As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotF As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotE As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotD3 As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotD2 As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotD1 As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotC3 As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotC2 As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotC1 As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotB As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotR As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotQ As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotP As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotO As System.Windows.Forms.CheckBox
    Friend WithEvents idGroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents idPlotRefQAll As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotHatchAll As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotAll As System.Windows.Forms.Button
    Friend WithEvents idPlotNo As System.Windows.Forms.Button
    Friend WithEvents idAutoPreview As System.Windows.Forms.Button
    Friend WithEvents idAutoPlotDraw As System.Windows.Forms.Button
    Friend WithEvents idPlotFrame As System.Windows.Forms.CheckBox
    Friend WithEvents idPlotNoO As System.Windows.Forms.Button
    Friend WithEvents idPlotAllO As System.Windows.Forms.Button
End Class
