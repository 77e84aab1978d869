' Manages the quantity-takeoff layers of the active AutoCAD drawing through the COM interop API.
' The area-zone and A01 to A05 entry routines share one sequence: hide layers and toolbars, show
' the matching toolbar, prepare a named layer, make it current, store its name in
' idCountActiveLayer, then set idCountName and call idCount. idCountInfoShow later reads
' idCountActiveLayer to decide whether idCountShow runs. It also resets the module flags that the
' three region toggles flip between their on and off branches. Every routine uses On Error Resume
' Next, so a failing step is skipped and the rest still runs.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainCount

    '計算區域視覺輔助 20240924
    Public Sub idCountInfoShow()
        On Error Resume Next

        '關閉所有圖層 20250721
        idCountLayerOff()

        ' Every listed layer name leads to the same idCountShow call. Any other value, including
        ' an unset one, matches no case, so nothing is shown, but the flags below are still reset.
        Select Case idCountActiveLayer

            Case "Z_結構"
                idCountShow()

            Case "Z_施作"
                idCountShow()

            Case "Z_自定"
                idCountShow()

            Case "Z_牆柱"
                idCountShow()

            Case "Z_隔間"
                idCountShow()

            Case "Z_設施"
                idCountShow()

            Case "Z_樓梯"
                idCountShow()

            Case "Z_牆台"
                idCountShow()

            Case "Z_門扇"
                idCountShow()

            Case "Z_窗戶"
                idCountShow()

            Case "Z_樑柱"
                idCountShow()

            Case "Z_壁面"
                idCountShow()

            Case "Z_固定"
                idCountShow()

            Case "Z_系統"
                idCountShow()

            Case "Z_活動"
                idCountShow()

            Case "Z_辦公"
                idCountShow()

            Case "Z_飾品"
                idCountShow()

            Case "Z_裝飾"
                idCountShow()

            Case "Z_地坪"
                idCountShow()

            Case "Z_天花"
                idCountShow()

            Case "Z_衛浴"
                idCountShow()

            Case "Z_廚具"
                idCountShow()

            Case "Z_燈具"
                idCountShow()

            Case "Z_電力"
                idCountShow()

            Case "Z_給水"
                idCountShow()

            Case "Z_空調"
                idCountShow()

            Case "Z_消防"
                idCountShow()

            Case "Z_資訊"
                idCountShow()

            Case "Z_保全"
                idCountShow()

            Case "Z_視聽"
                idCountShow()

            Case "Z_指標"
                idCountShow()

            Case "Z_招牌"
                idCountShow()

            Case "Z_景觀"
                idCountShow()

            Case "Z_細部"
                idCountShow()

            Case "Z_面積"
                idCountShow()

            Case "Z_數量"
                idCountShow()

            Case "Z_長度"
                idCountShow()

        End Select

        '關閉所有顯示圖層
        idAreaRegionSOff = False
        ' With all three flags False, the next call to idCalcAreaRegionSOn, WOn or DOn takes its
        ' turn-on branch.
        idAreaRegionWOff = False
        idAreaRegionDOff = False

        '關閉所有工程用印章
        idCountDrawBRef = False

    End Sub

    '顯示區域面積圖層(開)
    ''' <summary>
    ''' This toggles the layers. When the flag is False the matching layers are turned on and the
    ''' flag becomes True; the next call turns them off and clears the flag.
    ''' </summary>
    Public Sub idCalcAreaRegionSOn()
        On Error Resume Next

        Dim mlay As AcadLayer

        If idAreaRegionSOff = False Then
            For Each mlay In ThisDrawing.Layers
                ' The trailing * in Like matches the bare Z_結構 layer and every layer whose name
                ' starts with that prefix.
                If mlay.Name Like "Z_結構*" Then
                    mlay.LayerOn = True
                End If
            Next
            ' The flag is flipped only after the loop, so one call switches all matching layers
            ' the same way.
            idAreaRegionSOff = True
        Else
            For Each mlay In ThisDrawing.Layers
                If mlay.Name Like "Z_結構*" Then
                    mlay.LayerOn = False
                End If
            Next
            idAreaRegionSOff = False
        End If

        '關閉所有工程用印章
        idCountDrawBRef = False

    End Sub

    '顯示區域面積圖層(開)
    Public Sub idCalcAreaRegionWOn()
        On Error Resume Next

        Dim mlay As AcadLayer

        ' Mirrors the Z_結構 toggle but keeps its own flag, so the three toggles do not affect each
        ' other's state.
        If idAreaRegionWOff = False Then
            For Each mlay In ThisDrawing.Layers
                If mlay.Name Like "Z_施作*" Then
                    mlay.LayerOn = True
                End If
            Next
            idAreaRegionWOff = True
        Else
            For Each mlay In ThisDrawing.Layers
                If mlay.Name Like "Z_施作*" Then
                    mlay.LayerOn = False
                End If
            Next
            idAreaRegionWOff = False
        End If

        '關閉所有工程用印章
        idCountDrawBRef = False

    End Sub

    '顯示區域面積圖層(開)
    Public Sub idCalcAreaRegionDOn()
        On Error Resume Next

        Dim mlay As AcadLayer

        ' Same toggle pattern for layers whose names start with Z_自定, tracked by idAreaRegionDOff.
        If idAreaRegionDOff = False Then
            For Each mlay In ThisDrawing.Layers
                If mlay.Name Like "Z_自定*" Then
                    mlay.LayerOn = True
                End If
            Next
            idAreaRegionDOff = True
        Else
            For Each mlay In ThisDrawing.Layers
                If mlay.Name Like "Z_自定*" Then
                    mlay.LayerOn = False
                End If
            Next
            idAreaRegionDOff = False
        End If

        '關閉所有工程用印章
        idCountDrawBRef = False

    End Sub

    '顯示區域圖層開
    Public Sub idAreaNoOn()
        On Error Resume Next

        Dim mlay As AcadLayer

        For Each mlay In ThisDrawing.Layers

            ' The leading * matches any prefix, so every layer whose name ends in 0_區域編號 or A_區域編號
            ' is styled and shown.
            If mlay.Name Like "*0_區域編號" Then
                mlay.color = 9
                mlay.Linetype = "CONTINUOUS"
                mlay.LayerOn = True
            End If

            If mlay.Name Like "*A_區域編號" Then
                mlay.color = 9
                mlay.Linetype = "CONTINUOUS"
                mlay.LayerOn = True
            End If

        Next
    End Sub

    '顯示區域圖層關
    Public Sub idAreaNoOff()
        On Error Resume Next

        Dim mlay As AcadLayer

        For Each mlay In ThisDrawing.Layers

            ' Turning these layers off still reapplies ACI color 9 and the continuous linetype, so
            ' on and off leave the same style behind.
            If mlay.Name Like "*0_區域編號" Then
                mlay.color = 9
                mlay.Linetype = "CONTINUOUS"
                mlay.LayerOn = False
            End If

            If mlay.Name Like "*A_區域編號" Then
                mlay.color = 9
                mlay.Linetype = "CONTINUOUS"
                mlay.LayerOn = False
            End If

        Next
    End Sub

    '計算區域面積:結構面積
    Public Sub idAreaCountS()
        On Error Resume Next

        ' idCountName is module-level state, assigned immediately before idCount is invoked; the
        ' five idAreaCount routines differ only in this value.
        idCountName = "Count_結構面積"
        idCount()

    End Sub

    '計算區域面積:施作面積
    Public Sub idAreaCountW()
        On Error Resume Next

        idCountName = "Count_施作面積"
        idCount()

    End Sub

    '計算區域面積:自定面積
    Public Sub idAreaCountD()
        On Error Resume Next

        idCountName = "Count_自定面積"
        idCount()
    End Sub

    '計算區域面積:天花物件
    Public Sub idAreaCountCW()
        On Error Resume Next

        ' The shown layer-setup routines do not call this routine or idAreaCountYZ.
        idCountName = "Count_天花物件"
        idCount()

    End Sub

    '計算區域面積:立面大樣
    Public Sub idAreaCountYZ()
        On Error Resume Next

        idCountName = "Count_立面大樣"
        idCount()

    End Sub

    '計算區域面積:建立計算圖層
    Public Sub idCountAreaS()
        On Error Resume Next

        '關閉所有圖層
        idCountLayerOff()

        '關閉所有數量統計工具列
        idCountToolBarOff()

        '顯示區域計算工具列表
        idToolBarZoneA()

        Dim layer As AcadLayer

        ' Layers.Add supplies the Z_結構 layer object, which is set to ACI color 8 and a continuous
        ' linetype before use.
        layer = ThisDrawing.Layers.Add("Z_結構")
        layer.color = 8
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        ' The layer is thawed before it becomes current, because AutoCAD will not make a frozen
        ' layer the current layer.
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
        ' The name is read back from ActiveLayer rather than written as a literal. If the switch
        ' failed under Resume Next, the stored name is whatever layer is still current.
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name '接收作用中的圖層名稱
        ' Runs idCount with Count_結構面積 while Z_結構 is the current layer.
        idAreaCountS() '結構面積

    End Sub

    '計算區域面積:建立計算圖層
    Public Sub idCountAreaW()
        On Error Resume Next

        '關閉所有圖層
        idCountLayerOff()

        '關閉所有數量統計工具列
        idCountToolBarOff()

        '顯示區域計算工具列表
        idToolBarZoneA()

        Dim layer As AcadLayer

        layer = ThisDrawing.Layers.Add("Z_施作")
        layer.color = 8
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name '接收作用中的圖層名稱
        idAreaCountW() '施作面積

        ' The message appears only after the count has run, and On Error Resume Next does not stop
        ' it.
        MsgBox("施作面積區域 包含：" & vbCrLf & "結構面積區域 與 現場施作的「固定傢俱、系統傢俱、樑柱壁面造型」。",
               MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "draleLia室內設計師")

    End Sub

    '計算區域面積:建立計算圖層
    Public Sub idCountAreaD()
        On Error Resume Next

        '關閉所有圖層
        idCountLayerOff()

        '關閉所有數量統計工具列
        idCountToolBarOff()

        '顯示區域計算工具列表
        idToolBarZoneA()

        Dim layer As AcadLayer

        layer = ThisDrawing.Layers.Add("Z_自定")
        layer.color = 8
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name '接收作用中的圖層名稱
        idAreaCountD() '自定面積

        ' Same notice pattern as the 施作 routine, shown after idAreaCountD returns.
        MsgBox("自定面積區域 包含：" & vbCrLf & "結構面積區域 與 自行加入「特定的區域面積」。",
               MsgBoxStyle.Information + MsgBoxStyle.OkOnly, "draleLia室內設計師")

    End Sub

    '統計物件數量-A01:結構牆柱
    Public Sub idCountA01()
        On Error Resume Next

        '關閉所有圖層
        idCountLayerOff()

        '關閉所有數量統計工具列
        idCountToolBarOff()

        '顯示工具列
        idToolBarObjectA()

        Dim layer As AcadLayer

        ' Each category routine uses idToolBarObjectA instead of idToolBarZoneA, and otherwise
        ' repeats the zone layer setup with its own layer name.
        layer = ThisDrawing.Layers.Add("Z_牆柱")
        layer.color = 8
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name '接收作用中的圖層名稱
        ' idCount runs twice per category routine. For A01 with Z_牆柱 current, the first run has
        ' idCountName set to Count_結構面積, here.
        idAreaCountS() '結構面積

        idCountName = "Count_結構牆柱"
        ' The second run uses the overwritten name, here Count_結構牆柱. idCountName therefore keeps
        ' the category name after the routine ends.
        idCount()

    End Sub

    '統計物件數量-A02:隔間牆
    Public Sub idCountA02()
        On Error Resume Next

        '關閉所有圖層
        idCountLayerOff()

        '關閉所有數量統計工具列
        idCountToolBarOff()

        '顯示工具列
        idToolBarObjectA()

        Dim layer As AcadLayer

        ' Z_隔間 is one of the names idCountInfoShow matches, so idCountShow later runs for this
        ' layer.
        layer = ThisDrawing.Layers.Add("Z_隔間")
        layer.color = 8
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name '接收作用中的圖層名稱
        idAreaCountS() '結構面積

        ' Same two-pass pattern as A01: structural area first, then Count_隔間牆.
        idCountName = "Count_隔間牆"
        idCount()

    End Sub

    '統計物件數量-A03:建築設施
    Public Sub idCountA03()
        On Error Resume Next

        '關閉所有圖層
        idCountLayerOff()

        '關閉所有數量統計工具列
        idCountToolBarOff()

        '顯示工具列
        idToolBarObjectA()

        Dim layer As AcadLayer

        ' The layer is named Z_設施, which idCountInfoShow also lists.
        layer = ThisDrawing.Layers.Add("Z_設施")
        layer.color = 8
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name '接收作用中的圖層名稱
        idAreaCountS() '結構面積

        ' The category count name here is Count_結構設施, taken as it stands.
        idCountName = "Count_結構設施"
        idCount()

    End Sub

    '統計物件數量-A04:電梯樓梯
    Public Sub idCountA04()
        On Error Resume Next

        '關閉所有圖層
        idCountLayerOff()

        '關閉所有數量統計工具列
        idCountToolBarOff()

        '顯示工具列
        idToolBarObjectA()

        Dim layer As AcadLayer

        ' Z_樓梯 becomes current and its name goes into idCountActiveLayer before either count runs.
        layer = ThisDrawing.Layers.Add("Z_樓梯")
        layer.color = 8
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name '接收作用中的圖層名稱
        idAreaCountS() '結構面積

        ' The second idCount pass for A04 uses Count_電梯樓梯.
        idCountName = "Count_電梯樓梯"
        idCount()

    End Sub

    '統計物件數量-A05:屋簷牆台
    Public Sub idCountA05()
        On Error Resume Next

        '關閉所有圖層
        idCountLayerOff()

        '關閉所有數量統計工具列
        idCountToolBarOff()

        '顯示工具列
        idToolBarObjectA()

        Dim layer As AcadLayer

        ' Z_牆台 is prepared and made current the same way as the other category layers.
        layer = ThisDrawing.Layers.Add("Z_牆台")
        layer.color = 8
        layer.Linetype = "CONTINUOUS"
        layer.LayerOn = True
        layer.Freeze = False
        ThisDrawing.ActiveLayer = layer
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name '接收作用中的圖層名稱
        idAreaCountS() '結構面積

        ' The last pass replaces the structural area name with Count_屋簷牆台, which is the value
        ' idCountName holds afterwards.
        idCountName = "Count_屋簷牆台"
        idCount()

    End Sub

End Module
