' Runs the area, quantity or length calculation for the layer named in the shared
' idCountActiveLayer, either as idCalcAreaOn or as idCalcAreaOff. In idCalcAreaOn the three
' summary layers Z_面積, Z_數量 and Z_長度 go straight to idDrawManager and idCountShow. Any other layer
' first goes through idCountLayerOff and then to a per-layer pair of an idAreaCount routine and a
' display routine. idCalcAreaOff always calls idCountLayerOff, then stores a report name in the
' shared idCountName before calling idCount or idCountShow. Both then clear idAreaRegionSOff,
' idAreaRegionWOff, idAreaRegionDOff and idCountDrawBRef, though idCalcAreaOn does so only on its
' non-summary path.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Microsoft.VisualBasic.ApplicationServices

Partial Module idMainCount

    Sub idCalcAreaOn() '第60行動作
        ' With this handler, an error raised inside any called routine resumes at the next
        ' statement here, so a failed calculation still lets the display call and the flag reset
        ' below run.
        On Error Resume Next

        ' All three summary branches are identical, idDrawManager before idCountShow, and this
        ' path neither calls idCountLayerOff nor clears the flags.
        If idCountActiveLayer = "Z_面積" Then
            '圖層管理員
            idDrawManager()

            Call idCountShow() '計算面積
        ElseIf idCountActiveLayer = "Z_數量" Then
            '圖層管理員
            idDrawManager()

            Call idCountShow() '計算數量
        ElseIf idCountActiveLayer = "Z_長度" Then
            '圖層管理員
            idDrawManager()

            Call idCountShow() '計算長度
        Else
            '關閉圖層
            idCountLayerOff()

            ' Layers here have already been through idCountLayerOff, including names no case
            ' matches. Most cases pair idAreaCountS with a display routine, Z_施作 uses
            ' idAreaCountW, and Z_結構 and Z_自定 have no display call.
            Select Case idCountActiveLayer
                Case "Z_結構" '營建
                    Call idAreaCountS()
                Case "Z_施作"
                    Call idAreaCountW()
                Case "Z_自定"
                    Call idAreaCountS()
                '細部設計-----------------------------------------------------------------------------------
                Case "Z_牆柱" '營建
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA01()
                Case "Z_隔間"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA02()
                Case "Z_設施"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA03()
                Case "Z_樓梯"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA04()
                Case "Z_牆台"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA05()
                Case "Z_門扇"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA06()
                Case "Z_窗戶"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA07()
                Case "Z_樑柱"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA08()
                Case "Z_壁面"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA09()
                Case "Z_固定"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA10()
                Case "Z_系統"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA11()
                Case "Z_活動"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA12()
                Case "Z_辦公"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA13()
                Case "Z_飾品"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA14()
                Case "Z_裝飾"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA15()
                Case "Z_地坪"
                    Call idAreaCountS()
                    '顯示計算面積
                    Call idCountA16()
                ' Z_天花, Z_燈具, Z_空調 and Z_消防 are the only cases that use idAreaCountCW instead of
                ' idAreaCountS before their display routine.
                Case "Z_天花"
                    Call idAreaCountCW()
                    Call idCountB()
                Case "Z_衛浴"
                    Call idAreaCountS()
                    Call idCountE()
                Case "Z_廚具"
                    Call idAreaCountS()
                    Call idCountF()
                Case "Z_燈具"
                    Call idAreaCountCW()
                    Call idCountG()
                Case "Z_電力"
                    Call idAreaCountS()
                    Call idCountH()
                Case "Z_給水"
                    Call idAreaCountS()
                    Call idCountI()
                Case "Z_空調"
                    Call idAreaCountCW()
                    Call idCountJ()
                Case "Z_消防"
                    Call idAreaCountCW()
                    Call idCountK()
                Case "Z_資訊"
                    Call idAreaCountS()
                    Call idCountL()
                Case "Z_保全"
                    Call idAreaCountS()
                    Call idCountM()
                Case "Z_視聽"
                    Call idAreaCountS()
                    Call idCountN()
                Case "Z_指標"
                    Call idAreaCountS()
                    Call idCountO()
                Case "Z_招牌"
                    Call idAreaCountS()
                    Call idCountP()
                Case "Z_景觀"
                    Call idAreaCountS()
                    Call idCountR()
                ' This is the only case that calls idCountDrawA before its count routine; every
                ' other listed case counts first and then displays.
                Case "Z_細部"
                    Call idCountDrawA() '繪圖
                    Call idAreaCountYZ()
                ' Any name not listed, an empty string included, gets only idCountDrawA, with no
                ' area count and no display routine.
                Case Else
                    Call idCountDrawA() '繪圖
            End Select

            ' Runs after the dispatch, so any of these flags set by the routines above is False
            ' again before the next call.
            idAreaRegionSOff = False
            idAreaRegionWOff = False
            idAreaRegionDOff = False
            idCountDrawBRef = False
        End If
    End Sub
    ''' <summary>
    ''' Instead of calculating regions, each case labels the result through idCountName and hands
    ''' over to idCount or idCountShow. Unlike idCalcAreaOn, idCountLayerOff runs here for the
    ''' summary layers too, and the flags are cleared for every layer.
    ''' </summary>
    Sub idCalcAreaOff() '第60行動作
        On Error Resume Next
        '關閉圖層
        idCountLayerOff()

        ' Each case assigns idCountName before its call, so the called routine finds the new label
        ' in the shared field. Labels do not always repeat the layer name, for example Z_隔間 gives
        ' Count_隔間牆.
        Select Case idCountActiveLayer
            ' Only the three area layers Z_結構, Z_施作 and Z_自定 go to idCountShow; the detail-design
            ' layers below all go to idCount.
            Case "Z_結構" '營建
                idCountName = "Count_結構面積"
                Call idCountShow() '計算面積
            Case "Z_施作"
                idCountName = "Count_施作面積"
                Call idCountShow() '計算面積
            Case "Z_自定"
                idCountName = "Count_自定面積"
                Call idCountShow() '計算面積
            '細部設計-----------------------------------------------------------------------------------
            Case "Z_牆柱" '營建
                idCountName = "Count_結構牆柱"
                Call idCount() '計算數量
            Case "Z_隔間"
                idCountName = "Count_隔間牆"
                Call idCount() '計算數量
            Case "Z_設施"
                idCountName = "Count_結構設施"
                Call idCount() '計算數量
            Case "Z_樓梯"
                idCountName = "Count_電梯樓梯"
                Call idCount() '計算數量
            Case "Z_牆台"
                idCountName = "Count_屋簷牆台"
                Call idCount() '計算數量
            Case "Z_門扇"
                idCountName = "Count_門扇"
                Call idCount() '計算數量
            Case "Z_窗戶"
                idCountName = "Count_窗戶"
                Call idCount() '計算數量
            Case "Z_樑柱"
                idCountName = "Count_樑柱造型"
                Call idCount() '計算數量
            Case "Z_壁面"
                idCountName = "Count_壁面造型"
                Call idCount() '計算數量
            Case "Z_固定"
                idCountName = "Count_固定傢俱"
                Call idCount() '計算數量
            Case "Z_系統"
                idCountName = "Count_系統傢俱"
                Call idCount() '計算數量
            Case "Z_活動"
                idCountName = "Count_活動傢俱"
                Call idCount() '計算數量
            Case "Z_辦公"
                idCountName = "Count_辦公傢俱"
                Call idCount() '計算數量
            Case "Z_飾品"
                idCountName = "Count_飾品器材"
                Call idCount() '計算數量
            Case "Z_裝飾"
                idCountName = "Count_裝飾圖案"
                Call idCount() '計算數量
            Case "Z_地坪"
                idCountName = "Count_地坪"
                Call idCount() '計算數量
            Case "Z_天花"
                idCountName = "Count_天花配置"
                Call idCount() '計算數量
            Case "Z_衛浴"
                idCountName = "Count_衛浴設備"
                Call idCount() '計算數量
            Case "Z_廚具"
                idCountName = "Count_廚具設備"
                Call idCount() '計算數量
            Case "Z_燈具"
                idCountName = "Count_燈具設備"
                Call idCount() '計算數量
            Case "Z_電力"
                idCountName = "Count_電力設備"
                Call idCount() '計算數量
            Case "Z_給水"
                idCountName = "Count_給水設備"
                Call idCount() '計算數量
            Case "Z_空調"
                idCountName = "Count_空調設備"
                Call idCount() '計算數量
            Case "Z_消防"
                idCountName = "Count_消防設備"
                Call idCount() '計算數量
            Case "Z_資訊"
                idCountName = "Count_資訊設備"
                Call idCount() '計算數量
            Case "Z_保全"
                idCountName = "Count_保全設備"
                Call idCount() '計算數量
            Case "Z_視聽"
                idCountName = "Count_視聽設備"
                Call idCount() '計算數量
            Case "Z_指標"
                idCountName = "Count_指標設備"
                Call idCount() '計算數量
            Case "Z_招牌"
                idCountName = "Count_招牌設備"
                Call idCount() '計算數量
            Case "Z_景觀"
                idCountName = "Count_景觀設施"
                Call idCount() '計算數量
            Case "Z_細部"
                idCountName = "Count_立面大樣"
                Call idCount() '計算數量
            ' The summary layers do not assign idCountName, so idCountShow runs with whatever
            ' label the last call stored, for example Count_門扇 after a Z_門扇 run.
            Case "Z_面積"
                Call idCountShow() '計算面積
            Case "Z_數量"
                Call idCountShow() '計算數量
            Case "Z_長度"
                Call idCountShow() '計算長度
        End Select

        ' A layer that matches no case still gets idCountLayerOff and this reset, but no count,
        ' and the reset also runs after an error in the call above.
        idAreaRegionSOff = False
        idAreaRegionWOff = False
        idAreaRegionDOff = False
        idCountDrawBRef = False
    End Sub
End Module
