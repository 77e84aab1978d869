' Gives each plan-library category a parameterless public Sub that opens one fixed library drawing
' in AutoCAD through the COM interop Documents collection. Every Sub makes a single call to
' Application.Documents.Open with an absolute path under C:\室內設計中心\平面圖庫, and it discards the
' document that the call returns. The Subs share no state and need no call order, so each can be
' run on its own any number of times. Most drawing names carry the letter of their Sub's group
' (E_, F_, G_, H_). Six shared drawings have no prefix, and several groups open them under the
' same names.
Imports Autodesk.AutoCAD.Interop

Partial Module idMainEditDCPlan
    ''' <summary>
    ''' Like every Sub here, this passes only the file name to Open, so the drawing opens with the
    ''' call's defaults, which means it is not read-only. No existence check is made, and no Try
    ''' wraps the call, so any error raised by Open reaches the caller.
    ''' </summary>
    Public Sub idEditDCPE15()
        'E_衛浴五金
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴五金.dwg")
    End Sub
    Public Sub idEditDCPE16()
        'E_衛浴排氣管
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴排氣管.dwg")
    End Sub
    Public Sub idEditDCPE17()
        'E_其它衛浴管線
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_其它衛浴管線.dwg")
    End Sub
    Public Sub idEditDCPE18()
        '樑柱穿孔
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\樑柱穿孔.dwg")
    End Sub
    Public Sub idEditDCPE19()
        '設備索引
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\設備索引.dwg")
    End Sub
    Public Sub idEditDCPE20()
        '中心線
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub
    Public Sub idEditDCPE21()
        '標註尺寸
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub
    Public Sub idEditDCPE22()
        '文字說明
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub
    Public Sub idEditDCPE23()
        '詳大樣框
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub
    ''' <summary>
    ''' Each group ends with its own prefixed legend drawing: E_圖例說明 here, F_圖例說明 at F19 and G_圖例說明
    ''' at G30. These differ from the shared six that come just before.
    ''' </summary>
    Public Sub idEditDCPE24()
        'E_圖例說明
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_圖例說明.dwg")
    End Sub
    ''' <summary>
    ''' The path opens F_天花廚具設備.dwg, whose word order differs from the comment above. Any rename
    ''' must match the name on disk, not the comment.
    ''' </summary>
    Public Sub idEditDCPF1()
        '廚具天花設備
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_天花廚具設備.dwg")
    End Sub
    ''' <summary>
    ''' From F2 on, the comments drop the F_ prefix, but the opened files still carry it, for
    ''' example F_廚具高櫃.dwg.
    ''' </summary>
    Public Sub idEditDCPF2()
        '廚具高櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具高櫃.dwg")
    End Sub
    Public Sub idEditDCPF3()
        '廚具高吊櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具高吊櫃.dwg")
    End Sub
    Public Sub idEditDCPF4()
        '廚具中吊櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具中吊櫃.dwg")
    End Sub
    Public Sub idEditDCPF5()
        '廚具低吊櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具低吊櫃.dwg")
    End Sub
    Public Sub idEditDCPF6()
        '廚具矮櫃
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具矮櫃.dwg")
    End Sub
    Public Sub idEditDCPF7()
        '廚具層板
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具層板.dwg")
    End Sub
    Public Sub idEditDCPF8()
        'F_廚具設備
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具設備.dwg")
    End Sub
    Public Sub idEditDCPF9()
        '廚具電器
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具電器.dwg")
    End Sub
    Public Sub idEditDCPF10()
        '廚具五金
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具五金.dwg")
    End Sub
    Public Sub idEditDCPF11()
        '廚具排煙管
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_廚具排煙管.dwg")
    End Sub
    Public Sub idEditDCPF12()
        '其它廚具管線
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_其它廚具管線.dwg")
    End Sub
    ''' <summary>
    ''' This is the same file that idEditDCPE18 and idEditDCPG24 open. All three Subs open 樑柱穿孔.dwg
    ''' from the same folder.
    ''' </summary>
    Public Sub idEditDCPF13()
        '樑柱穿孔
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\樑柱穿孔.dwg")
    End Sub
    Public Sub idEditDCPF14()
        '設備索引
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\設備索引.dwg")
    End Sub
    Public Sub idEditDCPF15()
        '中心線
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub
    Public Sub idEditDCPF16()
        '標註尺寸
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub
    Public Sub idEditDCPF17()
        '文字說明
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub
    Public Sub idEditDCPF18()
        '詳大樣框
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub
    Public Sub idEditDCPF19()
        'F_圖例說明
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\F_圖例說明.dwg")
    End Sub
    ''' <summary>
    ''' The G group opens lighting drawings. G19 to G22 differ only by the count word (單, 雙, 三, 四)
    ''' in the file name, so each of those four Subs maps to exactly one control-line drawing.
    ''' </summary>
    Public Sub idEditDCPG1()
        'G_吊式燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_吊式燈.dwg")
    End Sub
    Public Sub idEditDCPG2()
        'G_嵌入燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_嵌入燈.dwg")
    End Sub
    Public Sub idEditDCPG3()
        'G_吸頂燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_吸頂燈.dwg")
    End Sub
    Public Sub idEditDCPG4()
        'G_軌道燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_軌道燈.dwg")
    End Sub
    Public Sub idEditDCPG5()
        'G_OA燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_OA燈.dwg")
    End Sub
    Public Sub idEditDCPG6()
        'G_吊扇燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_吊扇燈.dwg")
    End Sub
    Public Sub idEditDCPG7()
        'G_隱藏天燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_隱藏天燈.dwg")
    End Sub
    Public Sub idEditDCPG8()
        'G_天花燈具
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_天花燈具.dwg")
    End Sub
    Public Sub idEditDCPG9()
        'G_壁燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_壁燈.dwg")
    End Sub
    Public Sub idEditDCPG10()
        'G_檯燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_檯燈.dwg")
    End Sub
    Public Sub idEditDCPG11()
        'G_落地燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_落地燈.dwg")
    End Sub
    Public Sub idEditDCPG12()
        'G_地板燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_地板燈.dwg")
    End Sub
    Public Sub idEditDCPG13()
        'G_庭園燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_庭園燈.dwg")
    End Sub
    Public Sub idEditDCPG14()
        'G_水底燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_水底燈.dwg")
    End Sub
    Public Sub idEditDCPG15()
        'G_隱藏牆燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_隱藏牆燈.dwg")
    End Sub
    Public Sub idEditDCPG16()
        'G_隱藏地燈
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_隱藏地燈.dwg")
    End Sub
    Public Sub idEditDCPG17()
        'G_平面燈具
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_平面燈具.dwg")
    End Sub
    Public Sub idEditDCPG18()
        'G_燈具開關面板
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_燈具開關面板.dwg")
    End Sub
    Public Sub idEditDCPG19()
        'G_單切開關控制線
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_單切開關控制線.dwg")
    End Sub
    Public Sub idEditDCPG20()
        'G_雙切開關控制線
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_雙切開關控制線.dwg")
    End Sub
    Public Sub idEditDCPG21()
        'G_三切開關控制線
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_三切開關控制線.dwg")
    End Sub
    Public Sub idEditDCPG22()
        'G_四切開關控制線
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_四切開關控制線.dwg")
    End Sub
    Public Sub idEditDCPG23()
        'G_其它燈具管線
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_其它燈具管線.dwg")
    End Sub
    Public Sub idEditDCPG24()
        '樑柱穿孔
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\樑柱穿孔.dwg")
    End Sub
    Public Sub idEditDCPG25()
        '設備索引
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\設備索引.dwg")
    End Sub
    Public Sub idEditDCPG26()
        '中心線
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub
    Public Sub idEditDCPG27()
        '標註尺寸
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub
    Public Sub idEditDCPG28()
        '文字說明
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub
    Public Sub idEditDCPG29()
        '詳大樣框
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub
    Public Sub idEditDCPG30()
        'G_圖例說明
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\G_圖例說明.dwg")
    End Sub
    ''' <summary>
    ''' This is the only H-group Sub in this file, and it opens H_天花電力設備.dwg in the same way as the
    ''' others.
    ''' </summary>
    Public Sub idEditDCPH1()
        'H_天花電力設備
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_天花電力設備.dwg")
    End Sub
End Module
