<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class idLayersExportExchangeDia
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(idLayersExportExchangeDia))
        Me.idExport = New System.Windows.Forms.Button()
        Me.idExportTableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.idExportEdit = New System.Windows.Forms.Button()
        Me.idExportRename = New System.Windows.Forms.Button()
        Me.idExportDelete = New System.Windows.Forms.Button()
        Me.draleLiaLayers = New System.Windows.Forms.Button()
        Me.idDrawingShow = New System.Windows.Forms.Button()
        Me.idExportNameTextBox = New System.Windows.Forms.TextBox()
        Me.idExportNameLabel = New System.Windows.Forms.Label()
        Me.idExportFileNameListBox = New System.Windows.Forms.ListBox()
        Me.idExportGroupBox = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.idExportTableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.idExchangeGroupBox = New System.Windows.Forms.GroupBox()
        Me.TableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.idExchange = New System.Windows.Forms.Button()
        Me.idExchangeTableLayoutPanel2 = New System.Windows.Forms.TableLayoutPanel()
        Me.idRevert = New System.Windows.Forms.Button()
        Me.idExchangeNameTextBox = New System.Windows.Forms.TextBox()
        Me.idExchangeTableLayoutPanel1 = New System.Windows.Forms.TableLayoutPanel()
        Me.idExchangeDelete = New System.Windows.Forms.Button()
        Me.idExchangeNew = New System.Windows.Forms.Button()
        Me.idExchangeEdit = New System.Windows.Forms.Button()
        Me.idExchangeRename = New System.Windows.Forms.Button()
        Me.idExchangeFileNameListBox = New System.Windows.Forms.ListBox()
        Me.idExchangeNameLabel = New System.Windows.Forms.Label()
        Me.idExportTableLayoutPanel1.SuspendLayout()
        Me.idExportGroupBox.SuspendLayout()
        Me.TableLayoutPanel1.SuspendLayout()
        Me.idExportTableLayoutPanel2.SuspendLayout()
        Me.idExchangeGroupBox.SuspendLayout()
        Me.TableLayoutPanel2.SuspendLayout()
        Me.idExchangeTableLayoutPanel2.SuspendLayout()
        Me.idExchangeTableLayoutPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'idExport
        '
        Me.idExport.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idExport.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExport.Location = New System.Drawing.Point(275, 4)
        Me.idExport.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExport.Name = "idExport"
        Me.idExport.Size = New System.Drawing.Size(80, 34)
        Me.idExport.TabIndex = 0
        Me.idExport.Text = "匯出"
        '
        'idExportTableLayoutPanel1
        '
        Me.idExportTableLayoutPanel1.ColumnCount = 4
        Me.idExportTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.idExportTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.idExportTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.idExportTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.idExportTableLayoutPanel1.Controls.Add(Me.idExport, 3, 0)
        Me.idExportTableLayoutPanel1.Controls.Add(Me.idExportEdit, 2, 0)
        Me.idExportTableLayoutPanel1.Controls.Add(Me.idExportRename, 1, 0)
        Me.idExportTableLayoutPanel1.Controls.Add(Me.idExportDelete, 0, 0)
        Me.idExportTableLayoutPanel1.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddColumns
        Me.idExportTableLayoutPanel1.Location = New System.Drawing.Point(10, 325)
        Me.idExportTableLayoutPanel1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExportTableLayoutPanel1.Name = "idExportTableLayoutPanel1"
        Me.idExportTableLayoutPanel1.RowCount = 1
        Me.idExportTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.idExportTableLayoutPanel1.Size = New System.Drawing.Size(360, 42)
        Me.idExportTableLayoutPanel1.TabIndex = 0
        '
        'idExportEdit
        '
        Me.idExportEdit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idExportEdit.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExportEdit.Location = New System.Drawing.Point(185, 4)
        Me.idExportEdit.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExportEdit.Name = "idExportEdit"
        Me.idExportEdit.Size = New System.Drawing.Size(80, 34)
        Me.idExportEdit.TabIndex = 1
        Me.idExportEdit.Text = "編輯"
        '
        'idExportRename
        '
        Me.idExportRename.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idExportRename.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExportRename.Location = New System.Drawing.Point(95, 4)
        Me.idExportRename.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExportRename.Name = "idExportRename"
        Me.idExportRename.Size = New System.Drawing.Size(80, 34)
        Me.idExportRename.TabIndex = 2
        Me.idExportRename.Text = "更名"
        '
        'idExportDelete
        '
        Me.idExportDelete.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idExportDelete.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExportDelete.Location = New System.Drawing.Point(5, 4)
        Me.idExportDelete.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExportDelete.Name = "idExportDelete"
        Me.idExportDelete.Size = New System.Drawing.Size(80, 34)
        Me.idExportDelete.TabIndex = 3
        Me.idExportDelete.Text = "刪除"
        '
        'draleLiaLayers
        '
        Me.draleLiaLayers.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.draleLiaLayers.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.draleLiaLayers.Location = New System.Drawing.Point(5, 4)
        Me.draleLiaLayers.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.draleLiaLayers.Name = "draleLiaLayers"
        Me.draleLiaLayers.Size = New System.Drawing.Size(350, 34)
        Me.draleLiaLayers.TabIndex = 5
        Me.draleLiaLayers.Text = "建立 draleLia 標準圖層"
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
        'idExportNameTextBox
        '
        Me.idExportNameTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExportNameTextBox.Location = New System.Drawing.Point(169, 276)
        Me.idExportNameTextBox.Name = "idExportNameTextBox"
        Me.idExportNameTextBox.Size = New System.Drawing.Size(200, 30)
        Me.idExportNameTextBox.TabIndex = 6
        '
        'idExportNameLabel
        '
        Me.idExportNameLabel.AutoSize = True
        Me.idExportNameLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExportNameLabel.Location = New System.Drawing.Point(11, 280)
        Me.idExportNameLabel.Name = "idExportNameLabel"
        Me.idExportNameLabel.Size = New System.Drawing.Size(163, 22)
        Me.idExportNameLabel.TabIndex = 20
        Me.idExportNameLabel.Text = "匯出圖層檔案名稱："
        '
        'idExportFileNameListBox
        '
        Me.idExportFileNameListBox.FormattingEnabled = True
        Me.idExportFileNameListBox.ItemHeight = 22
        Me.idExportFileNameListBox.Location = New System.Drawing.Point(13, 33)
        Me.idExportFileNameListBox.Name = "idExportFileNameListBox"
        Me.idExportFileNameListBox.Size = New System.Drawing.Size(354, 224)
        Me.idExportFileNameListBox.Sorted = True
        Me.idExportFileNameListBox.TabIndex = 7
        '
        'idExportGroupBox
        '
        Me.idExportGroupBox.Controls.Add(Me.TableLayoutPanel1)
        Me.idExportGroupBox.Controls.Add(Me.idExportTableLayoutPanel2)
        Me.idExportGroupBox.Controls.Add(Me.idExportNameTextBox)
        Me.idExportGroupBox.Controls.Add(Me.idExportTableLayoutPanel1)
        Me.idExportGroupBox.Controls.Add(Me.idExportFileNameListBox)
        Me.idExportGroupBox.Controls.Add(Me.idExportNameLabel)
        Me.idExportGroupBox.Location = New System.Drawing.Point(18, 17)
        Me.idExportGroupBox.Name = "idExportGroupBox"
        Me.idExportGroupBox.Size = New System.Drawing.Size(380, 460)
        Me.idExportGroupBox.TabIndex = 0
        Me.idExportGroupBox.TabStop = False
        Me.idExportGroupBox.Text = "匯出圖層管理"
        '
        'TableLayoutPanel1
        '
        Me.TableLayoutPanel1.ColumnCount = 1
        Me.TableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Controls.Add(Me.draleLiaLayers, 0, 0)
        Me.TableLayoutPanel1.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddColumns
        Me.TableLayoutPanel1.Location = New System.Drawing.Point(10, 407)
        Me.TableLayoutPanel1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TableLayoutPanel1.Name = "TableLayoutPanel1"
        Me.TableLayoutPanel1.RowCount = 1
        Me.TableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel1.Size = New System.Drawing.Size(360, 42)
        Me.TableLayoutPanel1.TabIndex = 26
        '
        'idExportTableLayoutPanel2
        '
        Me.idExportTableLayoutPanel2.ColumnCount = 1
        Me.idExportTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.idExportTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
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
        'idExchangeGroupBox
        '
        Me.idExchangeGroupBox.Controls.Add(Me.TableLayoutPanel2)
        Me.idExchangeGroupBox.Controls.Add(Me.idExchangeTableLayoutPanel2)
        Me.idExchangeGroupBox.Controls.Add(Me.idExchangeNameTextBox)
        Me.idExchangeGroupBox.Controls.Add(Me.idExchangeTableLayoutPanel1)
        Me.idExchangeGroupBox.Controls.Add(Me.idExchangeFileNameListBox)
        Me.idExchangeGroupBox.Controls.Add(Me.idExchangeNameLabel)
        Me.idExchangeGroupBox.Location = New System.Drawing.Point(424, 17)
        Me.idExchangeGroupBox.Name = "idExchangeGroupBox"
        Me.idExchangeGroupBox.Size = New System.Drawing.Size(380, 460)
        Me.idExchangeGroupBox.TabIndex = 1
        Me.idExchangeGroupBox.TabStop = False
        Me.idExchangeGroupBox.Text = "轉換圖層管理"
        '
        'TableLayoutPanel2
        '
        Me.TableLayoutPanel2.ColumnCount = 1
        Me.TableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Controls.Add(Me.idExchange, 0, 0)
        Me.TableLayoutPanel2.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddColumns
        Me.TableLayoutPanel2.Location = New System.Drawing.Point(10, 407)
        Me.TableLayoutPanel2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.TableLayoutPanel2.Name = "TableLayoutPanel2"
        Me.TableLayoutPanel2.RowCount = 1
        Me.TableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.TableLayoutPanel2.Size = New System.Drawing.Size(360, 42)
        Me.TableLayoutPanel2.TabIndex = 27
        '
        'idExchange
        '
        Me.idExchange.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idExchange.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExchange.Location = New System.Drawing.Point(5, 4)
        Me.idExchange.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExchange.Name = "idExchange"
        Me.idExchange.Size = New System.Drawing.Size(350, 34)
        Me.idExchange.TabIndex = 12
        Me.idExchange.Text = "轉成 draleLia 標準圖層"
        '
        'idExchangeTableLayoutPanel2
        '
        Me.idExchangeTableLayoutPanel2.ColumnCount = 1
        Me.idExchangeTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.idExchangeTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.idExchangeTableLayoutPanel2.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.idExchangeTableLayoutPanel2.Controls.Add(Me.idRevert, 0, 0)
        Me.idExchangeTableLayoutPanel2.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddColumns
        Me.idExchangeTableLayoutPanel2.Location = New System.Drawing.Point(10, 366)
        Me.idExchangeTableLayoutPanel2.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExchangeTableLayoutPanel2.Name = "idExchangeTableLayoutPanel2"
        Me.idExchangeTableLayoutPanel2.RowCount = 1
        Me.idExchangeTableLayoutPanel2.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.idExchangeTableLayoutPanel2.Size = New System.Drawing.Size(360, 42)
        Me.idExchangeTableLayoutPanel2.TabIndex = 26
        '
        'idRevert
        '
        Me.idRevert.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idRevert.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idRevert.Location = New System.Drawing.Point(5, 4)
        Me.idRevert.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idRevert.Name = "idRevert"
        Me.idRevert.Size = New System.Drawing.Size(350, 34)
        Me.idRevert.TabIndex = 13
        Me.idRevert.Text = "轉成圖層"
        '
        'idExchangeNameTextBox
        '
        Me.idExchangeNameTextBox.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExchangeNameTextBox.Location = New System.Drawing.Point(169, 276)
        Me.idExchangeNameTextBox.Name = "idExchangeNameTextBox"
        Me.idExchangeNameTextBox.Size = New System.Drawing.Size(200, 30)
        Me.idExchangeNameTextBox.TabIndex = 13
        '
        'idExchangeTableLayoutPanel1
        '
        Me.idExchangeTableLayoutPanel1.ColumnCount = 4
        Me.idExchangeTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.idExchangeTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.idExchangeTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.idExchangeTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 25.0!))
        Me.idExchangeTableLayoutPanel1.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.idExchangeTableLayoutPanel1.Controls.Add(Me.idExchangeDelete, 0, 0)
        Me.idExchangeTableLayoutPanel1.Controls.Add(Me.idExchangeNew, 3, 0)
        Me.idExchangeTableLayoutPanel1.Controls.Add(Me.idExchangeEdit, 2, 0)
        Me.idExchangeTableLayoutPanel1.Controls.Add(Me.idExchangeRename, 1, 0)
        Me.idExchangeTableLayoutPanel1.GrowStyle = System.Windows.Forms.TableLayoutPanelGrowStyle.AddColumns
        Me.idExchangeTableLayoutPanel1.Location = New System.Drawing.Point(10, 325)
        Me.idExchangeTableLayoutPanel1.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExchangeTableLayoutPanel1.Name = "idExchangeTableLayoutPanel1"
        Me.idExchangeTableLayoutPanel1.RowCount = 1
        Me.idExchangeTableLayoutPanel1.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.idExchangeTableLayoutPanel1.Size = New System.Drawing.Size(360, 42)
        Me.idExchangeTableLayoutPanel1.TabIndex = 0
        '
        'idExchangeDelete
        '
        Me.idExchangeDelete.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idExchangeDelete.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExchangeDelete.Location = New System.Drawing.Point(5, 4)
        Me.idExchangeDelete.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExchangeDelete.Name = "idExchangeDelete"
        Me.idExchangeDelete.Size = New System.Drawing.Size(80, 34)
        Me.idExchangeDelete.TabIndex = 11
        Me.idExchangeDelete.Text = "刪除"
        '
        'idExchangeNew
        '
        Me.idExchangeNew.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idExchangeNew.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExchangeNew.Location = New System.Drawing.Point(275, 4)
        Me.idExchangeNew.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExchangeNew.Name = "idExchangeNew"
        Me.idExchangeNew.Size = New System.Drawing.Size(80, 34)
        Me.idExchangeNew.TabIndex = 8
        Me.idExchangeNew.Text = "新建"
        '
        'idExchangeEdit
        '
        Me.idExchangeEdit.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idExchangeEdit.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExchangeEdit.Location = New System.Drawing.Point(185, 4)
        Me.idExchangeEdit.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExchangeEdit.Name = "idExchangeEdit"
        Me.idExchangeEdit.Size = New System.Drawing.Size(80, 34)
        Me.idExchangeEdit.TabIndex = 9
        Me.idExchangeEdit.Text = "編輯"
        '
        'idExchangeRename
        '
        Me.idExchangeRename.Anchor = System.Windows.Forms.AnchorStyles.None
        Me.idExchangeRename.Font = New System.Drawing.Font("微軟正黑體", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExchangeRename.Location = New System.Drawing.Point(95, 4)
        Me.idExchangeRename.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.idExchangeRename.Name = "idExchangeRename"
        Me.idExchangeRename.Size = New System.Drawing.Size(80, 34)
        Me.idExchangeRename.TabIndex = 10
        Me.idExchangeRename.Text = "更名"
        '
        'idExchangeFileNameListBox
        '
        Me.idExchangeFileNameListBox.FormattingEnabled = True
        Me.idExchangeFileNameListBox.ItemHeight = 22
        Me.idExchangeFileNameListBox.Location = New System.Drawing.Point(13, 33)
        Me.idExchangeFileNameListBox.Name = "idExchangeFileNameListBox"
        Me.idExchangeFileNameListBox.Size = New System.Drawing.Size(354, 224)
        Me.idExchangeFileNameListBox.Sorted = True
        Me.idExchangeFileNameListBox.TabIndex = 14
        '
        'idExchangeNameLabel
        '
        Me.idExchangeNameLabel.AutoSize = True
        Me.idExchangeNameLabel.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.idExchangeNameLabel.Location = New System.Drawing.Point(11, 280)
        Me.idExchangeNameLabel.Name = "idExchangeNameLabel"
        Me.idExchangeNameLabel.Size = New System.Drawing.Size(163, 22)
        Me.idExchangeNameLabel.TabIndex = 20
        Me.idExchangeNameLabel.Text = "轉換圖層檔案名稱："
        '
        'idLayersExportExchangeDia
        '
        Me.AcceptButton = Me.idExport
        Me.AutoScaleDimensions = New System.Drawing.SizeF(10.0!, 22.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(822, 490)
        Me.Controls.Add(Me.idExchangeGroupBox)
        Me.Controls.Add(Me.idExportGroupBox)
        Me.Font = New System.Drawing.Font("微軟正黑體", 10.2!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(136, Byte))
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Margin = New System.Windows.Forms.Padding(5, 4, 5, 4)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "idLayersExportExchangeDia"
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "draleLia室內設計師 專業版 - 匯出轉換圖層管理"
        Me.TopMost = True
        Me.idExportTableLayoutPanel1.ResumeLayout(False)
        Me.idExportGroupBox.ResumeLayout(False)
        Me.idExportGroupBox.PerformLayout()
        Me.TableLayoutPanel1.ResumeLayout(False)
        Me.idExportTableLayoutPanel2.ResumeLayout(False)
        Me.idExchangeGroupBox.ResumeLayout(False)
        Me.idExchangeGroupBox.PerformLayout()
        Me.TableLayoutPanel2.ResumeLayout(False)
        Me.idExchangeTableLayoutPanel2.ResumeLayout(False)
        Me.idExchangeTableLayoutPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents idExport As System.Windows.Forms.Button
    Friend WithEvents idExportTableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents idExportNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents idExportNameLabel As System.Windows.Forms.Label
    Friend WithEvents idExportFileNameListBox As System.Windows.Forms.ListBox
    Friend WithEvents idExportDelete As System.Windows.Forms.Button
    Friend WithEvents idExportGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents idExchangeGroupBox As System.Windows.Forms.GroupBox
    Friend WithEvents idExchangeTableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents draleLiaLayers As System.Windows.Forms.Button
    Friend WithEvents idExchangeDelete As System.Windows.Forms.Button
    Friend WithEvents idExchangeFileNameListBox As System.Windows.Forms.ListBox
    Friend WithEvents idExchangeNameLabel As System.Windows.Forms.Label
    Friend WithEvents idExchangeNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents idExchangeRename As System.Windows.Forms.Button
    Friend WithEvents idExchangeNew As System.Windows.Forms.Button
    Friend WithEvents idExchangeEdit As System.Windows.Forms.Button
    Friend WithEvents idExportRename As System.Windows.Forms.Button
    Friend WithEvents idDrawingShow As System.Windows.Forms.Button
    Friend WithEvents idExportEdit As System.Windows.Forms.Button
    Friend WithEvents idExportTableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents idExchangeTableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents idExchange As System.Windows.Forms.Button
    Friend WithEvents idRevert As System.Windows.Forms.Button
    Friend WithEvents TableLayoutPanel1 As System.Windows.Forms.TableLayoutPanel
    Friend WithEvents TableLayoutPanel2 As System.Windows.Forms.TableLayoutPanel
End Class
