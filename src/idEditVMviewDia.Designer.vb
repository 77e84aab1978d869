<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idEditVMviewDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idEditVMviewDia))
        Me.A2_Down = New System.Windows.Forms.Label()
        Me.idMviewOK = New System.Windows.Forms.Button()
        Me.GroupBoxA4S = New System.Windows.Forms.GroupBox()
        Me.A4S_RightTextBox = New System.Windows.Forms.TextBox()
        Me.A4S_LeftTextBox = New System.Windows.Forms.TextBox()
        Me.A4S_DownTextBox = New System.Windows.Forms.TextBox()
        Me.A4S_UpTextBox = New System.Windows.Forms.TextBox()
        Me.A4S_Right = New System.Windows.Forms.Label()
        Me.A4S_Left = New System.Windows.Forms.Label()
        Me.A4S_Down = New System.Windows.Forms.Label()
        Me.A4S_Up = New System.Windows.Forms.Label()
        Me.GroupBoxA4 = New System.Windows.Forms.GroupBox()
        Me.A4_RightTextBox = New System.Windows.Forms.TextBox()
        Me.A4_LeftTextBox = New System.Windows.Forms.TextBox()
        Me.A4_DownTextBox = New System.Windows.Forms.TextBox()
        Me.A4_UpTextBox = New System.Windows.Forms.TextBox()
        Me.A4_Right = New System.Windows.Forms.Label()
        Me.A4_Left = New System.Windows.Forms.Label()
        Me.A4_Down = New System.Windows.Forms.Label()
        Me.A4_Up = New System.Windows.Forms.Label()
        Me.A2_Up = New System.Windows.Forms.Label()
        Me.A3_RightTextBox = New System.Windows.Forms.TextBox()
        Me.A3_LeftTextBox = New System.Windows.Forms.TextBox()
        Me.A3_DownTextBox = New System.Windows.Forms.TextBox()
        Me.A3_UpTextBox = New System.Windows.Forms.TextBox()
        Me.A3_Right = New System.Windows.Forms.Label()
        Me.A3_Left = New System.Windows.Forms.Label()
        Me.A3_Down = New System.Windows.Forms.Label()
        Me.A3_Up = New System.Windows.Forms.Label()
        Me.idMviewCompleteButton = New System.Windows.Forms.Button()
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idMviewLabel = New System.Windows.Forms.Label()
        Me.GroupBoxA3 = New System.Windows.Forms.GroupBox()
        Me.GroupBoxA0 = New System.Windows.Forms.GroupBox()
        Me.A0_RightTextBox = New System.Windows.Forms.TextBox()
        Me.A0_LeftTextBox = New System.Windows.Forms.TextBox()
        Me.A0_DownTextBox = New System.Windows.Forms.TextBox()
        Me.A0_UpTextBox = New System.Windows.Forms.TextBox()
        Me.A0_Right = New System.Windows.Forms.Label()
        Me.A0_Left = New System.Windows.Forms.Label()
        Me.A0_Down = New System.Windows.Forms.Label()
        Me.A0_Up = New System.Windows.Forms.Label()
        Me.GroupBoxA1 = New System.Windows.Forms.GroupBox()
        Me.A1_RightTextBox = New System.Windows.Forms.TextBox()
        Me.A1_LeftTextBox = New System.Windows.Forms.TextBox()
        Me.A1_DownTextBox = New System.Windows.Forms.TextBox()
        Me.A1_UpTextBox = New System.Windows.Forms.TextBox()
        Me.A1_Right = New System.Windows.Forms.Label()
        Me.A1_Left = New System.Windows.Forms.Label()
        Me.A1_Down = New System.Windows.Forms.Label()
        Me.A1_Up = New System.Windows.Forms.Label()
        Me.GroupBoxA2 = New System.Windows.Forms.GroupBox()
        Me.A2_RightTextBox = New System.Windows.Forms.TextBox()
        Me.A2_LeftTextBox = New System.Windows.Forms.TextBox()
        Me.A2_DownTextBox = New System.Windows.Forms.TextBox()
        Me.A2_UpTextBox = New System.Windows.Forms.TextBox()
        Me.A2_Right = New System.Windows.Forms.Label()
        Me.A2_Left = New System.Windows.Forms.Label()
        Me.GroupBoxA4S.SuspendLayout()
        Me.GroupBoxA4.SuspendLayout()
        Me.GroupBoxA3.SuspendLayout()
        Me.GroupBoxA0.SuspendLayout()
        Me.GroupBoxA1.SuspendLayout()
        Me.GroupBoxA2.SuspendLayout()
        Me.SuspendLayout()
        '
        'A2_Down
        '
        Me.A2_Down.AutoSize = True
        Me.A2_Down.Location = New System.Drawing.Point(120, 149)
        Me.A2_Down.Name = "A2_Down"
        Me.A2_Down.Size = New System.Drawing.Size(61, 22)
        Me.A2_Down.TabIndex = 5
        Me.A2_Down.Text = "下邊距"
        Me.A2_Down.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'idMviewOK
        '
        Me.idMviewOK.Enabled = False
        Me.idMviewOK.Location = New System.Drawing.Point(641, 452)
        Me.idMviewOK.Name = "idMviewOK"
        Me.idMviewOK.Size = New System.Drawing.Size(130, 40)
        Me.idMviewOK.TabIndex = 1
        Me.idMviewOK.Text = "儲存"
        Me.idMviewOK.UseVisualStyleBackColor = True
        '
        'GroupBoxA4S
        '
        Me.GroupBoxA4S.Controls.Add(Me.A4S_RightTextBox)
        Me.GroupBoxA4S.Controls.Add(Me.A4S_LeftTextBox)
        Me.GroupBoxA4S.Controls.Add(Me.A4S_DownTextBox)
        Me.GroupBoxA4S.Controls.Add(Me.A4S_UpTextBox)
        Me.GroupBoxA4S.Controls.Add(Me.A4S_Right)
        Me.GroupBoxA4S.Controls.Add(Me.A4S_Left)
        Me.GroupBoxA4S.Controls.Add(Me.A4S_Down)
        Me.GroupBoxA4S.Controls.Add(Me.A4S_Up)
        Me.GroupBoxA4S.Location = New System.Drawing.Point(631, 232)
        Me.GroupBoxA4S.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxA4S.Name = "GroupBoxA4S"
        Me.GroupBoxA4S.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxA4S.Size = New System.Drawing.Size(300, 190)
        Me.GroupBoxA4S.TabIndex = 18
        Me.GroupBoxA4S.TabStop = False
        Me.GroupBoxA4S.Text = "A4_直框圖紙（直式）"
        '
        'A4S_RightTextBox
        '
        Me.A4S_RightTextBox.Location = New System.Drawing.Point(180, 84)
        Me.A4S_RightTextBox.Name = "A4S_RightTextBox"
        Me.A4S_RightTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A4S_RightTextBox.TabIndex = 0
        Me.A4S_RightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A4S_LeftTextBox
        '
        Me.A4S_LeftTextBox.Location = New System.Drawing.Point(60, 84)
        Me.A4S_LeftTextBox.Name = "A4S_LeftTextBox"
        Me.A4S_LeftTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A4S_LeftTextBox.TabIndex = 2
        Me.A4S_LeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A4S_DownTextBox
        '
        Me.A4S_DownTextBox.Location = New System.Drawing.Point(120, 114)
        Me.A4S_DownTextBox.Name = "A4S_DownTextBox"
        Me.A4S_DownTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A4S_DownTextBox.TabIndex = 1
        Me.A4S_DownTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A4S_UpTextBox
        '
        Me.A4S_UpTextBox.Location = New System.Drawing.Point(120, 54)
        Me.A4S_UpTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.A4S_UpTextBox.Name = "A4S_UpTextBox"
        Me.A4S_UpTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A4S_UpTextBox.TabIndex = 3
        Me.A4S_UpTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A4S_Right
        '
        Me.A4S_Right.AutoSize = True
        Me.A4S_Right.Location = New System.Drawing.Point(238, 88)
        Me.A4S_Right.Name = "A4S_Right"
        Me.A4S_Right.Size = New System.Drawing.Size(61, 22)
        Me.A4S_Right.TabIndex = 7
        Me.A4S_Right.Text = "右邊距"
        Me.A4S_Right.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A4S_Left
        '
        Me.A4S_Left.AutoSize = True
        Me.A4S_Left.Location = New System.Drawing.Point(2, 88)
        Me.A4S_Left.Name = "A4S_Left"
        Me.A4S_Left.Size = New System.Drawing.Size(61, 22)
        Me.A4S_Left.TabIndex = 6
        Me.A4S_Left.Text = "左邊距"
        Me.A4S_Left.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A4S_Down
        '
        Me.A4S_Down.AutoSize = True
        Me.A4S_Down.Location = New System.Drawing.Point(120, 149)
        Me.A4S_Down.Name = "A4S_Down"
        Me.A4S_Down.Size = New System.Drawing.Size(61, 22)
        Me.A4S_Down.TabIndex = 5
        Me.A4S_Down.Text = "下邊距"
        Me.A4S_Down.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A4S_Up
        '
        Me.A4S_Up.AutoSize = True
        Me.A4S_Up.Location = New System.Drawing.Point(120, 29)
        Me.A4S_Up.Name = "A4S_Up"
        Me.A4S_Up.Size = New System.Drawing.Size(61, 22)
        Me.A4S_Up.TabIndex = 4
        Me.A4S_Up.Text = "上邊距"
        Me.A4S_Up.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxA4
        '
        Me.GroupBoxA4.Controls.Add(Me.A4_RightTextBox)
        Me.GroupBoxA4.Controls.Add(Me.A4_LeftTextBox)
        Me.GroupBoxA4.Controls.Add(Me.A4_DownTextBox)
        Me.GroupBoxA4.Controls.Add(Me.A4_UpTextBox)
        Me.GroupBoxA4.Controls.Add(Me.A4_Right)
        Me.GroupBoxA4.Controls.Add(Me.A4_Left)
        Me.GroupBoxA4.Controls.Add(Me.A4_Down)
        Me.GroupBoxA4.Controls.Add(Me.A4_Up)
        Me.GroupBoxA4.Location = New System.Drawing.Point(331, 232)
        Me.GroupBoxA4.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxA4.Name = "GroupBoxA4"
        Me.GroupBoxA4.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxA4.Size = New System.Drawing.Size(300, 190)
        Me.GroupBoxA4.TabIndex = 17
        Me.GroupBoxA4.TabStop = False
        Me.GroupBoxA4.Text = "A4_直框圖紙"
        '
        'A4_RightTextBox
        '
        Me.A4_RightTextBox.Location = New System.Drawing.Point(180, 84)
        Me.A4_RightTextBox.Name = "A4_RightTextBox"
        Me.A4_RightTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A4_RightTextBox.TabIndex = 0
        Me.A4_RightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A4_LeftTextBox
        '
        Me.A4_LeftTextBox.Location = New System.Drawing.Point(60, 84)
        Me.A4_LeftTextBox.Name = "A4_LeftTextBox"
        Me.A4_LeftTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A4_LeftTextBox.TabIndex = 2
        Me.A4_LeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A4_DownTextBox
        '
        Me.A4_DownTextBox.Location = New System.Drawing.Point(120, 114)
        Me.A4_DownTextBox.Name = "A4_DownTextBox"
        Me.A4_DownTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A4_DownTextBox.TabIndex = 1
        Me.A4_DownTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A4_UpTextBox
        '
        Me.A4_UpTextBox.Location = New System.Drawing.Point(120, 54)
        Me.A4_UpTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.A4_UpTextBox.Name = "A4_UpTextBox"
        Me.A4_UpTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A4_UpTextBox.TabIndex = 3
        Me.A4_UpTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A4_Right
        '
        Me.A4_Right.AutoSize = True
        Me.A4_Right.Location = New System.Drawing.Point(238, 88)
        Me.A4_Right.Name = "A4_Right"
        Me.A4_Right.Size = New System.Drawing.Size(61, 22)
        Me.A4_Right.TabIndex = 7
        Me.A4_Right.Text = "右邊距"
        Me.A4_Right.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A4_Left
        '
        Me.A4_Left.AutoSize = True
        Me.A4_Left.Location = New System.Drawing.Point(2, 88)
        Me.A4_Left.Name = "A4_Left"
        Me.A4_Left.Size = New System.Drawing.Size(61, 22)
        Me.A4_Left.TabIndex = 6
        Me.A4_Left.Text = "左邊距"
        Me.A4_Left.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A4_Down
        '
        Me.A4_Down.AutoSize = True
        Me.A4_Down.Location = New System.Drawing.Point(120, 149)
        Me.A4_Down.Name = "A4_Down"
        Me.A4_Down.Size = New System.Drawing.Size(61, 22)
        Me.A4_Down.TabIndex = 5
        Me.A4_Down.Text = "下邊距"
        Me.A4_Down.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A4_Up
        '
        Me.A4_Up.AutoSize = True
        Me.A4_Up.Location = New System.Drawing.Point(120, 29)
        Me.A4_Up.Name = "A4_Up"
        Me.A4_Up.Size = New System.Drawing.Size(61, 22)
        Me.A4_Up.TabIndex = 4
        Me.A4_Up.Text = "上邊距"
        Me.A4_Up.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A2_Up
        '
        Me.A2_Up.AutoSize = True
        Me.A2_Up.Location = New System.Drawing.Point(120, 29)
        Me.A2_Up.Name = "A2_Up"
        Me.A2_Up.Size = New System.Drawing.Size(61, 22)
        Me.A2_Up.TabIndex = 4
        Me.A2_Up.Text = "上邊距"
        Me.A2_Up.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A3_RightTextBox
        '
        Me.A3_RightTextBox.Location = New System.Drawing.Point(180, 84)
        Me.A3_RightTextBox.Name = "A3_RightTextBox"
        Me.A3_RightTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A3_RightTextBox.TabIndex = 0
        Me.A3_RightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A3_LeftTextBox
        '
        Me.A3_LeftTextBox.Location = New System.Drawing.Point(60, 84)
        Me.A3_LeftTextBox.Name = "A3_LeftTextBox"
        Me.A3_LeftTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A3_LeftTextBox.TabIndex = 2
        Me.A3_LeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A3_DownTextBox
        '
        Me.A3_DownTextBox.Location = New System.Drawing.Point(120, 114)
        Me.A3_DownTextBox.Name = "A3_DownTextBox"
        Me.A3_DownTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A3_DownTextBox.TabIndex = 1
        Me.A3_DownTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A3_UpTextBox
        '
        Me.A3_UpTextBox.Location = New System.Drawing.Point(120, 54)
        Me.A3_UpTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.A3_UpTextBox.Name = "A3_UpTextBox"
        Me.A3_UpTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A3_UpTextBox.TabIndex = 3
        Me.A3_UpTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A3_Right
        '
        Me.A3_Right.AutoSize = True
        Me.A3_Right.Location = New System.Drawing.Point(238, 88)
        Me.A3_Right.Name = "A3_Right"
        Me.A3_Right.Size = New System.Drawing.Size(61, 22)
        Me.A3_Right.TabIndex = 7
        Me.A3_Right.Text = "右邊距"
        Me.A3_Right.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A3_Left
        '
        Me.A3_Left.AutoSize = True
        Me.A3_Left.Location = New System.Drawing.Point(2, 88)
        Me.A3_Left.Name = "A3_Left"
        Me.A3_Left.Size = New System.Drawing.Size(61, 22)
        Me.A3_Left.TabIndex = 6
        Me.A3_Left.Text = "左邊距"
        Me.A3_Left.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A3_Down
        '
        Me.A3_Down.AutoSize = True
        Me.A3_Down.Location = New System.Drawing.Point(120, 149)
        Me.A3_Down.Name = "A3_Down"
        Me.A3_Down.Size = New System.Drawing.Size(61, 22)
        Me.A3_Down.TabIndex = 5
        Me.A3_Down.Text = "下邊距"
        Me.A3_Down.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A3_Up
        '
        Me.A3_Up.AutoSize = True
        Me.A3_Up.Location = New System.Drawing.Point(120, 29)
        Me.A3_Up.Name = "A3_Up"
        Me.A3_Up.Size = New System.Drawing.Size(61, 22)
        Me.A3_Up.TabIndex = 4
        Me.A3_Up.Text = "上邊距"
        Me.A3_Up.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'idMviewCompleteButton
        '
        Me.idMviewCompleteButton.Font = New System.Drawing.Font("微軟正黑體", 10.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idMviewCompleteButton.ForeColor = System.Drawing.Color.Red
        Me.idMviewCompleteButton.Location = New System.Drawing.Point(641, 452)
        Me.idMviewCompleteButton.Name = "idMviewCompleteButton"
        Me.idMviewCompleteButton.Size = New System.Drawing.Size(130, 40)
        Me.idMviewCompleteButton.TabIndex = 20
        Me.idMviewCompleteButton.Text = "儲存完成"
        Me.idMviewCompleteButton.UseVisualStyleBackColor = True
        Me.idMviewCompleteButton.Visible = False
        '
        'idQuit
        '
        Me.idQuit.Location = New System.Drawing.Point(801, 452)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(130, 40)
        Me.idQuit.TabIndex = 0
        Me.idQuit.Text = "結束"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idMviewLabel
        '
        Me.idMviewLabel.AutoSize = True
        Me.idMviewLabel.Location = New System.Drawing.Point(31, 461)
        Me.idMviewLabel.Name = "idMviewLabel"
        Me.idMviewLabel.Size = New System.Drawing.Size(382, 22)
        Me.idMviewLabel.TabIndex = 19
        Me.idMviewLabel.Text = "定義「圖紙視埠」各「邊距尺寸」（單位：mm）"
        '
        'GroupBoxA3
        '
        Me.GroupBoxA3.Controls.Add(Me.A3_RightTextBox)
        Me.GroupBoxA3.Controls.Add(Me.A3_LeftTextBox)
        Me.GroupBoxA3.Controls.Add(Me.A3_DownTextBox)
        Me.GroupBoxA3.Controls.Add(Me.A3_UpTextBox)
        Me.GroupBoxA3.Controls.Add(Me.A3_Right)
        Me.GroupBoxA3.Controls.Add(Me.A3_Left)
        Me.GroupBoxA3.Controls.Add(Me.A3_Down)
        Me.GroupBoxA3.Controls.Add(Me.A3_Up)
        Me.GroupBoxA3.Location = New System.Drawing.Point(31, 232)
        Me.GroupBoxA3.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxA3.Name = "GroupBoxA3"
        Me.GroupBoxA3.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxA3.Size = New System.Drawing.Size(300, 190)
        Me.GroupBoxA3.TabIndex = 16
        Me.GroupBoxA3.TabStop = False
        Me.GroupBoxA3.Text = "A3_直框圖紙"
        '
        'GroupBoxA0
        '
        Me.GroupBoxA0.Controls.Add(Me.A0_RightTextBox)
        Me.GroupBoxA0.Controls.Add(Me.A0_LeftTextBox)
        Me.GroupBoxA0.Controls.Add(Me.A0_DownTextBox)
        Me.GroupBoxA0.Controls.Add(Me.A0_UpTextBox)
        Me.GroupBoxA0.Controls.Add(Me.A0_Right)
        Me.GroupBoxA0.Controls.Add(Me.A0_Left)
        Me.GroupBoxA0.Controls.Add(Me.A0_Down)
        Me.GroupBoxA0.Controls.Add(Me.A0_Up)
        Me.GroupBoxA0.Location = New System.Drawing.Point(31, 32)
        Me.GroupBoxA0.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxA0.Name = "GroupBoxA0"
        Me.GroupBoxA0.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxA0.Size = New System.Drawing.Size(300, 190)
        Me.GroupBoxA0.TabIndex = 12
        Me.GroupBoxA0.TabStop = False
        Me.GroupBoxA0.Text = "A0_直框圖紙"
        '
        'A0_RightTextBox
        '
        Me.A0_RightTextBox.Location = New System.Drawing.Point(180, 84)
        Me.A0_RightTextBox.Name = "A0_RightTextBox"
        Me.A0_RightTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A0_RightTextBox.TabIndex = 0
        Me.A0_RightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A0_LeftTextBox
        '
        Me.A0_LeftTextBox.Location = New System.Drawing.Point(60, 84)
        Me.A0_LeftTextBox.Name = "A0_LeftTextBox"
        Me.A0_LeftTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A0_LeftTextBox.TabIndex = 2
        Me.A0_LeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A0_DownTextBox
        '
        Me.A0_DownTextBox.Location = New System.Drawing.Point(120, 114)
        Me.A0_DownTextBox.Name = "A0_DownTextBox"
        Me.A0_DownTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A0_DownTextBox.TabIndex = 1
        Me.A0_DownTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A0_UpTextBox
        '
        Me.A0_UpTextBox.Location = New System.Drawing.Point(120, 54)
        Me.A0_UpTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.A0_UpTextBox.Name = "A0_UpTextBox"
        Me.A0_UpTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A0_UpTextBox.TabIndex = 3
        Me.A0_UpTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A0_Right
        '
        Me.A0_Right.AutoSize = True
        Me.A0_Right.Location = New System.Drawing.Point(238, 88)
        Me.A0_Right.Name = "A0_Right"
        Me.A0_Right.Size = New System.Drawing.Size(61, 22)
        Me.A0_Right.TabIndex = 7
        Me.A0_Right.Text = "右邊距"
        Me.A0_Right.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A0_Left
        '
        Me.A0_Left.AutoSize = True
        Me.A0_Left.Location = New System.Drawing.Point(2, 88)
        Me.A0_Left.Name = "A0_Left"
        Me.A0_Left.Size = New System.Drawing.Size(61, 22)
        Me.A0_Left.TabIndex = 6
        Me.A0_Left.Text = "左邊距"
        Me.A0_Left.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A0_Down
        '
        Me.A0_Down.AutoSize = True
        Me.A0_Down.Location = New System.Drawing.Point(120, 149)
        Me.A0_Down.Name = "A0_Down"
        Me.A0_Down.Size = New System.Drawing.Size(61, 22)
        Me.A0_Down.TabIndex = 5
        Me.A0_Down.Text = "下邊距"
        Me.A0_Down.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A0_Up
        '
        Me.A0_Up.AutoSize = True
        Me.A0_Up.Location = New System.Drawing.Point(120, 29)
        Me.A0_Up.Name = "A0_Up"
        Me.A0_Up.Size = New System.Drawing.Size(61, 22)
        Me.A0_Up.TabIndex = 4
        Me.A0_Up.Text = "上邊距"
        Me.A0_Up.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxA1
        '
        Me.GroupBoxA1.Controls.Add(Me.A1_RightTextBox)
        Me.GroupBoxA1.Controls.Add(Me.A1_LeftTextBox)
        Me.GroupBoxA1.Controls.Add(Me.A1_DownTextBox)
        Me.GroupBoxA1.Controls.Add(Me.A1_UpTextBox)
        Me.GroupBoxA1.Controls.Add(Me.A1_Right)
        Me.GroupBoxA1.Controls.Add(Me.A1_Left)
        Me.GroupBoxA1.Controls.Add(Me.A1_Down)
        Me.GroupBoxA1.Controls.Add(Me.A1_Up)
        Me.GroupBoxA1.Location = New System.Drawing.Point(331, 32)
        Me.GroupBoxA1.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxA1.Name = "GroupBoxA1"
        Me.GroupBoxA1.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxA1.Size = New System.Drawing.Size(300, 190)
        Me.GroupBoxA1.TabIndex = 14
        Me.GroupBoxA1.TabStop = False
        Me.GroupBoxA1.Text = "A1_直框圖紙"
        '
        'A1_RightTextBox
        '
        Me.A1_RightTextBox.Location = New System.Drawing.Point(180, 84)
        Me.A1_RightTextBox.Name = "A1_RightTextBox"
        Me.A1_RightTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A1_RightTextBox.TabIndex = 0
        Me.A1_RightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A1_LeftTextBox
        '
        Me.A1_LeftTextBox.Location = New System.Drawing.Point(60, 84)
        Me.A1_LeftTextBox.Name = "A1_LeftTextBox"
        Me.A1_LeftTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A1_LeftTextBox.TabIndex = 2
        Me.A1_LeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A1_DownTextBox
        '
        Me.A1_DownTextBox.Location = New System.Drawing.Point(120, 114)
        Me.A1_DownTextBox.Name = "A1_DownTextBox"
        Me.A1_DownTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A1_DownTextBox.TabIndex = 1
        Me.A1_DownTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A1_UpTextBox
        '
        Me.A1_UpTextBox.Location = New System.Drawing.Point(120, 54)
        Me.A1_UpTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.A1_UpTextBox.Name = "A1_UpTextBox"
        Me.A1_UpTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A1_UpTextBox.TabIndex = 3
        Me.A1_UpTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A1_Right
        '
        Me.A1_Right.AutoSize = True
        Me.A1_Right.Location = New System.Drawing.Point(238, 88)
        Me.A1_Right.Name = "A1_Right"
        Me.A1_Right.Size = New System.Drawing.Size(61, 22)
        Me.A1_Right.TabIndex = 7
        Me.A1_Right.Text = "右邊距"
        Me.A1_Right.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A1_Left
        '
        Me.A1_Left.AutoSize = True
        Me.A1_Left.Location = New System.Drawing.Point(2, 88)
        Me.A1_Left.Name = "A1_Left"
        Me.A1_Left.Size = New System.Drawing.Size(61, 22)
        Me.A1_Left.TabIndex = 6
        Me.A1_Left.Text = "左邊距"
        Me.A1_Left.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A1_Down
        '
        Me.A1_Down.AutoSize = True
        Me.A1_Down.Location = New System.Drawing.Point(120, 149)
        Me.A1_Down.Name = "A1_Down"
        Me.A1_Down.Size = New System.Drawing.Size(61, 22)
        Me.A1_Down.TabIndex = 5
        Me.A1_Down.Text = "下邊距"
        Me.A1_Down.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A1_Up
        '
        Me.A1_Up.AutoSize = True
        Me.A1_Up.Location = New System.Drawing.Point(120, 29)
        Me.A1_Up.Name = "A1_Up"
        Me.A1_Up.Size = New System.Drawing.Size(61, 22)
        Me.A1_Up.TabIndex = 4
        Me.A1_Up.Text = "上邊距"
        Me.A1_Up.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'GroupBoxA2
        '
        Me.GroupBoxA2.Controls.Add(Me.A2_RightTextBox)
        Me.GroupBoxA2.Controls.Add(Me.A2_LeftTextBox)
        Me.GroupBoxA2.Controls.Add(Me.A2_DownTextBox)
        Me.GroupBoxA2.Controls.Add(Me.A2_UpTextBox)
        Me.GroupBoxA2.Controls.Add(Me.A2_Right)
        Me.GroupBoxA2.Controls.Add(Me.A2_Left)
        Me.GroupBoxA2.Controls.Add(Me.A2_Down)
        Me.GroupBoxA2.Controls.Add(Me.A2_Up)
        Me.GroupBoxA2.Location = New System.Drawing.Point(631, 32)
        Me.GroupBoxA2.Margin = New System.Windows.Forms.Padding(4)
        Me.GroupBoxA2.Name = "GroupBoxA2"
        Me.GroupBoxA2.Padding = New System.Windows.Forms.Padding(4)
        Me.GroupBoxA2.Size = New System.Drawing.Size(300, 190)
        Me.GroupBoxA2.TabIndex = 15
        Me.GroupBoxA2.TabStop = False
        Me.GroupBoxA2.Text = "A2_直框圖紙"
        '
        'A2_RightTextBox
        '
        Me.A2_RightTextBox.Location = New System.Drawing.Point(180, 84)
        Me.A2_RightTextBox.Name = "A2_RightTextBox"
        Me.A2_RightTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A2_RightTextBox.TabIndex = 0
        Me.A2_RightTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A2_LeftTextBox
        '
        Me.A2_LeftTextBox.Location = New System.Drawing.Point(60, 84)
        Me.A2_LeftTextBox.Name = "A2_LeftTextBox"
        Me.A2_LeftTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A2_LeftTextBox.TabIndex = 2
        Me.A2_LeftTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A2_DownTextBox
        '
        Me.A2_DownTextBox.Location = New System.Drawing.Point(120, 114)
        Me.A2_DownTextBox.Name = "A2_DownTextBox"
        Me.A2_DownTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A2_DownTextBox.TabIndex = 1
        Me.A2_DownTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A2_UpTextBox
        '
        Me.A2_UpTextBox.Location = New System.Drawing.Point(120, 54)
        Me.A2_UpTextBox.Margin = New System.Windows.Forms.Padding(4)
        Me.A2_UpTextBox.Name = "A2_UpTextBox"
        Me.A2_UpTextBox.Size = New System.Drawing.Size(60, 30)
        Me.A2_UpTextBox.TabIndex = 3
        Me.A2_UpTextBox.TextAlign = System.Windows.Forms.HorizontalAlignment.Center
        '
        'A2_Right
        '
        Me.A2_Right.AutoSize = True
        Me.A2_Right.Location = New System.Drawing.Point(238, 88)
        Me.A2_Right.Name = "A2_Right"
        Me.A2_Right.Size = New System.Drawing.Size(61, 22)
        Me.A2_Right.TabIndex = 7
        Me.A2_Right.Text = "右邊距"
        Me.A2_Right.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'A2_Left
        '
        Me.A2_Left.AutoSize = True
        Me.A2_Left.Location = New System.Drawing.Point(2, 88)
        Me.A2_Left.Name = "A2_Left"
        Me.A2_Left.Size = New System.Drawing.Size(61, 22)
        Me.A2_Left.TabIndex = 6
        Me.A2_Left.Text = "左邊距"
        Me.A2_Left.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'idEditVMviewDia
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(962, 525)
        Me.Controls.Add(Me.idMviewCompleteButton)
        Me.Controls.Add(Me.idMviewOK)
        Me.Controls.Add(Me.GroupBoxA4S)
        Me.Controls.Add(Me.GroupBoxA4)
        Me.Controls.Add(Me.idQuit)
        Me.Controls.Add(Me.idMviewLabel)
        Me.Controls.Add(Me.GroupBoxA3)
        Me.Controls.Add(Me.GroupBoxA0)
        Me.Controls.Add(Me.GroupBoxA1)
        Me.Controls.Add(Me.GroupBoxA2)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idEditVMviewDia"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 編輯【直框圖紙】視埠"
        Me.TopMost = True
        Me.GroupBoxA4S.ResumeLayout(False)
        Me.GroupBoxA4S.PerformLayout()
        Me.GroupBoxA4.ResumeLayout(False)
        Me.GroupBoxA4.PerformLayout()
        Me.GroupBoxA3.ResumeLayout(False)
        Me.GroupBoxA3.PerformLayout()
        Me.GroupBoxA0.ResumeLayout(False)
        Me.GroupBoxA0.PerformLayout()
        Me.GroupBoxA1.ResumeLayout(False)
        Me.GroupBoxA1.PerformLayout()
        Me.GroupBoxA2.ResumeLayout(False)
        Me.GroupBoxA2.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents A2_Down As Label
    Friend WithEvents idMviewOK As Button
    Friend WithEvents GroupBoxA4S As GroupBox
    Friend WithEvents A4S_RightTextBox As TextBox
    Friend WithEvents A4S_LeftTextBox As TextBox
    Friend WithEvents A4S_DownTextBox As TextBox
    Friend WithEvents A4S_UpTextBox As TextBox
    Friend WithEvents A4S_Right As Label
    Friend WithEvents A4S_Left As Label
    Friend WithEvents A4S_Down As Label
    Friend WithEvents A4S_Up As Label
    Friend WithEvents GroupBoxA4 As GroupBox
    Friend WithEvents A4_RightTextBox As TextBox
    Friend WithEvents A4_LeftTextBox As TextBox
    Friend WithEvents A4_DownTextBox As TextBox
    Friend WithEvents A4_UpTextBox As TextBox
    Friend WithEvents A4_Right As Label
    Friend WithEvents A4_Left As Label
    Friend WithEvents A4_Down As Label
    Friend WithEvents A4_Up As Label
    Friend WithEvents A2_Up As Label
    Friend WithEvents A3_RightTextBox As TextBox
    Friend WithEvents A3_LeftTextBox As TextBox
    Friend WithEvents A3_DownTextBox As TextBox
    Friend WithEvents A3_UpTextBox As TextBox
    Friend WithEvents A3_Right As Label
    Friend WithEvents A3_Left As Label
    Friend WithEvents A3_Down As Label
    Friend WithEvents A3_Up As Label
    Friend WithEvents idMviewCompleteButton As Button
    Friend WithEvents idQuit As Button
    Friend WithEvents idMviewLabel As Label
    Friend WithEvents GroupBoxA3 As GroupBox
    Friend WithEvents GroupBoxA0 As GroupBox
    Friend WithEvents A0_RightTextBox As TextBox
    Friend WithEvents A0_LeftTextBox As TextBox
    Friend WithEvents A0_DownTextBox As TextBox
    Friend WithEvents A0_UpTextBox As TextBox
    Friend WithEvents A0_Right As Label
    Friend WithEvents A0_Left As Label
    Friend WithEvents A0_Down As Label
    Friend WithEvents A0_Up As Label
    Friend WithEvents GroupBoxA1 As GroupBox
    Friend WithEvents A1_RightTextBox As TextBox
    Friend WithEvents A1_LeftTextBox As TextBox
    Friend WithEvents A1_DownTextBox As TextBox
    Friend WithEvents A1_UpTextBox As TextBox
    Friend WithEvents A1_Right As Label
    Friend WithEvents A1_Left As Label
    Friend WithEvents A1_Down As Label
    Friend WithEvents A1_Up As Label
    Friend WithEvents GroupBoxA2 As GroupBox
    Friend WithEvents A2_RightTextBox As TextBox
    Friend WithEvents A2_LeftTextBox As TextBox
    Friend WithEvents A2_DownTextBox As TextBox
    Friend WithEvents A2_UpTextBox As TextBox
    Friend WithEvents A2_Right As Label
    Friend WithEvents A2_Left As Label
End Class
