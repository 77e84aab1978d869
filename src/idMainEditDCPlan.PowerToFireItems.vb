Partial Module idMainEditDCPlan

    ''' <summary>
    ''' Each command only opens one library drawing through the running application and discards the
    ''' returned document. The path is absolute, so the library must sit in this fixed folder on the
    ''' C drive of every workstation.
    ''' </summary>
    Public Sub idEditDCPH2() '編修 dcp_H2 插入電氣設備 
        ' The file's existence is not checked first, so a missing or locked file fails inside Open
        ' itself and ends the command there.
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_平面電力設備.dwg")
    End Sub

    Public Sub idEditDCPH3() '編修 dcp_H3 插入電氣面板 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_電力插座面板.dwg")
    End Sub

    Public Sub idEditDCPH4() '編修 dcp_H4 插入電氣面板 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_弱電插座面板.dwg")
    End Sub

    Public Sub idEditDCPH5() '編修 dcp_H5 插入電氣箱 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_電力箱.dwg")
    End Sub

    Public Sub idEditDCPH6() '編修 dcp_H6 插入電氣箱 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_電氣箱.dwg")
    End Sub

    Public Sub idEditDCPH7() '編修 dcp_H7 插入電氣箱 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_接線箱.dwg")
    End Sub

    Public Sub idEditDCPH8() '編修 dcp_H8 插入電氣箱 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_接線盒.dwg")
    End Sub

    Public Sub idEditDCPH9() '編修 dcp_H9 插入電線管線 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_電線管.dwg")
    End Sub

    Public Sub idEditDCPH10() '編修 dcp_H10 插入電力其它 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_其它電力管線.dwg")
    End Sub

    Public Sub idEditDCPH11() '編修 dcp_H11 插入樑柱穿孔 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\樑柱穿孔.dwg")
    End Sub

    Public Sub idEditDCPH12() '編修 dcp_H12 插入設備索引 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\設備索引.dwg")
    End Sub

    Public Sub idEditDCPH13() '編修 dcp_H13 插入中心線 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub

    Public Sub idEditDCPH14() '編修 dcp_H14 插入尺寸 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub

    Public Sub idEditDCPH15() '編修 dcp_H15 插入文字說明 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub

    Public Sub idEditDCPH16() '編修 dcp_H16 插入詳大樣 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub

    ''' <summary>
    ''' Legend sheets are per discipline again: H_, I_ and J_ each keep their own file.
    ''' </summary>
    Public Sub idEditDCPH17() '編修 dcp_H17 插入圖例說明
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_圖例說明.dwg")
    End Sub

    ''' <summary>
    ''' Plumbing sheets use the I_ prefix, just as electrical ones use H_. The letter in the file
    ''' name follows the letter in the command name.
    ''' </summary>
    Public Sub idEditDCPI1() '編修 dcp_I1 插入天花給水設備 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_天花給水設備.dwg")
    End Sub

    Public Sub idEditDCPI2() '編修 dcp_I2 插入平面給水設備 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_平面給水設備.dwg")
    End Sub

    Public Sub idEditDCPI3() '編修 dcp_I3 插入給水排水口
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_給水排水口.dwg")
    End Sub

    Public Sub idEditDCPI4() '編修 dcp_I4 插入冷水管線 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_冷水管.dwg")
    End Sub

    Public Sub idEditDCPI5() '編修 dcp_I5 插入熱水管線 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_熱水管.dwg")
    End Sub

    Public Sub idEditDCPI6() '編修 dcp_I6 插入排水管線 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_排水管.dwg")
    End Sub

    Public Sub idEditDCPI7() '編修 dcp_I7 插入污水管線 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_污水管.dwg")
    End Sub

    Public Sub idEditDCPI8() '編修 dcp_I8 插入通氣管線 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_通氣管.dwg")
    End Sub

    Public Sub idEditDCPI9() '編修 dcp_I9 插入瓦斯管線 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_瓦斯管.dwg")
    End Sub

    Public Sub idEditDCPI10() '編修 dcp_I10 插入其它給水管線
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_其它給水管線.dwg")
    End Sub

    ''' <summary>
    ''' These open the same shared files as H11 to H16. Keep the paths identical across groups,
    ''' since a changed name here would point this discipline at a separate copy.
    ''' </summary>
    Public Sub idEditDCPI11() '編修 dcp_I11 插入樑柱穿孔 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\樑柱穿孔.dwg")
    End Sub

    Public Sub idEditDCPI12() '編修 dcp_I12 插入設備索引 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\設備索引.dwg")
    End Sub

    Public Sub idEditDCPI13() '編修 dcp_I13 插入中心線 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub

    Public Sub idEditDCPI14() '編修 dcp_I14 插入尺寸 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub

    Public Sub idEditDCPI15() '編修 dcp_I15 插入文字說明 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub

    Public Sub idEditDCPI16() '編修 dcp_I16 插入詳大樣 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub

    Public Sub idEditDCPI17() '編修 dcp_I17 插入圖例說明 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\I_圖例說明.dwg")
    End Sub

    ''' <summary>
    ''' The air-conditioning group has four more sheets of its own than H and I. Its shared sheets
    ''' therefore start at J15 rather than 11, so numbers do not line up across groups.
    ''' </summary>
    Public Sub idEditDCPJ1() '編修 dcp_J1 插入天花空調設備 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_天花空調設備.dwg")
    End Sub

    Public Sub idEditDCPJ2() '編修 dcp_J2 插入平面空調設備 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_平面空調設備.dwg")
    End Sub

    Public Sub idEditDCPJ3() '編修 dcp_J3 插入空調開關面板 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_空調開關面板.dwg")
    End Sub

    Public Sub idEditDCPJ4() '編修 dcp_J4 插入隱藏式室內機 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_隱藏式室內機.dwg")
    End Sub

    Public Sub idEditDCPJ5() '編修 dcp_J5 插入空調風管 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_空調風管.dwg")
    End Sub

    Public Sub idEditDCPJ6() '編修 dcp_J6 插入空調軟管 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_空調軟管.dwg")
    End Sub

    Public Sub idEditDCPJ7() '編修 dcp_J7 插入冷煤送入管 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_冷煤送入管.dwg")
    End Sub

    Public Sub idEditDCPJ8() '編修 dcp_J8 插入冷煤回出管 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_冷煤回出管.dwg")
    End Sub

    Public Sub idEditDCPJ9() '編修 dcp_J9 插入冰水送入管 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_冰水送入管.dwg")
    End Sub

    Public Sub idEditDCPJ10() '編修 dcp_J10 插入冰水回出管 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_冰水回出管.dwg")
    End Sub

    Public Sub idEditDCPJ11() '編修 dcp_J11 插入空氣送入管 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_空氣送入管.dwg")
    End Sub

    Public Sub idEditDCPJ12() '編修 dcp_J12 插入空氣回出管 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_空氣回出管.dwg")
    End Sub

    Public Sub idEditDCPJ13() '編修 dcp_J13 插入空調排水管 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_空調排水管.dwg")
    End Sub

    Public Sub idEditDCPJ14() '編修 dcp_J14 插入其它空調管線 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_其它空調管線.dwg")
    End Sub

    ''' <summary>
    ''' Shared block J15 to J20, matching H11 to H16 and I11 to I16 file for file.
    ''' </summary>
    Public Sub idEditDCPJ15() '編修 dcp_J15 插入樑柱穿孔 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\樑柱穿孔.dwg")
    End Sub

    Public Sub idEditDCPJ16() '編修 dcp_J16 插入設備索引 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\設備索引.dwg")
    End Sub

    Public Sub idEditDCPJ17() '編修 dcp_J17 插入中心線 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\中心線.dwg")
    End Sub

    Public Sub idEditDCPJ18() '編修 dcp_J18 插入尺寸 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\標註尺寸.dwg")
    End Sub

    Public Sub idEditDCPJ19() '編修 dcp_J19 插入文字說明 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\文字說明.dwg")
    End Sub

    Public Sub idEditDCPJ20() '編修 dcp_J20 插入詳大樣 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\詳大樣框.dwg")
    End Sub

    Public Sub idEditDCPJ21() '編修 dcp_J21 插入圖例說明
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\J_圖例說明.dwg")
    End Sub

    ''' <summary>
    ''' Fire-protection commands open only K_ sheets; this group has no shared or legend entries.
    ''' </summary>
    Public Sub idEditDCPK1() '編修 dcp_K1 插入天花消防設備 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_天花消防設備.dwg")
    End Sub

    Public Sub idEditDCPK2() '編修 dcp_K2 插入平面消防設備 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_平面消防設備.dwg")
    End Sub

    Public Sub idEditDCPK3() '編修 dcp_K3 插入消防開關面板 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_消防開關面板.dwg")
    End Sub

    Public Sub idEditDCPK4() '編修 dcp_K4 插入消防箱 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_消防箱.dwg")
    End Sub

    Public Sub idEditDCPK5() '編修 dcp_K5 插入消防給水管 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_消防給水管.dwg")
    End Sub

    Public Sub idEditDCPK6() '編修 dcp_K6 插入自動灑水管 
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_自動灑水管.dwg")
    End Sub

End Module
