<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class draleLiaActiveForm
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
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

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(draleLiaActiveForm))
        Me.idQuit = New System.Windows.Forms.Button()
        Me.idLabel1 = New System.Windows.Forms.Label()
        Me.draleLiaImage = New System.Windows.Forms.PictureBox()
        Me.idLinkLabel = New System.Windows.Forms.LinkLabel()
        CType(Me.draleLiaImage, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'idQuit
        '
        Me.idQuit.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idQuit.Location = New System.Drawing.Point(439, 260)
        Me.idQuit.Margin = New System.Windows.Forms.Padding(4)
        Me.idQuit.Name = "idQuit"
        Me.idQuit.Size = New System.Drawing.Size(120, 40)
        Me.idQuit.TabIndex = 93
        Me.idQuit.Text = "關閉"
        Me.idQuit.UseVisualStyleBackColor = True
        '
        'idLabel1
        '
        Me.idLabel1.AutoSize = True
        Me.idLabel1.Font = New System.Drawing.Font("微軟正黑體", 16.2!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idLabel1.ForeColor = System.Drawing.Color.Black
        Me.idLabel1.Location = New System.Drawing.Point(155, 124)
        Me.idLabel1.Name = "idLabel1"
        Me.idLabel1.RightToLeft = System.Windows.Forms.RightToLeft.Yes
        Me.idLabel1.Size = New System.Drawing.Size(290, 72)
        Me.idLabel1.TabIndex = 95
        Me.idLabel1.Text = "啟用產品完成" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "請重新啟動 AutoCAD"
        Me.idLabel1.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'draleLiaImage
        '
        Me.draleLiaImage.BackColor = System.Drawing.SystemColors.Control
        Me.draleLiaImage.ErrorImage = Nothing
        Me.draleLiaImage.Image = My.Resources.Resources.draleLiaBanner
        Me.draleLiaImage.InitialImage = Nothing
        Me.draleLiaImage.Location = New System.Drawing.Point(0, 0)
        Me.draleLiaImage.Name = "draleLiaImage"
        Me.draleLiaImage.Size = New System.Drawing.Size(600, 60)
        Me.draleLiaImage.TabIndex = 96
        Me.draleLiaImage.TabStop = False
        '
        'idLinkLabel
        '
        Me.idLinkLabel.AutoSize = True
        Me.idLinkLabel.Font = New System.Drawing.Font("微軟正黑體", 13.8!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idLinkLabel.LinkBehavior = System.Windows.Forms.LinkBehavior.NeverUnderline
        Me.idLinkLabel.Location = New System.Drawing.Point(175, 210)
        Me.idLinkLabel.Name = "idLinkLabel"
        Me.idLinkLabel.Size = New System.Drawing.Size(250, 29)
        Me.idLinkLabel.TabIndex = 97
        Me.idLinkLabel.TabStop = True
        Me.idLinkLabel.Text = "www.fennobex.com.tw"
        Me.idLinkLabel.TextAlign = System.Drawing.ContentAlignment.MiddleCenter
        '
        'draleLiaActiveForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(8.0!, 17.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(600, 320)
        Me.ControlBox = False
        Me.Controls.Add(Me.idLinkLabel)
        Me.Controls.Add(Me.draleLiaImage)
        Me.Controls.Add(Me.idLabel1)
        Me.Controls.Add(Me.idQuit)
        Me.Font = New System.Drawing.Font("微軟正黑體", 7.8!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "draleLiaActiveForm"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.TopMost = True
        CType(Me.draleLiaImage, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents idQuit As Windows.Forms.Button
    Friend WithEvents idLabel1 As Windows.Forms.Label
    Friend WithEvents draleLiaImage As Windows.Forms.PictureBox
    Friend WithEvents idLinkLabel As Windows.Forms.LinkLabel
End Class
