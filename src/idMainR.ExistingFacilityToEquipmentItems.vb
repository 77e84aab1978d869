' Prepares the current drawing for placing one category of existing landscape content. Each public
' sub first calls idDrawRShow, then adds or reuses a red, continuous-linetype layer named R_原 plus
' the category, switches it on, thaws it and makes it current. When idDrawRDC is True, it then
' opens DesignCenter at the matching library drawing. The subs keep no state of their own; they
' read the module-level ThisDrawing and idDrawRDC, and differ only in the category text in the
' layer name and library path. Order matters: the layer must be thawed before it becomes current,
' and the DesignCenter command comes after the switch so that blocks inserted from it land on the
' new layer.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common

Partial Module idMainR
    'R設施資料區-----------------------------------------------------
    Public Sub idDraw0R17()
        ' If Layers.Add fails, NewLayer stays Nothing and every property set below also fails
        ' silently, so the sub can end with the current layer unchanged and no message shown.
        On Error Resume Next   'Trap an error; program continues at next statement on error
        ' idDrawRShow runs before any layer work, so whatever it changes is already in place when
        ' the new layer becomes current.
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' Layers.Add hands back the existing layer when the name is already in the table, so
        ' repeated calls reuse one layer rather than creating duplicates.
        NewLayer = ThisDrawing.Layers.Add("R_原設施")
        ' Color and linetype are re-applied on every call, overwriting any change a user made to
        ' this layer since it was first created.
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        ' Thawing must come before the ActiveLayer assignment, because AutoCAD will not make a
        ' frozen layer current; with errors ignored, that assignment would simply be skipped.
        NewLayer.Freeze = False
        ' Objects drawn or inserted from here on go onto this layer until another layer is made
        ' current.
        ThisDrawing.ActiveLayer = NewLayer
        ' Each vbCr acts as Enter: the first runs _adcenter, the second runs _adcnavigate, and the
        ' third submits the path, which points past the library drawing into its 圖塊 node. For this
        ' sub the path ends in R_設施.dwg\圖塊.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_設施.dwg\圖塊" & vbCr)
    End Sub

    'R建物資料區-----------------------------------------------------
    Public Sub idDraw0R18()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The layer name and the library file differ by the 原 character: this sub makes layer
        ' R_原建物 but browses R_建物.dwg, so renaming one does not rename the other.
        NewLayer = ThisDrawing.Layers.Add("R_原建物")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ' The layer becomes current before the DesignCenter command is sent, so blocks inserted
        ' afterwards land on R_原建物.
        ThisDrawing.ActiveLayer = NewLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_建物.dwg\圖塊" & vbCr)
    End Sub

    'R花卉資料區-----------------------------------------------------
    Public Sub idDraw0R19()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' Repeated calls reuse R_原花卉 instead of failing, because Add returns the layer that
        ' already has this name.
        NewLayer = ThisDrawing.Layers.Add("R_原花卉")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' When idDrawRDC is False, the sub ends right after the layer switch and no DesignCenter
        ' palette is opened.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_花卉.dwg\圖塊" & vbCr)
    End Sub

    'R樹木資料區-----------------------------------------------------
    Public Sub idDraw0R20()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' Only the category text changes between these subs. A new category needs both a new layer
        ' name here and a matching drawing in the same library folder.
        NewLayer = ThisDrawing.Layers.Add("R_原樹木")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        ' Thawing here keeps the ActiveLayer assignment that follows from failing on a frozen
        ' R_原樹木.
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_樹木.dwg\圖塊" & vbCr)
    End Sub

    'R涼亭資料區-----------------------------------------------------
    Public Sub idDraw0R21()
        ' Because of this trap, an error raised inside idDrawRShow does not stop the layer steps
        ' that follow.
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("R_原涼亭")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' The path is absolute, so navigation reaches R_涼亭.dwg only when the library folder exists
        ' at that location on drive C.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_涼亭.dwg\圖塊" & vbCr)
    End Sub

    'R石頭資料區-----------------------------------------------------
    Public Sub idDraw0R22()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("R_原石頭")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        ' Turning the layer on matters because a current layer that is off would hide whatever is
        ' drawn on it.
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_石頭.dwg\圖塊" & vbCr)
    End Sub

    'R假山資料區-----------------------------------------------------
    Public Sub idDraw0R23()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("R_原假山")
        ' Red is shared by every R_原 layer in this file, so existing items of all these categories
        ' display in the same color.
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' DesignCenter receives the path as typed text, so the drawing name R_假山.dwg must match
        ' the file on disk exactly.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_假山.dwg\圖塊" & vbCr)
    End Sub

    'R球場資料區-----------------------------------------------------
    Public Sub idDraw0R24()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' Reusing an existing R_原球場 layer also resets it to red and continuous, even if a user
        ' changed it.
        NewLayer = ThisDrawing.Layers.Add("R_原球場")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' If the navigate step fails, R_原球場 is already current, so the layer switch still takes
        ' effect.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_球場.dwg\圖塊" & vbCr)
    End Sub

    'R泳池資料區-----------------------------------------------------
    Public Sub idDraw0R25()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The layer name and the path are separate literals; changing the category in one place
        ' without the other leaves R_原泳池 unmatched with R_泳池.dwg.
        NewLayer = ThisDrawing.Layers.Add("R_原泳池")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' With idDrawRDC True, the text sent is _adcenter, Enter, _adcnavigate, Enter, the full
        ' path to R_泳池.dwg\圖塊, Enter.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_泳池.dwg\圖塊" & vbCr)
    End Sub

    'R橋樑資料區-----------------------------------------------------
    Public Sub idDraw0R26()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The same add, color, linetype, on, thaw and activate sequence as the other subs, applied
        ' to R_原橋樑.
        NewLayer = ThisDrawing.Layers.Add("R_原橋樑")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' SendCommand passes text to the command line rather than calling DesignCenter directly,
        ' so each vbCr stands in for the user pressing Enter.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_橋樑.dwg\圖塊" & vbCr)
    End Sub

    'R水池資料區-----------------------------------------------------
    Public Sub idDraw0R27()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' R_原水池 receives the same settings on every call, whether the layer is new or already
        ' present.
        NewLayer = ThisDrawing.Layers.Add("R_原水池")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        ' The thaw step runs even if the layer was never frozen; setting Freeze to False on a
        ' thawed layer has no further effect.
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_水池.dwg\圖塊" & vbCr)
    End Sub

    'R湖泊資料區-----------------------------------------------------
    Public Sub idDraw0R28()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The layer for lakes follows the same R_原 prefix used by every layer in this file.
        NewLayer = ThisDrawing.Layers.Add("R_原湖泊")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' Dropping any vbCr from this string would leave a command waiting for input instead of
        ' navigating to R_湖泊.dwg.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_湖泊.dwg\圖塊" & vbCr)
    End Sub

    'R河流資料區-----------------------------------------------------
    Public Sub idDraw0R29()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' R_原河流 is created or reused and then configured before it is made current.
        NewLayer = ThisDrawing.Layers.Add("R_原河流")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' The library drawing for this category is R_河流.dwg under the same folder as all the
        ' others.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_河流.dwg\圖塊" & vbCr)
    End Sub

    'R瀑布資料區-----------------------------------------------------
    Public Sub idDraw0R30()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The layer name R_原瀑布 is distinct from every other layer added in this file, so each
        ' category keeps its own layer.
        NewLayer = ThisDrawing.Layers.Add("R_原瀑布")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' Navigation targets the block node inside R_瀑布.dwg rather than the drawing file itself.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_瀑布.dwg\圖塊" & vbCr)
    End Sub

    'R人物資料區-----------------------------------------------------
    Public Sub idDraw0R31()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' As in the other subs, a failed Add leaves NewLayer as Nothing and the steps below do
        ' nothing.
        NewLayer = ThisDrawing.Layers.Add("R_原人物")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' Opening DesignCenter happens only after R_原人物 is current, so people blocks inserted from
        ' it go onto that layer.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_人物.dwg\圖塊" & vbCr)
    End Sub

    'R動物資料區-----------------------------------------------------
    Public Sub idDraw0R32()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' R_原動物 is set to red and continuous regardless of its previous settings.
        NewLayer = ThisDrawing.Layers.Add("R_原動物")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' The path ends in R_動物.dwg\圖塊, matching the category in the layer name without the 原
        ' character.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_動物.dwg\圖塊" & vbCr)
    End Sub

    'R汽車資料區-----------------------------------------------------
    Public Sub idDraw0R33()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The layer name R_原汽車 and the folder path are hard-coded; no argument changes them.
        NewLayer = ThisDrawing.Layers.Add("R_原汽車")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' This command runs only when idDrawRDC is True at the moment of the call.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_汽車.dwg\圖塊" & vbCr)
    End Sub

    'R標誌資料區-----------------------------------------------------
    Public Sub idDraw0R34()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' R_原標誌 is turned on and thawed so it can be made current and its contents stay visible.
        NewLayer = ThisDrawing.Layers.Add("R_原標誌")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' The library drawing is R_標誌.dwg inside the shared library folder.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_標誌.dwg\圖塊" & vbCr)
    End Sub

    'R圖案資料區-----------------------------------------------------
    Public Sub idDraw0R35()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The category text here is 圖案, giving layer R_原圖案.
        NewLayer = ThisDrawing.Layers.Add("R_原圖案")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' Navigation ends at the 圖塊 node of R_圖案.dwg.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_圖案.dwg\圖塊" & vbCr)
    End Sub

    'R飾品資料區-----------------------------------------------------
    Public Sub idDraw0R36()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' R_原飾品 follows the same setup as every other category layer in this file.
        NewLayer = ThisDrawing.Layers.Add("R_原飾品")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' The DesignCenter path for this category points to R_飾品.dwg.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_飾品.dwg\圖塊" & vbCr)
    End Sub

    'R器材資料區-----------------------------------------------------
    Public Sub idDraw0R37()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' Reusing R_原器材 re-applies the color and linetype each time this sub runs.
        NewLayer = ThisDrawing.Layers.Add("R_原器材")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' The navigate target is R_器材.dwg\圖塊 in the same library folder.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_器材.dwg\圖塊" & vbCr)
    End Sub

    'R電器資料區-----------------------------------------------------
    Public Sub idDraw0R38()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The layer for this category is R_原電器.
        NewLayer = ThisDrawing.Layers.Add("R_原電器")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' The path is built from the same literal prefix as the others, with R_電器.dwg as the
        ' drawing name.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_電器.dwg\圖塊" & vbCr)
    End Sub

    'R雜項資料區-----------------------------------------------------
    Public Sub idDraw0R39()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' R_原雜項 collects the remaining category items under the same red, continuous settings.
        NewLayer = ThisDrawing.Layers.Add("R_原雜項")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' DesignCenter opens at R_雜項.dwg\圖塊 when idDrawRDC is True.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_雜項.dwg\圖塊" & vbCr)
    End Sub

    '景觀衛浴設備資料區-----------------------------------------------------
    Public Sub idDraw0R40()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The longer category names from here on still follow the R_原 prefix: this layer is
        ' R_原景觀衛浴設備.
        NewLayer = ThisDrawing.Layers.Add("R_原景觀衛浴設備")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' The file name keeps the full category text, R_景觀衛浴設備.dwg, without the 原 character.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀衛浴設備.dwg\圖塊" & vbCr)
    End Sub

    '景觀廚具設備資料區-----------------------------------------------------
    Public Sub idDraw0R41()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The layer for this category is R_原景觀廚具設備.
        NewLayer = ThisDrawing.Layers.Add("R_原景觀廚具設備")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' Navigation targets R_景觀廚具設備.dwg\圖塊.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀廚具設備.dwg\圖塊" & vbCr)
    End Sub

    '景觀燈具設備資料區-----------------------------------------------------
    Public Sub idDraw0R42()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The same setup as the other categories, applied to R_原景觀燈具設備.
        NewLayer = ThisDrawing.Layers.Add("R_原景觀燈具設備")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' The path ends in R_景觀燈具設備.dwg\圖塊.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀燈具設備.dwg\圖塊" & vbCr)
    End Sub

    '景觀電力設備資料區-----------------------------------------------------
    Public Sub idDraw0R43()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The layer for this category is R_原景觀電力設備.
        NewLayer = ThisDrawing.Layers.Add("R_原景觀電力設備")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' DesignCenter opens at R_景觀電力設備.dwg when idDrawRDC is True.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀電力設備.dwg\圖塊" & vbCr)
    End Sub

    '景觀給水設備資料區-----------------------------------------------------
    Public Sub idDraw0R44()
        On Error Resume Next   'Trap an error; program continues at next statement on error
        idDrawRShow()
        Dim NewLayer As AcadLayer
        ' The last category in this file uses layer R_原景觀給水設備 with the same red, continuous, on
        ' and thawed settings.
        NewLayer = ThisDrawing.Layers.Add("R_原景觀給水設備")
        NewLayer.color = AcColor.acRed
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer
        ' The path ends in R_景觀給水設備.dwg\圖塊, matching the layer name without the 原 character.
        If idDrawRDC Then ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\R_景觀給水設備.dwg\圖塊" & vbCr)
    End Sub
End Module
