' Each public Sub below runs one counting pass for one drawing category by making a dedicated "Z_"
' layer current and then handing off to shared routines in idMainCount. Every category Sub follows
' the same fixed sequence. It runs the three reset calls, then creates or fetches its layer with
' Layers.Add and forces its properties. Next it makes that layer current and records its name in
' idCountActiveLayer. It then runs either idAreaCountS or idAreaCountCW, and finally stores a
' label in idCountName before calling idCount. idCountYZ breaks the pattern: it draws, runs
' idAreaCountYZ and shows results instead of setting idCountName. Because every Sub uses On Error
' Resume Next, a failing step is skipped and the later calls still run against whatever state
' remains.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainCount

    ''' <summary>
    ''' Reference pattern for the category Subs that follow. The layer is prepared and made current
    ''' before any counting call. idCountActiveLayer and idCountName are module-level state that the
    ''' later calls can read, so the assignment order here matters.
    ''' </summary>
    Sub idCountA06()
        '近一文Z_門扇AREA
        On Error Resume Next

        ' These three calls run before the target layer is created or made current, so any work
        ' they do happens while the previous active layer is still in effect.
        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountA06LayeriA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' The returned layer object has its properties overwritten on every run. A pre-existing
        ' layer of this name therefore ends up with color index 8, CONTINUOUS linetype, switched
        ' on and thawed, whatever its earlier state was.
        oCountA06LayeriA = ThisDrawing.Layers.Add("Z_門扇")
        oCountA06LayeriA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountA06LayeriA.Linetype = "CONTINUOUS"
        oCountA06LayeriA.LayerOn = True
        ' A frozen layer cannot be made current, so thaw it first.
        oCountA06LayeriA.Freeze = False
        ' This must come after the thaw above and before the area count, so idAreaCountS runs with
        ' Z_門扇 as the current layer.
        ThisDrawing.ActiveLayer = oCountA06LayeriA
        ' The name is read back from ThisDrawing rather than copied from the literal. If making
        ' the layer current failed and the error was skipped, idCountActiveLayer holds the layer
        ' that is actually current instead.
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' At this point idCountName still holds whatever value the previous category pass left in
        ' it, because the new label is assigned only after the area routine returns.
        idAreaCountS()

        '資料指定
        idCountName = "Count_門扇"
        ' idCount runs last, after both idCountActiveLayer and idCountName are set for this
        ' category. Moving the idCountName assignment below this call would run idCount with the
        ' previous category's label.
        idCount()

    End Sub

    Sub idCountA07()
        '建築部2Z_窗戶AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountA07LayeriB As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Layer name and count label are separate literals: Z_窗戶 here and Count_窗戶 below. Renaming
        ' one does not rename the other.
        oCountA07LayeriB = ThisDrawing.Layers.Add("Z_窗戶")
        oCountA07LayeriB.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountA07LayeriB.Linetype = "CONTINUOUS"
        oCountA07LayeriB.LayerOn = True
        oCountA07LayeriB.Freeze = False
        ThisDrawing.ActiveLayer = oCountA07LayeriB
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' Like idCountA06, this pass uses idAreaCountS. Only the layer literal and the idCountName
        ' label distinguish it.
        idAreaCountS()

        '資料指定
        idCountName = "Count_窗戶"
        idCount()

    End Sub

    Sub idCountA08()
        '建築部3Z_樑柱AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountA08LayeriC As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' The count label for this layer, Count_樑柱造型, is longer than the layer suffix 樑柱, so the
        ' label cannot be rebuilt from the layer name.
        oCountA08LayeriC = ThisDrawing.Layers.Add("Z_樑柱")
        oCountA08LayeriC.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountA08LayeriC.Linetype = "CONTINUOUS"
        oCountA08LayeriC.LayerOn = True
        oCountA08LayeriC.Freeze = False
        ThisDrawing.ActiveLayer = oCountA08LayeriC
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        idAreaCountS()

        '資料指定
        idCountName = "Count_樑柱造型"
        ' Sequence check: Z_樑柱 is current, idCountActiveLayer = "Z_樑柱", idAreaCountS has run, and
        ' now idCountName = "Count_樑柱造型" for idCount.
        idCount()

    End Sub

    Sub idCountA09()
        '建築部5Z_壁面AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountA09LayeriD As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Same property forcing as the other passes. Color 8 and CONTINUOUS are applied even when
        ' Z_壁面 already exists.
        oCountA09LayeriD = ThisDrawing.Layers.Add("Z_壁面")
        oCountA09LayeriD.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountA09LayeriD.Linetype = "CONTINUOUS"
        oCountA09LayeriD.LayerOn = True
        oCountA09LayeriD.Freeze = False
        ThisDrawing.ActiveLayer = oCountA09LayeriD
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        idAreaCountS()

        '資料指定
        idCountName = "Count_壁面造型"
        idCount()

    End Sub

    Sub idCountA10()
        '傢俱÷Z_固定AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        ' The variable name suffix LayeriE repeats in idCountA11. Each is a local of its own Sub,
        ' so the two do not share state.
        Dim oCountA10LayeriE As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountA10LayeriE = ThisDrawing.Layers.Add("Z_固定")
        oCountA10LayeriE.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountA10LayeriE.Linetype = "CONTINUOUS"
        oCountA10LayeriE.LayerOn = True
        oCountA10LayeriE.Freeze = False
        ThisDrawing.ActiveLayer = oCountA10LayeriE
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        idAreaCountS()

        '資料指定
        idCountName = "Count_固定傢俱"
        ' The label Count_固定傢俱 pairs with layer Z_固定. Keep the two literals in step when editing
        ' either.
        idCount()

    End Sub

    Sub idCountA11()
        '×傢俱5Z_系統AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountA11LayeriE As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' A separate layer, Z_系統, is created here even though the local variable name matches
        ' idCountA10's.
        oCountA11LayeriE = ThisDrawing.Layers.Add("Z_系統")
        oCountA11LayeriE.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountA11LayeriE.Linetype = "CONTINUOUS"
        oCountA11LayeriE.LayerOn = True
        oCountA11LayeriE.Freeze = False
        ThisDrawing.ActiveLayer = oCountA11LayeriE
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        idAreaCountS()

        '資料指定
        idCountName = "Count_系統傢俱"
        idCount()

    End Sub

    Sub idCountA12()
        '×傢俱6Z_活動AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        ' Identical flow to the preceding furniture passes; only the layer Z_活動 and label
        ' Count_活動傢俱 differ.
        Dim oCountA12LayeriF As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountA12LayeriF = ThisDrawing.Layers.Add("Z_活動")
        oCountA12LayeriF.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountA12LayeriF.Linetype = "CONTINUOUS"
        oCountA12LayeriF.LayerOn = True
        oCountA12LayeriF.Freeze = False
        ThisDrawing.ActiveLayer = oCountA12LayeriF
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        idAreaCountS()

        '資料指定
        idCountName = "Count_活動傢俱"
        idCount()

    End Sub

    Sub idCountA13()
        '×傢俱4Z_辦公AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountA13LayeriG As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountA13LayeriG = ThisDrawing.Layers.Add("Z_辦公")
        oCountA13LayeriG.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountA13LayeriG.Linetype = "CONTINUOUS"
        oCountA13LayeriG.LayerOn = True
        oCountA13LayeriG.Freeze = False
        ThisDrawing.ActiveLayer = oCountA13LayeriG
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' Runs with Z_辦公 current and idCountActiveLayer already set to that name.
        idAreaCountS()

        '資料指定
        idCountName = "Count_辦公傢俱"
        idCount()

    End Sub

    Sub idCountA14()
        'Z_飾品AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        ' LayeriH is reused in idCountA15. Both are procedure-local, and each Sub gets its own
        ' layer: Z_飾品 here, Z_裝飾 there.
        Dim oCountA14LayeriH As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountA14LayeriH = ThisDrawing.Layers.Add("Z_飾品")
        oCountA14LayeriH.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountA14LayeriH.Linetype = "CONTINUOUS"
        oCountA14LayeriH.LayerOn = True
        oCountA14LayeriH.Freeze = False
        ThisDrawing.ActiveLayer = oCountA14LayeriH
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        idAreaCountS()

        '資料指定
        idCountName = "Count_飾品器材"
        idCount()

    End Sub

    Sub idCountA15()
        'Z_裝飾AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountA15LayeriH As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountA15LayeriH = ThisDrawing.Layers.Add("Z_裝飾")
        oCountA15LayeriH.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountA15LayeriH.Linetype = "CONTINUOUS"
        oCountA15LayeriH.LayerOn = True
        oCountA15LayeriH.Freeze = False
        ThisDrawing.ActiveLayer = oCountA15LayeriH
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' Uses idAreaCountS as before. Z_裝飾 is current and its name is recorded before the call.
        idAreaCountS()

        '資料指定
        idCountName = "Count_裝飾圖案"
        idCount()

    End Sub

    Sub idCountA16()
        'Z_地坪AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountA16LayeriI As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountA16LayeriI = ThisDrawing.Layers.Add("Z_地坪")
        oCountA16LayeriI.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountA16LayeriI.Linetype = "CONTINUOUS"
        oCountA16LayeriI.LayerOn = True
        oCountA16LayeriI.Freeze = False
        ThisDrawing.ActiveLayer = oCountA16LayeriI
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' Last of the A-numbered passes. The flow is unchanged: area count on Z_地坪, then the label
        ' Count_地坪 for idCount.
        idAreaCountS()

        '資料指定
        idCountName = "Count_地坪"
        idCount()

    End Sub

    ''' <summary>
    ''' Differs from the A-numbered passes in the area routine: this pass calls idAreaCountCW
    ''' instead of idAreaCountS.
    ''' </summary>
    Sub idCountB()
        '天花配置Z_天花CW
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountBLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountBLayerA = ThisDrawing.Layers.Add("Z_天花")
        oCountBLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountBLayerA.Linetype = "CONTINUOUS"
        oCountBLayerA.LayerOn = True
        oCountBLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountBLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' idAreaCountCW is used by idCountB, idCountG, idCountJ and idCountK. Every other category
        ' Sub in this module except idCountYZ uses idAreaCountS, so switching a category means
        ' changing this call.
        idAreaCountCW()

        '資料指定
        idCountName = "Count_天花配置"
        idCount()

    End Sub

    Sub idCountE()
        '建築部5Z_衛浴AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountELayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountELayerA = ThisDrawing.Layers.Add("Z_衛浴")
        oCountELayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountELayerA.Linetype = "CONTINUOUS"
        oCountELayerA.LayerOn = True
        oCountELayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountELayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' Back to idAreaCountS for the Z_衛浴 pass.
        idAreaCountS()

        '資料指定
        idCountName = "Count_衛浴設備"
        idCount()

    End Sub

    Sub idCountF()
        '×傢業4Z_廚具AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountFLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountFLayerA = ThisDrawing.Layers.Add("Z_廚具")
        oCountFLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountFLayerA.Linetype = "CONTINUOUS"
        oCountFLayerA.LayerOn = True
        oCountFLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountFLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' Trace: Z_廚具 is made current, idCountActiveLayer = "Z_廚具", idAreaCountS runs, then
        ' idCountName = "Count_廚具設備" before idCount.
        idAreaCountS()

        '資料指定
        idCountName = "Count_廚具設備"
        idCount()

    End Sub

    Sub idCountG()
        '×機電1Z_燈具CW
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountGLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountGLayerA = ThisDrawing.Layers.Add("Z_燈具")
        oCountGLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountGLayerA.Linetype = "CONTINUOUS"
        oCountGLayerA.LayerOn = True
        oCountGLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountGLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' Second pass using idAreaCountCW, here with Z_燈具 current.
        idAreaCountCW()

        '資料指定
        idCountName = "Count_燈具設備"
        idCount()

    End Sub

    Sub idCountH()
        'Z_電力AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountHLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountHLayerA = ThisDrawing.Layers.Add("Z_電力")
        oCountHLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountHLayerA.Linetype = "CONTINUOUS"
        oCountHLayerA.LayerOn = True
        oCountHLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountHLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' idAreaCountS pass for Z_電力, followed by the label Count_電力設備.
        idAreaCountS()

        '資料指定
        idCountName = "Count_電力設備"
        idCount()

    End Sub

    Sub idCountI()
        'Z_給水AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountILayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountILayerA = ThisDrawing.Layers.Add("Z_給水")
        oCountILayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountILayerA.Linetype = "CONTINUOUS"
        oCountILayerA.LayerOn = True
        oCountILayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountILayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' idAreaCountS pass for Z_給水.
        idAreaCountS()

        '資料指定
        idCountName = "Count_給水設備"
        idCount()

    End Sub

    Sub idCountJ()
        'Z_空調CW
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountJLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountJLayerA = ThisDrawing.Layers.Add("Z_空調")
        oCountJLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountJLayerA.Linetype = "CONTINUOUS"
        oCountJLayerA.LayerOn = True
        oCountJLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountJLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' Trace: Z_空調 is current, idCountActiveLayer = "Z_空調", idAreaCountCW runs, then
        ' idCountName becomes "Count_空調設備" before idCount.
        idAreaCountCW()

        '資料指定
        idCountName = "Count_空調設備"
        idCount()

    End Sub

    Sub idCountK()
        'Z_消防CW
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountKLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' The inline notes on the next two lines apply equally to every other Sub here, which set
        ' the same color and linetype without comment.
        oCountKLayerA = ThisDrawing.Layers.Add("Z_消防")
        oCountKLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor) '增加變更顏色指令
        oCountKLayerA.Linetype = "CONTINUOUS" '增加設定線種類指令,設定為Continuous實線,避免與歷史所設定的Hidden(虛線)衝突
        oCountKLayerA.LayerOn = True
        oCountKLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountKLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' Fourth and last Sub in this module that uses idAreaCountCW.
        idAreaCountCW()

        '資料指定
        idCountName = "Count_消防設備"
        idCount()

    End Sub

    Sub idCountL()
        'Z_資訊AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountLLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountLLayerA = ThisDrawing.Layers.Add("Z_資訊")
        oCountLLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountLLayerA.Linetype = "CONTINUOUS"
        oCountLLayerA.LayerOn = True
        oCountLLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountLLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' idAreaCountS pass for Z_資訊 with the usual label-then-idCount ending.
        idAreaCountS()

        '資料指定
        idCountName = "Count_資訊設備"
        idCount()

    End Sub

    Sub idCountM()
        'Z_保全AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountMLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountMLayerA = ThisDrawing.Layers.Add("Z_保全")
        oCountMLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountMLayerA.Linetype = "CONTINUOUS"
        oCountMLayerA.LayerOn = True
        oCountMLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountMLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' idAreaCountS pass for Z_保全.
        idAreaCountS()

        '資料指定
        idCountName = "Count_保全設備"
        idCount()

    End Sub

    Sub idCountN()
        'Z_視聽AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountNLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountNLayerA = ThisDrawing.Layers.Add("Z_視聽")
        oCountNLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountNLayerA.Linetype = "CONTINUOUS"
        oCountNLayerA.LayerOn = True
        oCountNLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountNLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' idAreaCountS pass for Z_視聽.
        idAreaCountS()

        '資料指定
        idCountName = "Count_視聽設備"
        idCount()

    End Sub

    Sub idCountO()
        'Z_指標AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountOLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountOLayerA = ThisDrawing.Layers.Add("Z_指標")
        oCountOLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountOLayerA.Linetype = "CONTINUOUS"
        oCountOLayerA.LayerOn = True
        oCountOLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountOLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' idAreaCountS pass for Z_指標.
        idAreaCountS()

        '資料指定
        idCountName = "Count_指標設備"
        idCount()

    End Sub

    Sub idCountP()
        'Z_招牌AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountPLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountPLayerA = ThisDrawing.Layers.Add("Z_招牌")
        oCountPLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountPLayerA.Linetype = "CONTINUOUS"
        oCountPLayerA.LayerOn = True
        oCountPLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountPLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' idAreaCountS pass for Z_招牌.
        idAreaCountS()

        '資料指定
        idCountName = "Count_招牌設備"
        idCount()

    End Sub

    Sub idCountR()
        'Z_景觀AREA
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountRLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        oCountRLayerA = ThisDrawing.Layers.Add("Z_景觀")
        oCountRLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor)
        oCountRLayerA.Linetype = "CONTINUOUS"
        oCountRLayerA.LayerOn = True
        oCountRLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountRLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' idAreaCountS pass for Z_景觀, ending with the label Count_景觀設施.
        idAreaCountS()

        '資料指定
        idCountName = "Count_景觀設施"
        idCount()

    End Sub

    ''' <summary>
    ''' Unlike every category Sub above, this one never assigns idCountName and does not call
    ''' idCount. idCountName keeps whatever value the last category pass left, while
    ''' idCountActiveLayer is refreshed to Z_細部.
    ''' </summary>
    Sub idCountYZ()
        '總數
        On Error Resume Next

        idCountLayerOff()
        idCountToolBarOff()
        idToolBarObjectA()

        Dim oCountYZLayerA As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' The same color and linetype forcing as the category Subs is applied to layer Z_細部, which
        ' none of them use.
        oCountYZLayerA = ThisDrawing.Layers.Add("Z_細部")
        oCountYZLayerA.color = CType(8, Autodesk.AutoCAD.Interop.Common.AcColor) '增加變更顏色指令
        oCountYZLayerA.Linetype = "CONTINUOUS" '增加設定線種類指令,設定為Continuous實線,避免與歷史所設定的Hidden(虛線)衝突
        oCountYZLayerA.LayerOn = True
        oCountYZLayerA.Freeze = False
        ThisDrawing.ActiveLayer = oCountYZLayerA
        idCountActiveLayer = ThisDrawing.ActiveLayer.Name
        ' idCountDrawA runs only in this Sub, after Z_細部 is made current and before idAreaCountYZ.
        ' idCountShow is called afterwards in place of idCount.
        idCountDrawA()
        ' idAreaCountYZ is used only here, not idAreaCountS or idAreaCountCW.
        idAreaCountYZ()

        '資料指定
        idCountShow()

    End Sub

End Module
