' Opens library drawings as extra documents in the running CAD session, one fixed file per
' procedure, all from the folder C:\室內設計中心\平面圖庫. The procedures form lettered series K, L, M, N
' and O. Each series first opens its own letter-prefixed drawings, then unprefixed drawings that
' other series also open, and the K to N series end with their own prefixed legend drawing. No
' procedure keeps state, takes arguments or depends on call order; each passes a literal path to
' Documents.Open and discards the Document it returns.
Partial Module idMainEditDCPlan
    ''' <summary>
    ''' The path is absolute, so the open only succeeds where that exact folder and file exist.
    ''' There is no error handling here, so a failed open raises to whoever runs the macro.
    ''' </summary>
    Sub idEditDCPK7()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_火警系統管線.dwg")
    End Sub
    ''' <summary>
    ''' K7 to K12 each open a different K_-prefixed drawing that no other series opens.
    ''' </summary>
    Sub idEditDCPK8()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_廣播系統管線.dwg")
    End Sub
    Sub idEditDCPK9()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_緊急照明管線.dwg")
    End Sub
    Sub idEditDCPK10()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_排煙吸氣管.dwg")
    End Sub
    Sub idEditDCPK11()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_空氣供給管.dwg")
    End Sub
    Sub idEditDCPK12()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_其它消防管線.dwg")
    End Sub
    ''' <summary>
    ''' From K13 the series switches to shared drawings: 樑柱穿孔.dwg is also opened by L7, M7, N7 and
    ''' O7, so moving or renaming that file affects five procedures.
    ''' </summary>
    Sub idEditDCPK13()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\樑柱穿孔.dwg")
    End Sub
    ''' <summary>
    ''' 設備索引.dwg is shared with L8, M8, N8 and O8, the last of which is the final procedure in the
    ''' module.
    ''' </summary>
    Sub idEditDCPK14()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\設備索引.dwg")
    End Sub
    ''' <summary>
    ''' K15 to K18 open the same four drawings as L9 to L12, M9 to M12 and N9 to N12, in the same
    ''' order; the O series has no counterparts for them.
    ''' </summary>
    Sub idEditDCPK15()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub
    Sub idEditDCPK16()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub
    Sub idEditDCPK17()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub
    Sub idEditDCPK18()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub
    ''' <summary>
    ''' The legend is the only per-series file after the shared run: K19 opens K_圖例說明.dwg, while
    ''' L13, M13 and N13 each open their own prefixed legend.
    ''' </summary>
    Sub idEditDCPK19()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_圖例說明.dwg")
    End Sub

    ''' <summary>
    ''' L numbering restarts at 1, so each shared drawing sits six numbers lower than in K. For
    ''' example, 樑柱穿孔.dwg is K13 but L7, since 13 minus 6 gives 7.
    ''' </summary>
    Sub idEditDCPL1()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\L_天花資訊設備.dwg")
    End Sub
    Sub idEditDCPL2()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\L_平面資訊設備.dwg")
    End Sub
    Sub idEditDCPL3()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\L_資訊插座面板.dwg")
    End Sub
    Sub idEditDCPL4()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\L_資訊設備箱.dwg")
    End Sub
    Sub idEditDCPL5()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\L_資訊線管.dwg")
    End Sub
    Sub idEditDCPL6()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\L_其它資訊管線.dwg")
    End Sub
    ''' <summary>
    ''' L7 to L12 match M7 to M12 and N7 to N12 one to one, path for path, so a change to one shared
    ''' path belongs in all three series.
    ''' </summary>
    Sub idEditDCPL7()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\樑柱穿孔.dwg")
    End Sub
    Sub idEditDCPL8()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\設備索引.dwg")
    End Sub
    Sub idEditDCPL9()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub
    Sub idEditDCPL10()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub
    Sub idEditDCPL11()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub
    Sub idEditDCPL12()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub
    Sub idEditDCPL13()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\L_圖例說明.dwg")
    End Sub

    ''' <summary>
    ''' The M series follows the L layout exactly: six M_-prefixed drawings, six shared ones, then
    ''' the M_ legend at M13.
    ''' </summary>
    Sub idEditDCPM1()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\M_天花保全設備.dwg")
    End Sub
    Sub idEditDCPM2()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\M_平面保全設備.dwg")
    End Sub
    Sub idEditDCPM3()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\M_保全開關面板.dwg")
    End Sub
    Sub idEditDCPM4()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\M_保全設備箱.dwg")
    End Sub
    Sub idEditDCPM5()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\M_保全線管.dwg")
    End Sub
    Sub idEditDCPM6()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\M_其它保全管線.dwg")
    End Sub
    Sub idEditDCPM7()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\樑柱穿孔.dwg")
    End Sub
    Sub idEditDCPM8()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\設備索引.dwg")
    End Sub
    Sub idEditDCPM9()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub
    Sub idEditDCPM10()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub
    Sub idEditDCPM11()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub
    Sub idEditDCPM12()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub
    Sub idEditDCPM13()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\M_圖例說明.dwg")
    End Sub
    ''' <summary>
    ''' The N series repeats the same thirteen-procedure layout with N_-prefixed drawings and ends
    ''' with N13 opening the N_ legend.
    ''' </summary>
    Sub idEditDCPN1()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\N_天花視聽設備.dwg")
    End Sub
    Sub idEditDCPN2()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\N_平面視聽設備.dwg")
    End Sub
    Sub idEditDCPN3()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\N_視聽開關面板.dwg")
    End Sub
    Sub idEditDCPN4()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\N_視聽設備箱.dwg")
    End Sub
    Sub idEditDCPN5()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\N_視聽線管.dwg")
    End Sub
    Sub idEditDCPN6()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\N_其它視聽管線.dwg")
    End Sub
    Sub idEditDCPN7()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\樑柱穿孔.dwg")
    End Sub
    Sub idEditDCPN8()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\設備索引.dwg")
    End Sub
    Sub idEditDCPN9()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub
    Sub idEditDCPN10()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub
    Sub idEditDCPN11()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub
    Sub idEditDCPN12()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub
    Sub idEditDCPN13()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\N_圖例說明.dwg")
    End Sub
    ''' <summary>
    ''' The O series opens six O_-prefixed drawings like L, M and N, but only two shared drawings
    ''' follow them.
    ''' </summary>
    Sub idEditDCPO1()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\O_天花指標設備.dwg")
    End Sub
    Sub idEditDCPO2()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\O_平面指標設備.dwg")
    End Sub
    Sub idEditDCPO3()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\O_指標開關面板.dwg")
    End Sub
    Sub idEditDCPO4()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\O_指標設備箱.dwg")
    End Sub
    Sub idEditDCPO5()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\O_指標線管.dwg")
    End Sub
    Sub idEditDCPO6()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\O_其它指標管線.dwg")
    End Sub
    Sub idEditDCPO7()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\樑柱穿孔.dwg")
    End Sub
    ''' <summary>
    ''' O8 is the last procedure here. The O series has no procedure in this module for 中心線, 標註尺寸,
    ''' 文字說明, 詳大樣框 or a legend.
    ''' </summary>
    Sub idEditDCPO8()
        '加開圖塊檔案
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\設備索引.dwg")
    End Sub
End Module
