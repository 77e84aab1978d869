' Prepares AutoCAD layers for the elements of an existing building, such as partition walls,
' shafts, service boxes, elevators, stairs, walls, balconies, railings and doors. Each public
' routine creates or targets one layer on ThisDrawing and makes it current. Each routine follows
' the same sequence: switch to model space, call Layers.Add with the layer name, set color index
' 12 and a linetype, turn the layer on and thaw it, then assign it to ActiveLayer so later drawing
' lands on it. The routines share only the ThisDrawing document, keep no state of their own, and
' can be called in any order or more than once. The eave and canopy routines first make sure the
' HIDDEN linetype exists, loading it from a fixed .lin file when it is absent. Every routine runs
' under On Error Resume Next, so a failing step is skipped silently rather than stopping the
' routine.
Imports System.Data.SqlClient
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices

Partial Module idMainExchangeLayers

    ''' <summary>
    ''' Prepares the existing brick partition wall layer and makes it current; the other
    ''' CONTINUOUS-linetype routines below repeat these exact steps and differ only in the layer
    ''' name.
    ''' </summary>
    Public Sub idXLayer0A3_2()
        ' Errors are resumed, so a failed step is skipped. If Layers.Add fails, LayerTmp stays
        ' Nothing, every following property set fails too, and the current layer is left as it
        ' was.
        On Error Resume Next
        ' Runs first so that model space is the active space when the layer becomes current,
        ' whichever space the user was working in.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原磚隔間牆") '定位圖層的名稱
        ' Every routine in this module uses color index 12, so the element types are told apart by
        ' layer name, not by color.
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        ' Thawing has to happen before the next line. AutoCAD does not allow a frozen layer to be
        ' made current, and that error would be swallowed here.
        LayerTmp.Freeze = False
        ' Runs last, after all properties are set, so entities drawn afterwards go onto this layer
        ' with these settings.
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps as idXLayer0A3_2, for the existing reinforced-concrete partition wall layer.
    ''' </summary>
    Public Sub idXLayer0A3_3()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原RC隔間牆") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing glass partition wall layer.
    ''' </summary>
    Public Sub idXLayer0A3_4()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原玻璃隔間牆") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing wooden board partition wall layer.
    ''' </summary>
    Public Sub idXLayer0A3_5()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原木板隔間牆") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing pipe shaft layer.
    ''' </summary>
    Public Sub idXLayer0A4()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原管道間") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing power box layer.
    ''' </summary>
    Public Sub idXLayer0A5()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原電力箱") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing electrical box layer.
    ''' </summary>
    Public Sub idXLayer0A6()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原電氣箱") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing fire box layer.
    ''' </summary>
    Public Sub idXLayer0A7()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原消防箱") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing elevator layer.
    ''' </summary>
    Public Sub idXLayer0A8()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原電梯") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing two-way (up and down) stair layer.
    ''' </summary>
    Public Sub idXLayer0A9()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原上下雙向樓梯") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing up-and-down stair handrail layer. The order of routines in the
    ''' module has no effect, because none of them calls another.
    ''' </summary>
    Public Sub idXLayer0A11()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原上下樓梯扶手") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing one-way downward stair layer.
    ''' </summary>
    Public Sub idXLayer0A10()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原向下單向樓梯") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing downward stair handrail layer.
    ''' </summary>
    Public Sub idXLayer0A11_1()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原向下樓梯扶手") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Prepares the existing ceiling eave layer with the HIDDEN linetype. Unlike the CONTINUOUS
    ''' routines, it must first make sure that linetype is defined in the drawing, because the
    ''' linetype assignment below needs it.
    ''' </summary>
    Public Sub idXLayer0A172()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim i As Integer
        ' T stays empty unless the scan finds a linetype named HIDDEN. Whether T is empty is the
        ' only thing used to decide whether to load.
        Dim T As String = ""
        '=========檢查圖面內有無HIDDEN線形===========
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            ' The loop visits every index and never exits early. A match only copies the name into
            ' T, so a later match changes nothing.
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                T = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        '=========以迴圈找出線形名稱為HIDDEN的線形型態並載入=================================================
        If T = "" Then
            ' Loaded only when the scan found nothing, so a linetype that is already defined is
            ' not loaded again. If the fixed .lin file or its HIDDEN definition cannot be read,
            ' the error is skipped, and the later Linetype assignment also fails. The layer then
            ' keeps the linetype it already had, which is continuous for a newly added layer.
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原天花屋簷") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        ' Must come after the check and load above, because assigning a linetype name that is not
        ' in the drawing raises an error, which would be swallowed here.
        LayerTmp.Linetype = "HIDDEN" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps as idXLayer0A172, for the existing rain canopy layer. It repeats the HIDDEN scan
    ''' itself, so it works whether or not idXLayer0A172 ran first.
    ''' </summary>
    Public Sub idXLayer0A173()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim i As Integer
        Dim T As String = ""
        '=========檢查圖面內有無HIDDEN線形===========
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                T = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        '=========以迴圈找出線形名稱為HIDDEN的線形型態並載入=================================================
        If T = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原遮雨棚") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        ' Relies on the load above, exactly as in idXLayer0A172.
        LayerTmp.Linetype = "HIDDEN" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same CONTINUOUS steps, for the existing high wall layer.
    ''' </summary>
    Public Sub idXLayer0A12()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原高牆") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing low wall layer.
    ''' </summary>
    Public Sub idXLayer0A13()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原矮牆") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing parapet wall layer.
    ''' </summary>
    Public Sub idXLayer0A18()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原女兒牆") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing planter layer.
    ''' </summary>
    Public Sub idXLayer0A14()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原花台") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing balcony layer.
    ''' </summary>
    Public Sub idXLayer0A15()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原陽台") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing terrace layer.
    ''' </summary>
    Public Sub idXLayer0A16()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原露台") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing steps layer.
    ''' </summary>
    Public Sub idXLayer0A19()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原階梯") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing railing layer.
    ''' </summary>
    Public Sub idXLayer0A17()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原欄杆") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing single-leaf door layer.
    ''' </summary>
    Public Sub idXLayer0A22()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原單扇門") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing double-leaf door layer.
    ''' </summary>
    Public Sub idXLayer0A23()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原雙扇門") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing unequal-leaf door layer.
    ''' </summary>
    Public Sub idXLayer0A24()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原子母門") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing hidden door layer.
    ''' </summary>
    Public Sub idXLayer0A25()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原隱藏門") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

    ''' <summary>
    ''' Same steps, for the existing folding sliding door layer. Like every routine here, it leaves
    ''' this layer as the current one when it returns.
    ''' </summary>
    Public Sub idXLayer0A26()
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace 'CAD配置權改為模型空間
        Dim LayerTmp As AcadLayer
        LayerTmp = ThisDrawing.Layers.Add("0_原縮拉門") '定位圖層的名稱
        LayerTmp.Color = 12 '色彩
        LayerTmp.Linetype = "CONTINUOUS" '線形
        LayerTmp.LayerOn = True  '設定Layer on
        LayerTmp.Freeze = False
        ThisDrawing.ActiveLayer = LayerTmp
    End Sub

End Module
