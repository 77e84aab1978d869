' Provides parameterless public subs that each open one fixed DWG file under C:\室內設計中心\平面圖庫 in the
' running AutoCAD application, reached through ThisDrawing.Application, so that drawing can be
' edited directly. The subs fall into three regions: the plan library, the demolition group (XA)
' and the new-design group (XB). Several subs in different regions open the same shared files. No
' state is kept between calls. The last sub takes this module's menu off the menu bar through the
' shared menu group.
Imports Autodesk.AutoCAD.Interop

Partial Module idMainEditDCPlan

#Region "編輯平面圖資料庫"
    ''' <summary>
    ''' Each sub here passes an absolute path to Documents.Open and discards the returned document,
    ''' so the file opens as a separate document. No sub checks that the file exists or handles
    ''' errors, so a failed open raises its error to whatever invoked the sub.
    ''' </summary>
    Public Sub idEditDCPR34()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_標誌.dwg")
    End Sub

    Public Sub idEditDCPR35()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_圖案.dwg")
    End Sub

    Public Sub idEditDCPR36()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_飾品.dwg")
    End Sub

    Public Sub idEditDCPR37()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_器材.dwg")
    End Sub

    Public Sub idEditDCPR38()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_電器.dwg")
    End Sub

    Public Sub idEditDCPR39()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_雜項.dwg")
    End Sub

    Public Sub idEditDCPR40()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀衛浴設備.dwg")
    End Sub

    Public Sub idEditDCPR41()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀廚具設備.dwg")
    End Sub

    Public Sub idEditDCPR42()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀燈具設備.dwg")
    End Sub

    Public Sub idEditDCPR43()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀電力設備.dwg")
    End Sub

    Public Sub idEditDCPR44()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀給水設備.dwg")
    End Sub

    Public Sub idEditDCPR45()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀空調設備.dwg")
    End Sub

    Public Sub idEditDCPR46()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀消防設備.dwg")
    End Sub

    Public Sub idEditDCPR47()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀資訊設備.dwg")
    End Sub

    Public Sub idEditDCPR48()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀保全設備.dwg")
    End Sub

    Public Sub idEditDCPR49()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀視聽設備.dwg")
    End Sub

    Public Sub idEditDCPR50()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀指標設備.dwg")
    End Sub

    Public Sub idEditDCPR51()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀招牌設備.dwg")
    End Sub

    Public Sub idEditDCPR52()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀衛浴管線.dwg")
    End Sub

    Public Sub idEditDCPR53()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀廚具管線.dwg")
    End Sub

    Public Sub idEditDCPR54()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀燈具管線.dwg")
    End Sub

    Public Sub idEditDCPR55()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀電力管線.dwg")
    End Sub

    Public Sub idEditDCPR56()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀給水管線.dwg")
    End Sub

    Public Sub idEditDCPR57()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀空調管線.dwg")
    End Sub

    Public Sub idEditDCPR58()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀消防管線.dwg")
    End Sub

    Public Sub idEditDCPR59()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀資訊管線.dwg")
    End Sub

    Public Sub idEditDCPR60()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀保全管線.dwg")
    End Sub

    Public Sub idEditDCPR61()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀視聽管線.dwg")
    End Sub

    Public Sub idEditDCPR62()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀指標管線.dwg")
    End Sub

    Public Sub idEditDCPR63()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀招牌管線.dwg")
    End Sub

    Public Sub idEditDCPR64()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀地坪高差標示.dwg")
    End Sub

    Public Sub idEditDCPR65()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀設施索引.dwg")
    End Sub

    Public Sub idEditDCPR66()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀區域分界.dwg")
    End Sub

    Public Sub idEditDCPR67()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀區域座標.dwg")
    End Sub

    Public Sub idEditDCPR68()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_景觀區域編號.dwg")
    End Sub

    ''' <summary>
    ''' R76 to R79 open the shared files 中心線, 標註尺寸, 文字說明 and 詳大樣框. XA9 to XA12 and XB9 to XB12 open
    ''' the same four files, so moving or renaming one of them changes what all three groups open.
    ''' </summary>
    Public Sub idEditDCPR76()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub

    Public Sub idEditDCPR77()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub

    Public Sub idEditDCPR78()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub

    Public Sub idEditDCPR79()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub

    Public Sub idEditDCPR80()
        ' Unlike R76 to R79, this path keeps the R_ prefix and is opened only by this sub.
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_圖例說明.dwg")
    End Sub
#End Region

#Region "編輯拆除設計圖示資料庫"
    ''' <summary>
    ''' XA1 and XB1 open the same X_拆除區域框示.dwg, and XA9 to XA12 match XB9 to XB12. Only the 13th sub
    ''' differs between the two groups.
    ''' </summary>
    Public Sub idEditDCPXA1()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\X_拆除區域框示.dwg")
    End Sub

    Public Sub idEditDCPXA9()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub

    Public Sub idEditDCPXA10()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub

    Public Sub idEditDCPXA11()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub

    Public Sub idEditDCPXA12()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub

    Public Sub idEditDCPXA13()
        ' Opens the XA_ file, the one path in this region that no XB sub shares.
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\XA_圖例說明.dwg")
    End Sub

#End Region

#Region "編輯新設計圖示資料庫"
    Public Sub idEditDCPXB1()
        ' This is the same file as XA1, so both groups edit one shared drawing.
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\X_拆除區域框示.dwg")
    End Sub

    Public Sub idEditDCPXB9()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub

    Public Sub idEditDCPXB10()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub

    Public Sub idEditDCPXB11()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub

    Public Sub idEditDCPXB12()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub

    Public Sub idEditDCPXB13()
        ' Opens the XB_ file, the one path in this region that no XA sub shares.
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\XB_圖例說明.dwg")
    End Sub
#End Region

    Public Sub idEditDCPlanMenuMove()
        ' Resume Next lets the sub finish without an error when removal fails, for instance when
        ' the menu is no longer on the bar. Calling it a second time in a row therefore does
        ' nothing visible.
        On Error Resume Next
        ' idEditDCPlanActiveMenu is passed as the index for RemoveMenuFromMenuBar. The menu stays
        ' in the idMenuGroup.Menus collection and is only taken off the bar, so it can be put back
        ' later without being rebuilt.
        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
    End Sub

End Module
