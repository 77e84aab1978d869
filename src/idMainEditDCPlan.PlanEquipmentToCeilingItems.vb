' Opens fixed drawing files from the 平面圖庫 folder under C:\室內設計中心 in the running AutoCAD session,
' with one parameterless public Sub per file. Each Sub makes a single Documents.Open call on
' ThisDrawing.Application and discards the document it returns. The Subs share no state, and they
' need no particular call order. Some B-numbered Subs open the same files as A-numbered ones. The
' Interop imports supply the AutoCAD COM types, and Option Strict Off permits late binding and
' implicit narrowing throughout the module.
Option Strict Off
Option Explicit On

Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainEditDCPlan

    ''' <summary>
    ''' Open is given only the path, so no read-only flag or password is passed. Nothing here
    ''' catches errors, so if the file is missing, locked or unreadable, the failure goes straight
    ''' to whatever invoked the Sub.
    ''' </summary>
    Public Sub idEditDCPA147()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\L_平面資訊設備.dwg")
    End Sub
    ''' <summary>
    ''' Every path is absolute and hard-coded. Each Sub therefore works only on a machine where this
    ''' folder exists on drive C with these exact file names, Chinese characters included.
    ''' </summary>
    Public Sub idEditDCPA148()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\M_平面保全設備.dwg")
    End Sub
    Public Sub idEditDCPA149()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\N_平面視聽設備.dwg")
    End Sub
    Public Sub idEditDCPA150()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\O_平面指標設備.dwg")
    End Sub
    Public Sub idEditDCPA151()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\P_平面招牌設備.dwg")
    End Sub
    Public Sub idEditDCPA152()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_區域分界.dwg")
    End Sub
    Public Sub idEditDCPA153()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_區域座標.dwg")
    End Sub

    Public Sub idEditDCPA154()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_區域編號.dwg")
    End Sub

    Public Sub idEditDCPA155()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_區域編號.dwg")
    End Sub
    Public Sub idEditDCPA156()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub
    Public Sub idEditDCPA157()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub
    Public Sub idEditDCPA158()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub
    Public Sub idEditDCPA159()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub
    Public Sub idEditDCPA160()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\A_圖例說明.dwg")
    End Sub
    ''' <summary>
    ''' The numbering jumps from A160 to A169. Each Sub stands alone, so gaps and declaration order
    ''' have no effect on behaviour.
    ''' </summary>
    Public Sub idEditDCPA169()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_地材分界線.dwg")
    End Sub
    Public Sub idEditDCPA170()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_空間分界線.dwg")
    End Sub
    Public Sub idEditDCPA171()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_屋頂.dwg")
    End Sub
    ''' <summary>
    ''' A172 and A173 open the same drawings as B3 and B4 further down. An edit saved through either
    ''' entry shows up through the other.
    ''' </summary>
    Public Sub idEditDCPA172()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_天花屋簷.dwg")
    End Sub
    Public Sub idEditDCPA173()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_遮雨棚.dwg")
    End Sub
    ''' <summary>
    ''' A177 is declared ahead of A174. This ordering changes nothing, because Subs are bound by
    ''' name.
    ''' </summary>
    Public Sub idEditDCPA177()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_玻璃磚.dwg")
    End Sub
    Public Sub idEditDCPA174()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_高玻璃.dwg")
    End Sub

    Public Sub idEditDCPA175()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_中玻璃.dwg")
    End Sub
    Public Sub idEditDCPA176()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_矮玻璃.dwg")
    End Sub

#Region "天花作法"
    ''' <summary>
    ''' The 天花作法 region only groups the B Subs in the editor's outline. #Region has no effect on
    ''' compiled behaviour.
    ''' </summary>
    Public Sub idEditDCPB1()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_可見樑.dwg")
    End Sub
    Public Sub idEditDCPB2()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_隱藏樑.dwg")
    End Sub

    Public Sub idEditDCPB3()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_天花屋簷.dwg")
    End Sub
    Public Sub idEditDCPB4()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_遮雨棚.dwg")
    End Sub
    Public Sub idEditDCPB5()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_造型天花.dwg")
    End Sub
    Public Sub idEditDCPB6()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_暗架天花.dwg")
    End Sub
    Public Sub idEditDCPB7()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_明架天花.dwg")
    End Sub
    Public Sub idEditDCPB8()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_光溝天花.dwg")
    End Sub
    Public Sub idEditDCPB9()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_包樑天花.dwg")
    End Sub
    Public Sub idEditDCPB10()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_天花線板.dwg")
    End Sub
    Public Sub idEditDCPB11()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_天井窗.dwg")
    End Sub
    Public Sub idEditDCPB12()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_窗帘盒.dwg")
    End Sub
    Public Sub idEditDCPB13()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_維修孔.dwg")
    End Sub
    Public Sub idEditDCPB14()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_門扇上框.dwg")
    End Sub
    Public Sub idEditDCPB15()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_天花衛浴設備.dwg")
    End Sub
    Public Sub idEditDCPB16()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_天花廚具設備.dwg")
    End Sub
    Public Sub idEditDCPB17()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_吊式燈.dwg")
    End Sub
    Public Sub idEditDCPB18()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_嵌入燈.dwg")
    End Sub
    Public Sub idEditDCPB19()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_吸頂燈.dwg")
    End Sub
    Public Sub idEditDCPB20()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_軌道燈.dwg")
    End Sub
    Public Sub idEditDCPB21()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_OA燈.dwg")
    End Sub
    Public Sub idEditDCPB22()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_吊扇燈.dwg")
    End Sub
    Public Sub idEditDCPB23()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_隱藏天燈.dwg")
    End Sub
    Public Sub idEditDCPB24()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_天花燈具.dwg")
    End Sub
    Public Sub idEditDCPB25()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_天花電力設備.dwg")
    End Sub
    Public Sub idEditDCPB26()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_天花給水設備.dwg")
    End Sub
    Public Sub idEditDCPB27()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_天花空調設備.dwg")
    End Sub
    Public Sub idEditDCPB28()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_天花消防設備.dwg")
    End Sub
    ''' <summary>
    ''' B29 opens L_天花資訊設備.dwg, which is a different file from the L_平面資訊設備.dwg opened by A147.
    ''' Edits to one drawing do not reach the other.
    ''' </summary>
    Public Sub idEditDCPB29()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\L_天花資訊設備.dwg")
    End Sub
    Public Sub idEditDCPB30()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\M_保全設備箱.dwg")
    End Sub
    Public Sub idEditDCPB31()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\N_天花視聽設備.dwg")
    End Sub
    Public Sub idEditDCPB32()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\O_天花指標設備.dwg")
    End Sub
    Public Sub idEditDCPB33()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\P_天花招牌設備.dwg")
    End Sub
    ''' <summary>
    ''' B34 through B37 open the same four files as A156 through A159. Both groups therefore edit a
    ''' single shared copy of each of these drawings.
    ''' </summary>
    Public Sub idEditDCPB34()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub
    Public Sub idEditDCPB35()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub
    Public Sub idEditDCPB36()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub
    ''' <summary>
    ''' Like every Sub here, this one returns as soon as Open returns and keeps no reference to the
    ''' opened document. Later code that needs it must look it up through the application's
    ''' Documents collection.
    ''' </summary>
    Public Sub idEditDCPB37()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub
#End Region


End Module
