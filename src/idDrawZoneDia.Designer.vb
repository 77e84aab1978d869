<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idDrawZoneDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idDrawZoneDia))
        Me.idGroupBox1 = New System.Windows.Forms.GroupBox()
        Me.idPaperSizeA0 = New System.Windows.Forms.RadioButton()
        Me.idPaperSizeA1 = New System.Windows.Forms.RadioButton()
        Me.idPaperSizeA2 = New System.Windows.Forms.RadioButton()
        Me.idPaperSizeA3 = New System.Windows.Forms.RadioButton()
        Me.idPaperSizeA4 = New System.Windows.Forms.RadioButton()
        Me.idPaperSizeA4S = New System.Windows.Forms.RadioButton()
        Me.idGroupBox2 = New System.Windows.Forms.GroupBox()
        Me.idPoltScale1_300 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_80 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_8 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_250 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_200 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_180 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_150 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_120 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_100 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_60 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_40 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_20 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_10 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_6 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_5 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_4 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_3 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_2 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_1 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_30 = New System.Windows.Forms.RadioButton()
        Me.idPoltScale1_50 = New System.Windows.Forms.RadioButton()
        Me.idGroupBox3 = New System.Windows.Forms.GroupBox()
        Me.idPaperSheet7 = New System.Windows.Forms.RadioButton()
        Me.idPaperSheet6 = New System.Windows.Forms.RadioButton()
        Me.idPaperSheet5 = New System.Windows.Forms.RadioButton()
        Me.idPaperSheet4 = New System.Windows.Forms.RadioButton()
        Me.idPaperSheet3 = New System.Windows.Forms.RadioButton()
        Me.idPaperSheet2 = New System.Windows.Forms.RadioButton()
        Me.idPaperSheet1 = New System.Windows.Forms.RadioButton()
        Me.idDrawZoneQuit = New System.Windows.Forms.Button()
        Me.idDrawZoneLock = New System.Windows.Forms.Button()
        Me.idDrawZoneUnLock = New System.Windows.Forms.Button()
        Me.idDrawZone = New System.Windows.Forms.Button()
        Me.idDrawZoneDelete = New System.Windows.Forms.Button()
        Me.idGroupBox1.SuspendLayout()
        Me.idGroupBox2.SuspendLayout()
        Me.idGroupBox3.SuspendLayout()
        Me.SuspendLayout()
        '
        'idGroupBox1
        '
        Me.idGroupBox1.Controls.Add(Me.idPaperSizeA0)
        Me.idGroupBox1.Controls.Add(Me.idPaperSizeA1)
        Me.idGroupBox1.Controls.Add(Me.idPaperSizeA2)
        Me.idGroupBox1.Controls.Add(Me.idPaperSizeA3)
        Me.idGroupBox1.Controls.Add(Me.idPaperSizeA4)
        Me.idGroupBox1.Controls.Add(Me.idPaperSizeA4S)
        Me.idGroupBox1.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idGroupBox1.Location = New System.Drawing.Point(36, 23)
        Me.idGroupBox1.Name = "idGroupBox1"
        Me.idGroupBox1.Size = New System.Drawing.Size(130, 330)
        Me.idGroupBox1.TabIndex = 5
        Me.idGroupBox1.TabStop = False
        Me.idGroupBox1.Text = "圖紙尺寸"
        '
        'idPaperSizeA0
        '
        Me.idPaperSizeA0.AutoSize = True
        Me.idPaperSizeA0.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSizeA0.Location = New System.Drawing.Point(22, 249)
        Me.idPaperSizeA0.Name = "idPaperSizeA0"
        Me.idPaperSizeA0.Size = New System.Drawing.Size(87, 26)
        Me.idPaperSizeA0.TabIndex = 5
        Me.idPaperSizeA0.Text = "A0橫式"
        Me.idPaperSizeA0.UseVisualStyleBackColor = True
        '
        'idPaperSizeA1
        '
        Me.idPaperSizeA1.AutoSize = True
        Me.idPaperSizeA1.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSizeA1.Location = New System.Drawing.Point(22, 207)
        Me.idPaperSizeA1.Name = "idPaperSizeA1"
        Me.idPaperSizeA1.Size = New System.Drawing.Size(87, 26)
        Me.idPaperSizeA1.TabIndex = 4
        Me.idPaperSizeA1.Text = "A1橫式"
        Me.idPaperSizeA1.UseVisualStyleBackColor = True
        '
        'idPaperSizeA2
        '
        Me.idPaperSizeA2.AutoSize = True
        Me.idPaperSizeA2.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSizeA2.Location = New System.Drawing.Point(22, 165)
        Me.idPaperSizeA2.Name = "idPaperSizeA2"
        Me.idPaperSizeA2.Size = New System.Drawing.Size(87, 26)
        Me.idPaperSizeA2.TabIndex = 3
        Me.idPaperSizeA2.Text = "A2橫式"
        Me.idPaperSizeA2.UseVisualStyleBackColor = True
        '
        'idPaperSizeA3
        '
        Me.idPaperSizeA3.AutoSize = True
        Me.idPaperSizeA3.Checked = True
        Me.idPaperSizeA3.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSizeA3.Location = New System.Drawing.Point(22, 123)
        Me.idPaperSizeA3.Name = "idPaperSizeA3"
        Me.idPaperSizeA3.Size = New System.Drawing.Size(87, 26)
        Me.idPaperSizeA3.TabIndex = 2
        Me.idPaperSizeA3.TabStop = True
        Me.idPaperSizeA3.Text = "A3橫式"
        Me.idPaperSizeA3.UseVisualStyleBackColor = True
        '
        'idPaperSizeA4
        '
        Me.idPaperSizeA4.AutoSize = True
        Me.idPaperSizeA4.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSizeA4.Location = New System.Drawing.Point(22, 81)
        Me.idPaperSizeA4.Name = "idPaperSizeA4"
        Me.idPaperSizeA4.Size = New System.Drawing.Size(87, 26)
        Me.idPaperSizeA4.TabIndex = 1
        Me.idPaperSizeA4.Text = "A4橫式"
        Me.idPaperSizeA4.UseVisualStyleBackColor = True
        '
        'idPaperSizeA4S
        '
        Me.idPaperSizeA4S.AutoSize = True
        Me.idPaperSizeA4S.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSizeA4S.Location = New System.Drawing.Point(22, 39)
        Me.idPaperSizeA4S.Name = "idPaperSizeA4S"
        Me.idPaperSizeA4S.Size = New System.Drawing.Size(87, 26)
        Me.idPaperSizeA4S.TabIndex = 0
        Me.idPaperSizeA4S.Text = "A4直式"
        Me.idPaperSizeA4S.UseVisualStyleBackColor = True
        '
        'idGroupBox2
        '
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_300)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_80)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_8)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_250)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_200)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_180)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_150)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_120)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_100)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_60)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_40)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_20)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_10)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_6)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_5)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_4)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_3)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_2)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_1)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_30)
        Me.idGroupBox2.Controls.Add(Me.idPoltScale1_50)
        Me.idGroupBox2.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idGroupBox2.Location = New System.Drawing.Point(186, 23)
        Me.idGroupBox2.Name = "idGroupBox2"
        Me.idGroupBox2.Size = New System.Drawing.Size(260, 330)
        Me.idGroupBox2.TabIndex = 6
        Me.idGroupBox2.TabStop = False
        Me.idGroupBox2.Text = "出圖比例"
        '
        'idPoltScale1_300
        '
        Me.idPoltScale1_300.AutoSize = True
        Me.idPoltScale1_300.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_300.Location = New System.Drawing.Point(166, 291)
        Me.idPoltScale1_300.Name = "idPoltScale1_300"
        Me.idPoltScale1_300.Size = New System.Drawing.Size(78, 26)
        Me.idPoltScale1_300.TabIndex = 20
        Me.idPoltScale1_300.Text = "1/300"
        Me.idPoltScale1_300.UseVisualStyleBackColor = True
        '
        'idPoltScale1_80
        '
        Me.idPoltScale1_80.AutoSize = True
        Me.idPoltScale1_80.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_80.Location = New System.Drawing.Point(86, 291)
        Me.idPoltScale1_80.Name = "idPoltScale1_80"
        Me.idPoltScale1_80.Size = New System.Drawing.Size(68, 26)
        Me.idPoltScale1_80.TabIndex = 19
        Me.idPoltScale1_80.Text = "1/80"
        Me.idPoltScale1_80.UseVisualStyleBackColor = True
        '
        'idPoltScale1_8
        '
        Me.idPoltScale1_8.AutoSize = True
        Me.idPoltScale1_8.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_8.Location = New System.Drawing.Point(16, 291)
        Me.idPoltScale1_8.Name = "idPoltScale1_8"
        Me.idPoltScale1_8.Size = New System.Drawing.Size(58, 26)
        Me.idPoltScale1_8.TabIndex = 18
        Me.idPoltScale1_8.Text = "1/8"
        Me.idPoltScale1_8.UseVisualStyleBackColor = True
        '
        'idPoltScale1_250
        '
        Me.idPoltScale1_250.AutoSize = True
        Me.idPoltScale1_250.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_250.Location = New System.Drawing.Point(166, 249)
        Me.idPoltScale1_250.Name = "idPoltScale1_250"
        Me.idPoltScale1_250.Size = New System.Drawing.Size(78, 26)
        Me.idPoltScale1_250.TabIndex = 17
        Me.idPoltScale1_250.Text = "1/250"
        Me.idPoltScale1_250.UseVisualStyleBackColor = True
        '
        'idPoltScale1_200
        '
        Me.idPoltScale1_200.AutoSize = True
        Me.idPoltScale1_200.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_200.Location = New System.Drawing.Point(166, 207)
        Me.idPoltScale1_200.Name = "idPoltScale1_200"
        Me.idPoltScale1_200.Size = New System.Drawing.Size(78, 26)
        Me.idPoltScale1_200.TabIndex = 16
        Me.idPoltScale1_200.Text = "1/200"
        Me.idPoltScale1_200.UseVisualStyleBackColor = True
        '
        'idPoltScale1_180
        '
        Me.idPoltScale1_180.AutoSize = True
        Me.idPoltScale1_180.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_180.Location = New System.Drawing.Point(166, 165)
        Me.idPoltScale1_180.Name = "idPoltScale1_180"
        Me.idPoltScale1_180.Size = New System.Drawing.Size(78, 26)
        Me.idPoltScale1_180.TabIndex = 15
        Me.idPoltScale1_180.Text = "1/180"
        Me.idPoltScale1_180.UseVisualStyleBackColor = True
        '
        'idPoltScale1_150
        '
        Me.idPoltScale1_150.AutoSize = True
        Me.idPoltScale1_150.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_150.Location = New System.Drawing.Point(166, 123)
        Me.idPoltScale1_150.Name = "idPoltScale1_150"
        Me.idPoltScale1_150.Size = New System.Drawing.Size(78, 26)
        Me.idPoltScale1_150.TabIndex = 14
        Me.idPoltScale1_150.Text = "1/150"
        Me.idPoltScale1_150.UseVisualStyleBackColor = True
        '
        'idPoltScale1_120
        '
        Me.idPoltScale1_120.AutoSize = True
        Me.idPoltScale1_120.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_120.Location = New System.Drawing.Point(166, 81)
        Me.idPoltScale1_120.Name = "idPoltScale1_120"
        Me.idPoltScale1_120.Size = New System.Drawing.Size(78, 26)
        Me.idPoltScale1_120.TabIndex = 13
        Me.idPoltScale1_120.Text = "1/120"
        Me.idPoltScale1_120.UseVisualStyleBackColor = True
        '
        'idPoltScale1_100
        '
        Me.idPoltScale1_100.AutoSize = True
        Me.idPoltScale1_100.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_100.Location = New System.Drawing.Point(166, 39)
        Me.idPoltScale1_100.Name = "idPoltScale1_100"
        Me.idPoltScale1_100.Size = New System.Drawing.Size(78, 26)
        Me.idPoltScale1_100.TabIndex = 12
        Me.idPoltScale1_100.Text = "1/100"
        Me.idPoltScale1_100.UseVisualStyleBackColor = True
        '
        'idPoltScale1_60
        '
        Me.idPoltScale1_60.AutoSize = True
        Me.idPoltScale1_60.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_60.Location = New System.Drawing.Point(86, 249)
        Me.idPoltScale1_60.Name = "idPoltScale1_60"
        Me.idPoltScale1_60.Size = New System.Drawing.Size(68, 26)
        Me.idPoltScale1_60.TabIndex = 11
        Me.idPoltScale1_60.Text = "1/60"
        Me.idPoltScale1_60.UseVisualStyleBackColor = True
        '
        'idPoltScale1_40
        '
        Me.idPoltScale1_40.AutoSize = True
        Me.idPoltScale1_40.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_40.Location = New System.Drawing.Point(86, 165)
        Me.idPoltScale1_40.Name = "idPoltScale1_40"
        Me.idPoltScale1_40.Size = New System.Drawing.Size(68, 26)
        Me.idPoltScale1_40.TabIndex = 9
        Me.idPoltScale1_40.Text = "1/40"
        Me.idPoltScale1_40.UseVisualStyleBackColor = True
        '
        'idPoltScale1_20
        '
        Me.idPoltScale1_20.AutoSize = True
        Me.idPoltScale1_20.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_20.Location = New System.Drawing.Point(86, 81)
        Me.idPoltScale1_20.Name = "idPoltScale1_20"
        Me.idPoltScale1_20.Size = New System.Drawing.Size(68, 26)
        Me.idPoltScale1_20.TabIndex = 7
        Me.idPoltScale1_20.Text = "1/20"
        Me.idPoltScale1_20.UseVisualStyleBackColor = True
        '
        'idPoltScale1_10
        '
        Me.idPoltScale1_10.AutoSize = True
        Me.idPoltScale1_10.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_10.Location = New System.Drawing.Point(86, 39)
        Me.idPoltScale1_10.Name = "idPoltScale1_10"
        Me.idPoltScale1_10.Size = New System.Drawing.Size(68, 26)
        Me.idPoltScale1_10.TabIndex = 6
        Me.idPoltScale1_10.Text = "1/10"
        Me.idPoltScale1_10.UseVisualStyleBackColor = True
        '
        'idPoltScale1_6
        '
        Me.idPoltScale1_6.AutoSize = True
        Me.idPoltScale1_6.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_6.Location = New System.Drawing.Point(16, 249)
        Me.idPoltScale1_6.Name = "idPoltScale1_6"
        Me.idPoltScale1_6.Size = New System.Drawing.Size(58, 26)
        Me.idPoltScale1_6.TabIndex = 5
        Me.idPoltScale1_6.Text = "1/6"
        Me.idPoltScale1_6.UseVisualStyleBackColor = True
        '
        'idPoltScale1_5
        '
        Me.idPoltScale1_5.AutoSize = True
        Me.idPoltScale1_5.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_5.Location = New System.Drawing.Point(16, 207)
        Me.idPoltScale1_5.Name = "idPoltScale1_5"
        Me.idPoltScale1_5.Size = New System.Drawing.Size(58, 26)
        Me.idPoltScale1_5.TabIndex = 4
        Me.idPoltScale1_5.Text = "1/5"
        Me.idPoltScale1_5.UseVisualStyleBackColor = True
        '
        'idPoltScale1_4
        '
        Me.idPoltScale1_4.AutoSize = True
        Me.idPoltScale1_4.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_4.Location = New System.Drawing.Point(16, 165)
        Me.idPoltScale1_4.Name = "idPoltScale1_4"
        Me.idPoltScale1_4.Size = New System.Drawing.Size(58, 26)
        Me.idPoltScale1_4.TabIndex = 3
        Me.idPoltScale1_4.Text = "1/4"
        Me.idPoltScale1_4.UseVisualStyleBackColor = True
        '
        'idPoltScale1_3
        '
        Me.idPoltScale1_3.AutoSize = True
        Me.idPoltScale1_3.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_3.Location = New System.Drawing.Point(16, 123)
        Me.idPoltScale1_3.Name = "idPoltScale1_3"
        Me.idPoltScale1_3.Size = New System.Drawing.Size(58, 26)
        Me.idPoltScale1_3.TabIndex = 2
        Me.idPoltScale1_3.Text = "1/3"
        Me.idPoltScale1_3.UseVisualStyleBackColor = True
        '
        'idPoltScale1_2
        '
        Me.idPoltScale1_2.AutoSize = True
        Me.idPoltScale1_2.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_2.Location = New System.Drawing.Point(16, 81)
        Me.idPoltScale1_2.Name = "idPoltScale1_2"
        Me.idPoltScale1_2.Size = New System.Drawing.Size(58, 26)
        Me.idPoltScale1_2.TabIndex = 1
        Me.idPoltScale1_2.Text = "1/2"
        Me.idPoltScale1_2.UseVisualStyleBackColor = True
        '
        'idPoltScale1_1
        '
        Me.idPoltScale1_1.AutoSize = True
        Me.idPoltScale1_1.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_1.Location = New System.Drawing.Point(16, 39)
        Me.idPoltScale1_1.Name = "idPoltScale1_1"
        Me.idPoltScale1_1.Size = New System.Drawing.Size(58, 26)
        Me.idPoltScale1_1.TabIndex = 0
        Me.idPoltScale1_1.Text = "1/1"
        Me.idPoltScale1_1.UseVisualStyleBackColor = True
        '
        'idPoltScale1_30
        '
        Me.idPoltScale1_30.AutoSize = True
        Me.idPoltScale1_30.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_30.Location = New System.Drawing.Point(86, 123)
        Me.idPoltScale1_30.Name = "idPoltScale1_30"
        Me.idPoltScale1_30.Size = New System.Drawing.Size(68, 26)
        Me.idPoltScale1_30.TabIndex = 8
        Me.idPoltScale1_30.Text = "1/30"
        Me.idPoltScale1_30.UseVisualStyleBackColor = True
        '
        'idPoltScale1_50
        '
        Me.idPoltScale1_50.AutoSize = True
        Me.idPoltScale1_50.Checked = True
        Me.idPoltScale1_50.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPoltScale1_50.Location = New System.Drawing.Point(86, 207)
        Me.idPoltScale1_50.Name = "idPoltScale1_50"
        Me.idPoltScale1_50.Size = New System.Drawing.Size(68, 26)
        Me.idPoltScale1_50.TabIndex = 10
        Me.idPoltScale1_50.TabStop = True
        Me.idPoltScale1_50.Text = "1/50"
        Me.idPoltScale1_50.UseVisualStyleBackColor = True
        '
        'idGroupBox3
        '
        Me.idGroupBox3.Controls.Add(Me.idPaperSheet7)
        Me.idGroupBox3.Controls.Add(Me.idPaperSheet6)
        Me.idGroupBox3.Controls.Add(Me.idPaperSheet5)
        Me.idGroupBox3.Controls.Add(Me.idPaperSheet4)
        Me.idGroupBox3.Controls.Add(Me.idPaperSheet3)
        Me.idGroupBox3.Controls.Add(Me.idPaperSheet2)
        Me.idGroupBox3.Controls.Add(Me.idPaperSheet1)
        Me.idGroupBox3.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idGroupBox3.Location = New System.Drawing.Point(466, 23)
        Me.idGroupBox3.Name = "idGroupBox3"
        Me.idGroupBox3.Size = New System.Drawing.Size(130, 330)
        Me.idGroupBox3.TabIndex = 7
        Me.idGroupBox3.TabStop = False
        Me.idGroupBox3.Text = "圖紙張數"
        '
        'idPaperSheet7
        '
        Me.idPaperSheet7.AutoSize = True
        Me.idPaperSheet7.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSheet7.Location = New System.Drawing.Point(32, 291)
        Me.idPaperSheet7.Name = "idPaperSheet7"
        Me.idPaperSheet7.Size = New System.Drawing.Size(67, 26)
        Me.idPaperSheet7.TabIndex = 6
        Me.idPaperSheet7.Text = "7 x 7"
        Me.idPaperSheet7.UseVisualStyleBackColor = True
        '
        'idPaperSheet6
        '
        Me.idPaperSheet6.AutoSize = True
        Me.idPaperSheet6.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSheet6.Location = New System.Drawing.Point(32, 249)
        Me.idPaperSheet6.Name = "idPaperSheet6"
        Me.idPaperSheet6.Size = New System.Drawing.Size(67, 26)
        Me.idPaperSheet6.TabIndex = 5
        Me.idPaperSheet6.Text = "6 x 6"
        Me.idPaperSheet6.UseVisualStyleBackColor = True
        '
        'idPaperSheet5
        '
        Me.idPaperSheet5.AutoSize = True
        Me.idPaperSheet5.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSheet5.Location = New System.Drawing.Point(32, 207)
        Me.idPaperSheet5.Name = "idPaperSheet5"
        Me.idPaperSheet5.Size = New System.Drawing.Size(67, 26)
        Me.idPaperSheet5.TabIndex = 4
        Me.idPaperSheet5.Text = "5 x 5"
        Me.idPaperSheet5.UseVisualStyleBackColor = True
        '
        'idPaperSheet4
        '
        Me.idPaperSheet4.AutoSize = True
        Me.idPaperSheet4.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSheet4.Location = New System.Drawing.Point(32, 165)
        Me.idPaperSheet4.Name = "idPaperSheet4"
        Me.idPaperSheet4.Size = New System.Drawing.Size(67, 26)
        Me.idPaperSheet4.TabIndex = 3
        Me.idPaperSheet4.Text = "4 x 4"
        Me.idPaperSheet4.UseVisualStyleBackColor = True
        '
        'idPaperSheet3
        '
        Me.idPaperSheet3.AutoSize = True
        Me.idPaperSheet3.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSheet3.Location = New System.Drawing.Point(32, 123)
        Me.idPaperSheet3.Name = "idPaperSheet3"
        Me.idPaperSheet3.Size = New System.Drawing.Size(67, 26)
        Me.idPaperSheet3.TabIndex = 2
        Me.idPaperSheet3.Text = "3 x 3"
        Me.idPaperSheet3.UseVisualStyleBackColor = True
        '
        'idPaperSheet2
        '
        Me.idPaperSheet2.AutoSize = True
        Me.idPaperSheet2.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSheet2.Location = New System.Drawing.Point(32, 81)
        Me.idPaperSheet2.Name = "idPaperSheet2"
        Me.idPaperSheet2.Size = New System.Drawing.Size(67, 26)
        Me.idPaperSheet2.TabIndex = 1
        Me.idPaperSheet2.Text = "2 x 2"
        Me.idPaperSheet2.UseVisualStyleBackColor = True
        '
        'idPaperSheet1
        '
        Me.idPaperSheet1.AutoSize = True
        Me.idPaperSheet1.Checked = True
        Me.idPaperSheet1.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idPaperSheet1.Location = New System.Drawing.Point(32, 39)
        Me.idPaperSheet1.Name = "idPaperSheet1"
        Me.idPaperSheet1.Size = New System.Drawing.Size(67, 26)
        Me.idPaperSheet1.TabIndex = 0
        Me.idPaperSheet1.TabStop = True
        Me.idPaperSheet1.Text = "1 x 1"
        Me.idPaperSheet1.UseVisualStyleBackColor = True
        '
        'idDrawZoneQuit
        '
        Me.idDrawZoneQuit.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDrawZoneQuit.Location = New System.Drawing.Point(496, 370)
        Me.idDrawZoneQuit.Name = "idDrawZoneQuit"
        Me.idDrawZoneQuit.Size = New System.Drawing.Size(100, 30)
        Me.idDrawZoneQuit.TabIndex = 0
        Me.idDrawZoneQuit.Text = "結束"
        Me.idDrawZoneQuit.UseVisualStyleBackColor = True
        '
        'idDrawZoneLock
        '
        Me.idDrawZoneLock.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDrawZoneLock.Location = New System.Drawing.Point(266, 370)
        Me.idDrawZoneLock.Name = "idDrawZoneLock"
        Me.idDrawZoneLock.Size = New System.Drawing.Size(100, 30)
        Me.idDrawZoneLock.TabIndex = 2
        Me.idDrawZoneLock.Text = "鎖護"
        Me.idDrawZoneLock.UseVisualStyleBackColor = True
        '
        'idDrawZoneUnLock
        '
        Me.idDrawZoneUnLock.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDrawZoneUnLock.Location = New System.Drawing.Point(151, 370)
        Me.idDrawZoneUnLock.Name = "idDrawZoneUnLock"
        Me.idDrawZoneUnLock.Size = New System.Drawing.Size(100, 30)
        Me.idDrawZoneUnLock.TabIndex = 3
        Me.idDrawZoneUnLock.Text = "解鎖"
        Me.idDrawZoneUnLock.UseVisualStyleBackColor = True
        '
        'idDrawZone
        '
        Me.idDrawZone.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDrawZone.Location = New System.Drawing.Point(381, 370)
        Me.idDrawZone.Name = "idDrawZone"
        Me.idDrawZone.Size = New System.Drawing.Size(100, 30)
        Me.idDrawZone.TabIndex = 1
        Me.idDrawZone.Text = "建立"
        Me.idDrawZone.UseVisualStyleBackColor = True
        '
        'idDrawZoneDelete
        '
        Me.idDrawZoneDelete.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDrawZoneDelete.Location = New System.Drawing.Point(36, 370)
        Me.idDrawZoneDelete.Name = "idDrawZoneDelete"
        Me.idDrawZoneDelete.Size = New System.Drawing.Size(100, 30)
        Me.idDrawZoneDelete.TabIndex = 4
        Me.idDrawZoneDelete.Text = "刪除"
        Me.idDrawZoneDelete.UseVisualStyleBackColor = True
        '
        'idDrawZoneDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(632, 415)
        Me.Controls.Add(Me.idDrawZoneDelete)
        Me.Controls.Add(Me.idDrawZone)
        Me.Controls.Add(Me.idDrawZoneUnLock)
        Me.Controls.Add(Me.idDrawZoneLock)
        Me.Controls.Add(Me.idDrawZoneQuit)
        Me.Controls.Add(Me.idGroupBox3)
        Me.Controls.Add(Me.idGroupBox2)
        Me.Controls.Add(Me.idGroupBox1)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idDrawZoneDia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 建立圖面繪圍範圍"
        Me.TopMost = True
        Me.idGroupBox1.ResumeLayout(False)
        Me.idGroupBox1.PerformLayout()
        Me.idGroupBox2.ResumeLayout(False)
        Me.idGroupBox2.PerformLayout()
        Me.idGroupBox3.ResumeLayout(False)
        Me.idGroupBox3.PerformLayout()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents idGroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents idGroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents idGroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents idPaperSizeA4 As System.Windows.Forms.RadioButton
    Friend WithEvents idPaperSizeA4S As System.Windows.Forms.RadioButton
    Friend WithEvents idPaperSizeA0 As System.Windows.Forms.RadioButton
    Friend WithEvents idPaperSizeA1 As System.Windows.Forms.RadioButton
    Friend WithEvents idPaperSizeA2 As System.Windows.Forms.RadioButton
    Friend WithEvents idPaperSizeA3 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_1 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_30 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_50 As System.Windows.Forms.RadioButton
    Friend WithEvents idPaperSheet6 As System.Windows.Forms.RadioButton
    Friend WithEvents idPaperSheet5 As System.Windows.Forms.RadioButton
    Friend WithEvents idPaperSheet4 As System.Windows.Forms.RadioButton
    Friend WithEvents idPaperSheet3 As System.Windows.Forms.RadioButton
    Friend WithEvents idPaperSheet2 As System.Windows.Forms.RadioButton
    Friend WithEvents idPaperSheet1 As System.Windows.Forms.RadioButton
    Friend WithEvents idDrawZoneQuit As System.Windows.Forms.Button
    Friend WithEvents idDrawZoneLock As System.Windows.Forms.Button
    Friend WithEvents idDrawZoneUnLock As System.Windows.Forms.Button
    Friend WithEvents idDrawZone As System.Windows.Forms.Button
    Friend WithEvents idDrawZoneDelete As System.Windows.Forms.Button
    Friend WithEvents idPoltScale1_6 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_5 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_4 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_3 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_2 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_60 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_40 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_20 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_10 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_250 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_200 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_180 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_150 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_120 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_100 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_8 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_80 As System.Windows.Forms.RadioButton
    Friend WithEvents idPoltScale1_300 As System.Windows.Forms.RadioButton
    Friend WithEvents idPaperSheet7 As System.Windows.Forms.RadioButton
End Class
