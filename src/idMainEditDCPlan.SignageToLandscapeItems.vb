' Each public Sub opens one fixed drawing file from the 平面圖庫 library folder through the Documents
' collection of the application that owns ThisDrawing. The subs fall into O, P, Q and R groups by
' name suffix, and each one does nothing but that single Open call. The subs share no state and
' need no particular call order. Several of the same library files are opened by members of more
' than one group.
Imports System.Data.OleDb
Imports System.Math

Partial Module idMainEditDCPlan
  ''' <summary>
  ''' idEditDCPO9 through idEditDCPO12 open 中心線, 標註尺寸, 文字說明 and 詳大樣框, the same four unprefixed files
  ''' the P and Q groups open again under their own names.
  ''' </summary>
  Public Sub idEditDCPO9()
    ' Every path here is absolute, so the library must sit at exactly this location on drive C.
    ' None of these subs handle errors, so any failure raised by Documents.Open reaches whoever
    ' called the sub.
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")  '增加--中心線
  End Sub
  Public Sub idEditDCPO10()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg") '增加--標註尺寸
  End Sub
  Public Sub idEditDCPO11()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg") '增加--文字說明
  End Sub
  Public Sub idEditDCPO12()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg") '增加--詳大樣框
  End Sub
  Public Sub idEditDCPO13()
    ' The O group ends with its own O_-prefixed legend file, unlike the four shared files just
    ' before it.
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\O_圖例說明.dwg") '增加--O_圖例說明
  End Sub


  ''' <summary>
  ''' In the P group, P1 to P6 open P_-prefixed files, P7 and P8 open unprefixed ones, P9 to P12
  ''' repeat the shared four, and P13 opens the P_ legend.
  ''' </summary>
  Public Sub idEditDCPP1()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\P_天花招牌設備.dwg") '增加--P_天花招牌設備
  End Sub
  Public Sub idEditDCPP2()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\P_平面招牌設備.dwg") '增加--P_平面招牌設備
  End Sub
  Public Sub idEditDCPP3()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\P_招牌開關面板.dwg") '增加--P_招牌開關面板
  End Sub
  Public Sub idEditDCPP4()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\P_招牌設備箱.dwg") '增加--P_招牌設備箱
  End Sub
  Public Sub idEditDCPP5()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\P_招牌線管.dwg") '增加--P_招牌線管
  End Sub
  Public Sub idEditDCPP6()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\P_其它招牌管線.dwg") '增加--P_其它招牌管線
  End Sub
  Public Sub idEditDCPP7()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\樑柱穿孔.dwg") '增加--樑柱穿孔
  End Sub
  Public Sub idEditDCPP8()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\設備索引.dwg") '增加--設備索引
  End Sub
  ''' <summary>
  ''' These four paths match idEditDCPO9 to idEditDCPO12 character for character. Renaming or moving
  ''' a shared file therefore means changing the string in every group that opens it.
  ''' </summary>
  Public Sub idEditDCPP9()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg") '增加--中心線
  End Sub
  Public Sub idEditDCPP10()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg") '增加--標註尺寸
  End Sub
  Public Sub idEditDCPP11()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg") '增加--文字說明
  End Sub
  Public Sub idEditDCPP12()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg") '增加--詳大樣框
  End Sub
  ''' <summary>
  ''' This differs from idEditDCPO13 only in the prefix, opening P_圖例說明.dwg instead of O_圖例說明.dwg.
  ''' </summary>
  Public Sub idEditDCPP13()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\P_圖例說明.dwg") '增加--P_圖例說明
  End Sub


  ''' <summary>
  ''' The Q group has fewer items, so its numbers do not line up with the other groups. For example,
  ''' 中心線.dwg is opened by O9, P9 and Q5.
  ''' </summary>
  Public Sub idEditDCPQ1()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_傢俱式樣索引.dwg") '增加--Q_傢俱式樣索引
  End Sub
  Public Sub idEditDCPQ2()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_窗帘式樣索引.dwg") '增加--Q_窗帘式樣索引
  End Sub
  Public Sub idEditDCPQ3()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_飾品式樣索引.dwg") '增加--Q_飾品式樣索引
  End Sub
  Public Sub idEditDCPQ4()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_器材式樣索引.dwg") '增加--Q_器材式樣索引
  End Sub
  ''' <summary>
  ''' Q5 to Q8 open the same shared four files as O9 to O12 and P9 to P12, in the same order.
  ''' </summary>
  Public Sub idEditDCPQ5()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg") '增加--中心線
  End Sub
  Public Sub idEditDCPQ6()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg") '增加--標註尺寸
  End Sub
  Public Sub idEditDCPQ7()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg") '增加--文字說明
  End Sub
  Public Sub idEditDCPQ8()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg") '增加--詳大樣框
  End Sub
  Public Sub idEditDCPQ9()
    ' Q9 is the last Q member and opens the Q_ legend, matching the pattern of O13 and P13.
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\Q_圖例說明.dwg") '增加--Q_圖例說明
  End Sub


  '建立(修改)圖設計中心[配置圖部分]及[配置圖部分]
  Public Sub idEditDCPR1()
    ' R1 through R33 each open a distinct R_-prefixed file. Unlike the O, P and Q groups, none of
    ' them opens a shared file or a legend.
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_高牆.dwg") '增加--R_高牆
  End Sub
  Public Sub idEditDCPR2()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_矮牆.dwg") '增加--R_矮牆
  End Sub
  Public Sub idEditDCPR3()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_花園.dwg") '增加--R_花園
  End Sub
  Public Sub idEditDCPR4()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_步道.dwg") '增加--R_步道
  End Sub
  Public Sub idEditDCPR5()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_花台.dwg") '增加--R_花台
  End Sub
  Public Sub idEditDCPR6()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_平台.dwg") '增加--R_平台
  End Sub
  Public Sub idEditDCPR7()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_樓梯.dwg") '增加--R_樓梯
  End Sub
  Public Sub idEditDCPR8()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_階梯.dwg") '增加--R_階梯
  End Sub
  Public Sub idEditDCPR9()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_欄杆.dwg") '增加--R_欄杆
  End Sub
  Public Sub idEditDCPR10()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_扶手.dwg") '增加--R_扶手
  End Sub
  Public Sub idEditDCPR11()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_門扇.dwg") '增加--R_門扇
  End Sub
  Public Sub idEditDCPR12()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_窗戶.dwg") '增加--R_窗戶
  End Sub
  Public Sub idEditDCPR13()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_桌子.dwg") '增加--R_桌子
  End Sub
  Public Sub idEditDCPR14()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_椅子.dwg") '增加--R_椅子
  End Sub
  Public Sub idEditDCPR15()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_車場.dwg") '增加--R_車場
  End Sub
  Public Sub idEditDCPR16()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_車道.dwg") '增加--R_車道
  End Sub
  Public Sub idEditDCPR17()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_設施.dwg") '增加--R_設施
  End Sub
  Public Sub idEditDCPR18()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_建物.dwg") '增加--R_建物
  End Sub
  Public Sub idEditDCPR19()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_花卉.dwg") '增加--R_花卉
  End Sub
  Public Sub idEditDCPR20()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_樹木.dwg") '增加--R_樹木
  End Sub
  Public Sub idEditDCPR21()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_涼亭.dwg") '增加--R_涼亭
  End Sub
  Public Sub idEditDCPR22()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_石頭.dwg") '增加--R_石頭
  End Sub
  Public Sub idEditDCPR23()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_假山.dwg") '增加--R_假山
  End Sub
  Public Sub idEditDCPR24()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_球場.dwg") '增加--R_球場
  End Sub
  Public Sub idEditDCPR25()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_泳池.dwg") '增加--R_泳池
  End Sub
  Public Sub idEditDCPR26()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_橋樑.dwg") '增加--R_橋樑
  End Sub
  Public Sub idEditDCPR27()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_水池.dwg") '增加--R_水池
  End Sub
  Public Sub idEditDCPR28()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_湖泊.dwg") '增加--R_湖泊
  End Sub
  Public Sub idEditDCPR29()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_河流.dwg") '增加--R_河流
  End Sub
  Public Sub idEditDCPR30()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_瀑布.dwg") '增加--R_瀑布
  End Sub
  Public Sub idEditDCPR31()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_人物.dwg") '增加--R_人物
  End Sub
  Public Sub idEditDCPR32()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_動物.dwg") '增加--R_動物
  End Sub
  ''' <summary>
  ''' Callers reach each file only through its sub name, so renumbering any member changes which
  ''' drawing that name opens.
  ''' </summary>
  Public Sub idEditDCPR33()
    ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\R_汽車.dwg") '增加--R_汽車
  End Sub
End Module
