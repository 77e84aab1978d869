' Opens drawings from a fixed library folder on the C: drive, one Public Sub per drawing. Each Sub
' passes an absolute .dwg path to the Documents collection of the application that owns
' ThisDrawing. The Subs take no arguments, return nothing and share no state, so they can run in
' any order and none depends on another. Every path is a string literal. Nothing here checks that
' the file exists or catches an error from Open, so a missing or moved file surfaces as a failure
' in whatever called the Sub.
Imports System.Math
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainEditDCPlan

#Region "idEditDCPA"
    '室內設計-平面圖庫-建築圖

    Public Sub idEditDCPA23()
        '--- 平面圖庫-建築圖-雙扇門
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_雙扇門.dwg")
    End Sub

    ''' <summary>
    ''' Same one-line body as idEditDCPA23 with only the file name changed. The folder path is
    ''' written out again here, as in every Sub, so relocating the library means editing each
    ''' literal separately.
    ''' </summary>
    Public Sub idEditDCPA24()
        '--- 平面圖庫-建築圖-子母門
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_子母門.dwg")
    End Sub

    Public Sub idEditDCPA25()
        '--- 平面圖庫-建築圖-隱藏門
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_隱藏門.dwg")
    End Sub

    Public Sub idEditDCPA26()
        '--- 平面圖庫-建築圖-縮拉門
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_縮拉門.dwg")
    End Sub

    ''' <summary>
    ''' The door drawings run from idEditDCPA23 to here. Each is opened as its own document through
    ''' Documents.Open rather than being inserted into the drawing that is currently active.
    ''' </summary>
    Public Sub idEditDCPA27()
        '--- 平面圖庫-建築圖-落地門
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_落地門.dwg")
    End Sub

    Public Sub idEditDCPA28()
        '--- 平面圖庫-建築圖-鐵捲門
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_鐵捲門.dwg")
    End Sub

    ''' <summary>
    ''' As with every entry, the number in the Sub name is the only handle callers have on this
    ''' file, so renaming a Sub breaks any call that uses the old name.
    ''' </summary>
    Public Sub idEditDCPA29()
        '--- 平面圖庫-建築圖-橫開門
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_橫開門.dwg")
    End Sub

    Public Sub idEditDCPA30()
        '--- 平面圖庫-建築圖-旋轉門
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_旋轉門.dwg")
    End Sub

    Public Sub idEditDCPA31()
        '--- 平面圖庫-建築圖-折疊門
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_折疊門.dwg")
    End Sub

    Public Sub idEditDCPA32()
        '--- 平面圖庫-建築圖-門扇
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_門扇.dwg")
    End Sub

    ''' <summary>
    ''' Window drawings start here and continue through idEditDCPA39, still under the 0_ file prefix
    ''' used since idEditDCPA23.
    ''' </summary>
    Public Sub idEditDCPA33()
        '--- 平面圖庫-建築圖-外推窗
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_外推窗.dwg")
    End Sub

    Public Sub idEditDCPA34()
        '--- 平面圖庫-建築圖-雙扇窗
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_雙扇窗.dwg")
    End Sub

    Public Sub idEditDCPA35()
        '--- 平面圖庫-建築圖-三扇窗
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_三扇窗.dwg")
    End Sub

    ''' <summary>
    ''' The window count lives only in the file name, so a window with a different count needs its
    ''' own file and its own Sub.
    ''' </summary>
    Public Sub idEditDCPA36()
        '--- 平面圖庫-建築圖-四扇窗
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_四扇窗.dwg")
    End Sub

    Public Sub idEditDCPA37()
        '--- 平面圖庫-建築圖-落地窗
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_落地窗.dwg")
    End Sub

    Public Sub idEditDCPA38()
        '--- 平面圖庫-建築圖-鐵鋁窗
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_鐵鋁窗.dwg")
    End Sub

    Public Sub idEditDCPA39()
        '--- 平面圖庫-建築圖-窗戶
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_窗戶.dwg")
    End Sub

    Public Sub idEditDCPA40()
        '--- 平面圖庫-建築圖-拱樑
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_拱樑.dwg")
    End Sub

    Public Sub idEditDCPA41()
        '--- 平面圖庫-建築圖-拱柱
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_拱柱.dwg")
    End Sub

    Public Sub idEditDCPA42()
        '--- 平面圖庫-建築圖-包柱
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_包柱.dwg")
    End Sub

    ''' <summary>
    ''' The three wall entries differ only in the height word inside the file name, so each height
    ''' is a separate drawing rather than a parameter passed to one Sub.
    ''' </summary>
    Public Sub idEditDCPA43()
        '--- 平面圖庫-建築圖-高壁面
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_高壁面.dwg")
    End Sub

    Public Sub idEditDCPA44()
        '--- 平面圖庫-建築圖-中壁面
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_中壁面.dwg")
    End Sub

    Public Sub idEditDCPA45()
        '--- 平面圖庫-建築圖-矮壁面
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_矮壁面.dwg")
    End Sub

    ''' <summary>
    ''' The moulding entries follow the same three-height split as the walls above, again as three
    ''' separate files.
    ''' </summary>
    Public Sub idEditDCPA46()
        '--- 平面圖庫-建築圖-高線板
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_高線板.dwg")
    End Sub

    Public Sub idEditDCPA47()
        '--- 平面圖庫-建築圖-中線板
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_中線板.dwg")
    End Sub

    Public Sub idEditDCPA48()
        '--- 平面圖庫-建築圖-矮線板
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_矮線板.dwg")
    End Sub

    Public Sub idEditDCPA49()
        '--- 平面圖庫-建築圖-踢腳板
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_踢腳板.dwg")
    End Sub

    Public Sub idEditDCPA50()
        '--- 平面圖庫-建築圖-窗檯板
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_窗檯板.dwg")
    End Sub

    Public Sub idEditDCPA51()
        '--- 平面圖庫-建築圖-窗帘
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_窗帘.dwg")
    End Sub

    ''' <summary>
    ''' The cabinet entries from idEditDCPA52 to idEditDCPA58 each have a system counterpart seven
    ''' numbers later. Each counterpart is a separate file whose name inserts a word after the 0_
    ''' prefix.
    ''' </summary>
    Public Sub idEditDCPA52()
        '--- 平面圖庫-建築圖-高櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_高櫃.dwg")
    End Sub

    Public Sub idEditDCPA53()
        '--- 平面圖庫-建築圖-高吊櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_高吊櫃.dwg")
    End Sub

    Public Sub idEditDCPA54()
        '--- 平面圖庫-建築圖-中吊櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_中吊櫃.dwg")
    End Sub

    Public Sub idEditDCPA55()
        '--- 平面圖庫-建築圖-低吊櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_低吊櫃.dwg")
    End Sub

    Public Sub idEditDCPA56()
        '--- 平面圖庫-建築圖-矮櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_矮櫃.dwg")
    End Sub

    Public Sub idEditDCPA57()
        '--- 平面圖庫-建築圖-層板
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_層板.dwg")
    End Sub

    Public Sub idEditDCPA58()
        '--- 平面圖庫-建築圖-櫃門示意
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_櫃門示意.dwg")
    End Sub

    ''' <summary>
    ''' First of the system variants. The offset from its plain counterpart is seven in every pair;
    ''' for example, idEditDCPA52 pairs with idEditDCPA59, and idEditDCPA58 pairs with idEditDCPA65.
    ''' </summary>
    Public Sub idEditDCPA59()
        '--- 平面圖庫-建築圖-系統高櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_系統高櫃.dwg")
    End Sub

    Public Sub idEditDCPA60()
        '--- 平面圖庫-建築圖-系統高吊櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_系統高吊櫃.dwg")
    End Sub

    Public Sub idEditDCPA61()
        '--- 平面圖庫-建築圖-系統中吊櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_系統中吊櫃.dwg")
    End Sub

    Public Sub idEditDCPA62()
        '--- 平面圖庫-建築圖-系統低吊櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_系統低吊櫃.dwg")
    End Sub

    Public Sub idEditDCPA63()
        '--- 平面圖庫-建築圖-系統矮櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_系統矮櫃.dwg")
    End Sub

    Public Sub idEditDCPA64()
        '--- 平面圖庫-建築圖-系統層板
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_系統層板.dwg")
    End Sub

    ''' <summary>
    ''' Last entry with the 0_ prefix and the end of the system cabinet pairs.
    ''' </summary>
    Public Sub idEditDCPA65()
        '--- 平面圖庫-建築圖-系統櫃門示意
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_系統櫃門示意.dwg")
    End Sub

    ''' <summary>
    ''' The Q_ prefix starts here and holds for every remaining Sub through idEditDCPA82. Both
    ''' prefixes share one folder, so the prefix is part of the file name that Open must find on
    ''' disk.
    ''' </summary>
    Public Sub idEditDCPA66()
        '--- 平面圖庫-建築圖-方桌几
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_方桌几.dwg")
    End Sub

    Public Sub idEditDCPA67()
        '--- 平面圖庫-建築圖-圓桌几
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_圓桌几.dwg")
    End Sub

    Public Sub idEditDCPA68()
        '--- 平面圖庫-建築圖-單椅
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_單椅.dwg")
    End Sub

    Public Sub idEditDCPA69()
        '--- 平面圖庫-建築圖-椅凳
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_椅凳.dwg")
    End Sub

    ''' <summary>
    ''' Furniture entries keep the same pattern: the file name alone decides what opens, and nothing
    ''' is read from the current drawing.
    ''' </summary>
    Public Sub idEditDCPA70()
        '--- 平面圖庫-建築圖-沙發
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_沙發.dwg")
    End Sub

    Public Sub idEditDCPA71()
        '--- 平面圖庫-建築圖-桌椅組
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_桌椅組.dwg")
    End Sub

    Public Sub idEditDCPA72()
        '--- 平面圖庫-建築圖-床組
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_床組.dwg")
    End Sub

    Public Sub idEditDCPA73()
        '--- 平面圖庫-建築圖-櫥櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_櫥櫃.dwg")
    End Sub

    Public Sub idEditDCPA74()
        '--- 平面圖庫-建築圖-屏風
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_屏風.dwg")
    End Sub

    ''' <summary>
    ''' No path depends on the open document or the user, so every machine running this needs the
    ''' same folder and file names under C:.
    ''' </summary>
    Public Sub idEditDCPA75()
        '--- 平面圖庫-建築圖-鏡子
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_鏡子.dwg")
    End Sub

    Public Sub idEditDCPA76()
        '--- 平面圖庫-建築圖-活動層板
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_活動層板.dwg")
    End Sub

    Public Sub idEditDCPA77()
        '--- 平面圖庫-建築圖-戶外傢俱
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_戶外傢俱.dwg")
    End Sub

    Public Sub idEditDCPA78()
        '--- 平面圖庫-建築圖-活動傢俱
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_活動傢俱.dwg")
    End Sub

    Public Sub idEditDCPA79()
        '--- 平面圖庫-建築圖-會議桌
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_會議桌.dwg")
    End Sub

    ''' <summary>
    ''' The office entries from idEditDCPA79 onward follow the general furniture entries and sit in
    ''' the same folder under the Q_ prefix.
    ''' </summary>
    Public Sub idEditDCPA80()
        '--- 平面圖庫-建築圖-辦公桌
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_辦公桌.dwg")
    End Sub

    Public Sub idEditDCPA81()
        '--- 平面圖庫-建築圖-辦公椅
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_辦公椅.dwg")
    End Sub

    ''' <summary>
    ''' Last Sub in the region. Numbering runs without gaps from idEditDCPA23, so the next free name
    ''' is idEditDCPA83, with the same one-line body pointing at its own file.
    ''' </summary>
    Public Sub idEditDCPA82()
        '--- 平面圖庫-建築圖-資料櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_資料櫃.dwg")
    End Sub

#End Region


End Module
