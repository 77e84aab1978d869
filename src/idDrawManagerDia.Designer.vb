<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idDrawManagerDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idDrawManagerDia))
        Me.idDrawNew = New System.Windows.Forms.Button()
        Me.idExportTableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.idDrawEdit = New System.Windows.Forms.Button()
        Me.idDrawRename = New System.Windows.Forms.Button()
        Me.idDrawDelete = New System.Windows.Forms.Button()
        Me.idDrawingShow = New System.Windows.Forms.Button()
        Me.idDrawNameTextBox = New System.Windows.Forms.TextBox()
        Me.idDrawNameLabel = New System.Windows.Forms.Label()
        Me.idDrawNameListBox = New System.Windows.Forms.ListBox()
        Me.idDrawGroupBox = New System.Windows.Forms.GroupBox()
        Me.idExportTableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.idExportTableLayoutPanel1.SuspendLayout()
        Me.idDrawGroupBox.SuspendLayout()
        Me.idExportTableLayoutPanel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'idDrawNew
        '
        Me.idDrawNew.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idDrawNew.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDrawNew.Location = New System.Drawing.Point(275, 4)
        Me.idDrawNew.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idDrawNew.Name = "idDrawNew"
        Me.idDrawNew.Size = New System.Drawing.Size(80, 34)
        Me.idDrawNew.TabIndex = 0
        Me.idDrawNew.Text = "新建"
        '
        'idExportTableLayoutPanel1
        '
        Me.idExportTableLayoutPanel1.ColumnCount = 4
        Me.idExportTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.idExportTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.idExportTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.idExportTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.idExportTableLayoutPanel1.Controls.Add(Me.idDrawNew, 3, 0)
        Me.idExportTableLayoutPanel1.Controls.Add(Me.idDrawEdit, 2, 0)
        Me.idExportTableLayoutPanel1.Controls.Add(Me.idDrawRename, 1, 0)
        Me.idExportTableLayoutPanel1.Controls.Add(Me.idDrawDelete, 0, 0)
        Me.idExportTableLayoutPanel1.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddColumns
        Me.idExportTableLayoutPanel1.Location = New System.Drawing.Point(10, 325)
        Me.idExportTableLayoutPanel1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExportTableLayoutPanel1.Name = "idExportTableLayoutPanel1"
        Me.idExportTableLayoutPanel1.RowCount = 1
        Me.idExportTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.idExportTableLayoutPanel1.Size = New System.Drawing.Size(360, 42)
        Me.idExportTableLayoutPanel1.TabIndex = 0
        '
        'idDrawEdit
        '
        Me.idDrawEdit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idDrawEdit.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDrawEdit.Location = New System.Drawing.Point(185, 4)
        Me.idDrawEdit.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idDrawEdit.Name = "idDrawEdit"
        Me.idDrawEdit.Size = New System.Drawing.Size(80, 34)
        Me.idDrawEdit.TabIndex = 1
        Me.idDrawEdit.Text = "編輯"
        '
        'idDrawRename
        '
        Me.idDrawRename.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idDrawRename.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDrawRename.Location = New System.Drawing.Point(95, 4)
        Me.idDrawRename.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idDrawRename.Name = "idDrawRename"
        Me.idDrawRename.Size = New System.Drawing.Size(80, 34)
        Me.idDrawRename.TabIndex = 2
        Me.idDrawRename.Text = "更名"
        '
        'idDrawDelete
        '
        Me.idDrawDelete.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idDrawDelete.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDrawDelete.Location = New System.Drawing.Point(5, 4)
        Me.idDrawDelete.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idDrawDelete.Name = "idDrawDelete"
        Me.idDrawDelete.Size = New System.Drawing.Size(80, 34)
        Me.idDrawDelete.TabIndex = 3
        Me.idDrawDelete.Text = "刪除"
        '
        'idDrawingShow
        '
        Me.idDrawingShow.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idDrawingShow.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDrawingShow.Location = New System.Drawing.Point(5, 4)
        Me.idDrawingShow.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idDrawingShow.Name = "idDrawingShow"
        Me.idDrawingShow.Size = New System.Drawing.Size(350, 34)
        Me.idDrawingShow.TabIndex = 4
        Me.idDrawingShow.Text = "顯示圖面"
        '
        'idDrawNameTextBox
        '
        Me.idDrawNameTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDrawNameTextBox.Location = New System.Drawing.Point(130, 276)
        Me.idDrawNameTextBox.Name = "idDrawNameTextBox"
        Me.idDrawNameTextBox.Size = New System.Drawing.Size(238, 30)
        Me.idDrawNameTextBox.TabIndex = 6
        '
        'idDrawNameLabel
        '
        Me.idDrawNameLabel.AutoSize = True
        Me.idDrawNameLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idDrawNameLabel.Location = New System.Drawing.Point(9, 280)
        Me.idDrawNameLabel.Name = "idDrawNameLabel"
        Me.idDrawNameLabel.Size = New System.Drawing.Size(129, 22)
        Me.idDrawNameLabel.TabIndex = 20
        Me.idDrawNameLabel.Text = "圖面檔案名稱："
        '
        'idDrawNameListBox
        '
        Me.idDrawNameListBox.FormattingEnabled = True
        Me.idDrawNameListBox.ItemHeight = 22
        Me.idDrawNameListBox.Location = New System.Drawing.Point(13, 33)
        Me.idDrawNameListBox.Name = "idDrawNameListBox"
        Me.idDrawNameListBox.Size = New System.Drawing.Size(354, 224)
        Me.idDrawNameListBox.Sorted = True
        Me.idDrawNameListBox.TabIndex = 7
        '
        'idDrawGroupBox
        '
        Me.idDrawGroupBox.Controls.Add(Me.idExportTableLayoutPanel2)
        Me.idDrawGroupBox.Controls.Add(Me.idDrawNameTextBox)
        Me.idDrawGroupBox.Controls.Add(Me.idExportTableLayoutPanel1)
        Me.idDrawGroupBox.Controls.Add(Me.idDrawNameListBox)
        Me.idDrawGroupBox.Controls.Add(Me.idDrawNameLabel)
        Me.idDrawGroupBox.Location = New System.Drawing.Point(16, 17)
        Me.idDrawGroupBox.Name = "idDrawGroupBox"
        Me.idDrawGroupBox.Size = New System.Drawing.Size(380, 420)
        Me.idDrawGroupBox.TabIndex = 0
        Me.idDrawGroupBox.TabStop = False
        Me.idDrawGroupBox.Text = "圖面管理"
        '
        'idExportTableLayoutPanel2
        '
        Me.idExportTableLayoutPanel2.ColumnCount = 1
        Me.idExportTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.idExportTableLayoutPanel2.Controls.Add(Me.idDrawingShow, 0, 0)
        Me.idExportTableLayoutPanel2.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddColumns
        Me.idExportTableLayoutPanel2.Location = New System.Drawing.Point(10, 366)
        Me.idExportTableLayoutPanel2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExportTableLayoutPanel2.Name = "idExportTableLayoutPanel2"
        Me.idExportTableLayoutPanel2.RowCount = 1
        Me.idExportTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.idExportTableLayoutPanel2.Size = New System.Drawing.Size(360, 42)
        Me.idExportTableLayoutPanel2.TabIndex = 25
        '
        'idDrawManagerDia
        '
        Me.AcceptButton = Me.idDrawNew
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(412, 455)
        Me.Controls.Add(Me.idDrawGroupBox)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idDrawManagerDia"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 圖面管理"
        Me.TopMost = True
        Me.idExportTableLayoutPanel1.ResumeLayout(False)
        Me.idDrawGroupBox.ResumeLayout(False)
        Me.idDrawGroupBox.PerformLayout()
        Me.idExportTableLayoutPanel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents idDrawNew As Button
    Friend WithEvents idExportTableLayoutPanel1 As TableLayoutPanel
    Friend WithEvents idDrawNameTextBox As TextBox
    Friend WithEvents idDrawNameLabel As Label
    Friend WithEvents idDrawNameListBox As ListBox
    Friend WithEvents idDrawDelete As Button
    Friend WithEvents idDrawGroupBox As GroupBox
    Friend WithEvents idDrawRename As Button
    Friend WithEvents idDrawingShow As Button
    Friend WithEvents idDrawEdit As Button
    Friend WithEvents idExportTableLayoutPanel2 As TableLayoutPanel
End Class
