' Swaps category submenus on the AutoCAD menu bar and opens fixed plan drawings from a local
' library folder. Each idEditDCP sub with a letter suffix removes the menu named in
' idEditDCPlanActiveMenu and the 繪製平面圖庫 menu. It then inserts one category menu, inserts 繪製平面圖庫
' again, and stores the new category name so the next swap can remove it. Each idEditDCPA sub
' opens one drawing under C:\室內設計中心\平面圖庫 as a new document in the running application.
' idMenuGroup, idEditDCPlanActiveMenu and ThisDrawing are the shared module-level state these subs
' work through.
Imports System.Runtime.InteropServices.Marshal
Imports Autodesk
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput

Partial Module idMainEditDCPlan

    ''' <summary>
    ''' Menu swap for 衛浴設備圖庫; every later swap sub repeats these steps with only the category name
    ''' changed, so a change to the steps must be made in each of them.
    ''' </summary>
    Sub idEditDCPE()
        ' A failing step is skipped and the next one runs. Removal fails when
        ' idEditDCPlanActiveMenu names no menu on the bar, such as on the first swap. Because of
        ' this the final assignment still runs even if an insert failed.
        On Error Resume Next

        ' Takes off whichever category menu the last swap put up. If the same category is picked
        ' twice, it is removed here and inserted again below, so the bar never holds it twice.
        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        ' 繪製平面圖庫 is taken off so it can be inserted again after the new category menu.
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        ' The category menu goes in first.
        idMenuGroup.Menus.InsertMenuInMenuBar("衛浴設備圖庫", "")
        ' Inserting 繪製平面圖庫 only after the category menu gives the same insertion order on every
        ' swap.
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        ' Must match the inserted name exactly, since the next swap passes this string to
        ' RemoveMenuFromMenuBar to take the menu off.
        idEditDCPlanActiveMenu = "衛浴設備圖庫"

    End Sub
    ''' <summary>
    ''' Same swap as idEditDCPE, with 廚具設備圖庫 as the category.
    ''' </summary>
    Sub idEditDCPF()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("廚具設備圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "廚具設備圖庫"

    End Sub
    Sub idEditDCPG()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("燈具設備圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "燈具設備圖庫"

    End Sub
    Sub idEditDCPH()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("電力設備圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "電力設備圖庫"

    End Sub
    Sub idEditDCPI()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("給水設備圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "給水設備圖庫"

    End Sub
    Sub idEditDCPJ()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("空調設備圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "空調設備圖庫"

    End Sub
    ''' <summary>
    ''' Same swap, with 消防設備圖庫 as the category.
    ''' </summary>
    Sub idEditDCPK()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("消防設備圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "消防設備圖庫"

    End Sub
    Sub idEditDCPL()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("資訊設備圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "資訊設備圖庫"

    End Sub
    Sub idEditDCPM()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("保全設備圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "保全設備圖庫"

    End Sub
    Sub idEditDCPN()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("視聽設備圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "視聽設備圖庫"

    End Sub
    Sub idEditDCPO()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("指標設備圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "指標設備圖庫"

    End Sub
    Sub idEditDCPP()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("招牌設備圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "招牌設備圖庫"

    End Sub
    ''' <summary>
    ''' Same swap, with 傢俱索引圖庫 as the category.
    ''' </summary>
    Sub idEditDCPQ()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("傢俱索引圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "傢俱索引圖庫"

    End Sub
    Sub idEditDCPR()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("景觀設施圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "景觀設施圖庫"

    End Sub
    ''' <summary>
    ''' Same swap, with 平面拆除圖庫 as the category; idEditDCPXB below does the same for 天花拆除圖庫.
    ''' </summary>
    Sub idEditDCPXA()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("平面拆除圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        idEditDCPlanActiveMenu = "平面拆除圖庫"

    End Sub
    Sub idEditDCPXB()
        On Error Resume Next

        idMenuGroup.Menus.RemoveMenuFromMenuBar(idEditDCPlanActiveMenu)
        idMenuGroup.Menus.RemoveMenuFromMenuBar("繪製平面圖庫")

        idMenuGroup.Menus.InsertMenuInMenuBar("天花拆除圖庫", "")
        idMenuGroup.Menus.InsertMenuInMenuBar("繪製平面圖庫", "")

        ' After this swap, idEditDCPlanActiveMenu holds 天花拆除圖庫 until another swap sub replaces it.
        idEditDCPlanActiveMenu = "天花拆除圖庫"

    End Sub

    ''' <summary>
    ''' First of the drawing-open subs. None has an error handler, so a missing file or a failed
    ''' open raises an error to whoever invoked the sub. The menu state above is left untouched.
    ''' </summary>
    Sub idEditDCPA1()
        ' The path is absolute and fixed, so the library must sit at exactly this folder on drive
        ' C.
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_建築地界.dwg")
    End Sub
    Sub idEditDCPA2()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_結構牆柱.dwg")
    End Sub
    Sub idEditDCPA3()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_隔間牆.dwg")
    End Sub
    Sub idEditDCPA3_1()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_輕隔間牆.dwg")
    End Sub
    Sub idEditDCPA3_2()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_磚隔間牆.dwg")
    End Sub
    Sub idEditDCPA3_3()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_RC隔間牆.dwg")
    End Sub
    Sub idEditDCPA3_4()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_玻璃隔間牆.dwg")
    End Sub
    Sub idEditDCPA3_5()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_木板隔間牆.dwg")
    End Sub
    ''' <summary>
    ''' The file name prefixes 0_, H_ and K_ are part of the file names and must match the files on
    ''' disk as written.
    ''' </summary>
    Sub idEditDCPA4()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_管道間.dwg")
    End Sub
    Sub idEditDCPA5()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_電力箱.dwg")
    End Sub
    Sub idEditDCPA6()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\H_電氣箱.dwg")
    End Sub
    Sub idEditDCPA7()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\K_消防箱.dwg")
    End Sub
    Sub idEditDCPA8()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_電梯.dwg")
    End Sub
    Sub idEditDCPA9()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_樓梯.dwg")
    End Sub
    ''' <summary>
    ''' Opens the same file as idEditDCPA11_1.
    ''' </summary>
    Sub idEditDCPA11()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_樓梯扶手.dwg")
    End Sub
    ''' <summary>
    ''' Opens the same file as idEditDCPA9, so either sub gives the same result.
    ''' </summary>
    Sub idEditDCPA10()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_樓梯.dwg")
    End Sub
    ''' <summary>
    ''' Opens the same file as idEditDCPA11.
    ''' </summary>
    Sub idEditDCPA11_1()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_樓梯扶手.dwg")
    End Sub
    Sub idEditDCPA12()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_高牆.dwg")
    End Sub
    Sub idEditDCPA13()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_矮牆.dwg")
    End Sub
    ''' <summary>
    ''' The sub name suffixes do not follow file order; A18 sits here between A13 and A14, so look
    ''' each sub up by name.
    ''' </summary>
    Sub idEditDCPA18()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_女兒牆.dwg")
    End Sub
    Sub idEditDCPA14()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_花台.dwg")
    End Sub
    Sub idEditDCPA15()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_陽台.dwg")
    End Sub
    Sub idEditDCPA16()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_露台.dwg")
    End Sub
    Sub idEditDCPA19()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_階梯.dwg")
    End Sub
    Sub idEditDCPA17()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_欄杆.dwg")
    End Sub
    ''' <summary>
    ''' Last drawing-open sub; like the others, it opens the file as a separate document rather than
    ''' inserting it into the current drawing.
    ''' </summary>
    Sub idEditDCPA22()
        ThisDrawing.Application.Documents.Open("C:\室內設計中心\平面圖庫\0_單扇門.dwg")
    End Sub
End Module
