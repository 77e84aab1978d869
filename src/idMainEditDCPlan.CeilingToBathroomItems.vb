' Each sub opens one drawing file, by its absolute path in one fixed library folder on drive C, as
' a document in the host CAD application so the user can edit that library drawing directly. The
' document object returned by Documents.Open is discarded. The subs share no state and need no
' call order, but every one reaches the application through ThisDrawing, so that object must be
' available before any of them runs. Subs are grouped by the letter-and-digit run in their names,
' and several files are reachable from more than one sub.
Option Strict Off
Option Explicit On

Partial Module idMainEditDCPlan

    ''' <summary>
    ''' The call works only where the library folder exists at exactly this location. If the file
    ''' cannot be opened, the host raises an error, and with no handler in these subs it passes to
    ''' the caller. With Option Strict Off the member calls may be late-bound, so a misspelt member
    ''' surfaces only at run time.
    ''' </summary>
    Public Sub idEditDCPB38()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\B_圖例說明.dwg")
    End Sub

    ''' <summary>
    ''' Subs from here to idEditDCPC138 form one group that ends with the C1 legend drawing. Every
    ''' later C and D group ends the same way, with the legend of its own prefix.
    ''' </summary>
    Sub idEditDCPC129()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C1_立面索引標示.dwg")
    End Sub

    Sub idEditDCPC130()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C1_大樣索引標示.dwg")
    End Sub

    Sub idEditDCPC131()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C1_門扇索引標示.dwg")
    End Sub

    Sub idEditDCPC132()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C1_窗戶索引標示.dwg")
    End Sub

    Sub idEditDCPC133()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C1_地坪高差標示.dwg")
    End Sub

    ''' <summary>
    ''' This sub and the next three open four drawings that the C2, C3, D1, D2 and D3 groups each
    ''' open again, so editing through any of those subs changes the same four files.
    ''' </summary>
    Sub idEditDCPC134()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub

    Sub idEditDCPC135()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub

    Sub idEditDCPC136()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub

    Sub idEditDCPC137()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub

    Sub idEditDCPC138()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C1_圖例說明.dwg")
    End Sub

    Sub idEditDCPC21()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C2_天花高度標示.dwg")
    End Sub

    ''' <summary>
    ''' Although it sits in the C2 group, this sub opens the C1 detail-index drawing, the same file
    ''' as idEditDCPC130 and idEditDCPC32.
    ''' </summary>
    Sub idEditDCPC22()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C1_大樣索引標示.dwg")
    End Sub

    Sub idEditDCPC23()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub

    Sub idEditDCPC24()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub

    Sub idEditDCPC25()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub

    Sub idEditDCPC26()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub

    Sub idEditDCPC27()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C2_圖例說明.dwg")
    End Sub

    ''' <summary>
    ''' The C3 group starts by opening the C2 ceiling-height drawing, which idEditDCPC21 also opens,
    ''' rather than a file with a C3 prefix.
    ''' </summary>
    Sub idEditDCPC31()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C2_天花高度標示.dwg")
    End Sub

    Sub idEditDCPC32()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C1_大樣索引標示.dwg")
    End Sub

    Sub idEditDCPC33()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub

    Sub idEditDCPC34()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub

    Sub idEditDCPC35()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub

    Sub idEditDCPC36()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub

    Sub idEditDCPC37()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C3_圖例說明.dwg")
    End Sub

    Sub idEditDCPD11()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\D1_天花材料標示.dwg")
    End Sub

    Sub idEditDCPD12()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub

    Sub idEditDCPD13()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub

    Sub idEditDCPD14()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub

    Sub idEditDCPD15()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub

    Sub idEditDCPD16()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\D1_圖例說明.dwg")
    End Sub

    Sub idEditDCPD21()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\D2_牆面材料標示.dwg")
    End Sub

    Sub idEditDCPD22()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub

    Sub idEditDCPD23()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub

    Sub idEditDCPD24()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub

    Sub idEditDCPD25()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub

    Sub idEditDCPD26()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\D2_圖例說明.dwg")
    End Sub

    Sub idEditDCPD31()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\D3_地坪材料標示.dwg")
    End Sub

    ''' <summary>
    ''' Opens the C1 floor-level drawing, the same file as idEditDCPC133.
    ''' </summary>
    Sub idEditDCPD32()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\C1_地坪高差標示.dwg")
    End Sub

    Sub idEditDCPD33()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\D3_地材外框圖案.dwg")
    End Sub

    Sub idEditDCPD34()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\D3_地材細部圖案.dwg")
    End Sub

    ''' <summary>
    ''' Numbering goes from idEditDCPD34 to idEditDCPD312, so callers must use these exact names.
    ''' </summary>
    Sub idEditDCPD312()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub

    Sub idEditDCPD313()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub

    Sub idEditDCPD314()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub

    Sub idEditDCPD315()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub

    Sub idEditDCPD316()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\D3_圖例說明.dwg")
    End Sub

    ''' <summary>
    ''' The E group opens bathroom fixture and cabinet drawings, each a separate file with an E
    ''' prefix, and it has no legend sub of its own.
    ''' </summary>
    Sub idEditDCPE1()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_天花衛浴設備.dwg")
    End Sub

    Sub idEditDCPE2()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_馬桶.dwg")
    End Sub

    Sub idEditDCPE3()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_臉盆.dwg")
    End Sub

    Sub idEditDCPE4()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_浴缸.dwg")
    End Sub

    Sub idEditDCPE5()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_淋浴全高隔間.dwg")
    End Sub

    Sub idEditDCPE6()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_淋浴中高隔間.dwg")
    End Sub

    Sub idEditDCPE7()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴高櫃.dwg")
    End Sub

    Sub idEditDCPE8()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴高吊櫃.dwg")
    End Sub

    Sub idEditDCPE9()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴中吊櫃.dwg")
    End Sub

    Sub idEditDCPE10()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴低吊櫃.dwg")
    End Sub

    Sub idEditDCPE11()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴矮櫃.dwg")
    End Sub

    Sub idEditDCPE12()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴層板.dwg")
    End Sub

    Sub idEditDCPE13()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴設備.dwg")
    End Sub

    ''' <summary>
    ''' Adding a library drawing means adding another one-line sub with its full path, since no
    ''' shared folder variable exists.
    ''' </summary>
    Sub idEditDCPE14()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\E_衛浴電器.dwg")
    End Sub

End Module
