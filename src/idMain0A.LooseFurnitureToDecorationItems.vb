Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMain0A

    ''' <summary>
    ''' Sofa command. Every command from here through idDraw0A96 follows the same order: show call,
    ''' group call, layer setup, then the optional library navigation. A new command should keep
    ''' that order.
    ''' </summary>
    Public Sub idDraw0A70()

        ' A failing step is skipped rather than stopping the command. If Layers.Add fails,
        ' NewLayer stays Nothing and every later layer line silently does nothing.
        On Error Resume Next
        ' idDraw0AShow switches to model space, turns every layer off, makes layer 0 current and
        ' then restyles layers from two settings files, so it has to run before the layer lines
        ' below or it would undo them.
        idDraw0AShow()

        ' The group call runs after that reset, when layers are already switched off and layer 0
        ' is current, and before this command's own layer becomes current.
        idDrawGroup.idDrawGroupQA()

        ' NewLayer refers to the layer object held by the drawing's Layers collection, so setting
        ' its properties changes that layer in the drawing itself.
        Dim NewLayer As AcadLayer
        ' Layers.Add returns the existing layer when the name is already present, so running the
        ' command twice reuses the layer instead of failing. The layer name carries 原 after the
        ' prefix while the library file below does not; keep both names in step when adding a
        ' command.
        NewLayer = ThisDrawing.Layers.Add("Q_原沙發")
        ' Color index 1 is red. Because it is applied after Add, an existing layer that was
        ' recolored is also forced back to red.
        NewLayer.color = 1
        ' CONTINUOUS is present in every drawing, so this assignment does not depend on loading a
        ' linetype first.
        NewLayer.Linetype = "CONTINUOUS"
        ' A layer that is switched off could still become current, but whatever is drawn next
        ' would not show.
        NewLayer.LayerOn = True
        ' AutoCAD does not let a frozen layer become current, so the layer is thawed before the
        ' ActiveLayer assignment. Otherwise that assignment fails silently and layer 0, which
        ' idDraw0AShow made current, stays current.
        NewLayer.Freeze = False
        ' The layer is made current last, so symbols inserted next land on it with the settings
        ' just applied.
        ThisDrawing.ActiveLayer = NewLayer

        ' The layer setup above runs whether or not the design center opens, so the layer is
        ' already current before any block is taken from the library.
        If idDraw0ADC = True Then
            ' The leading underscores keep the command names valid in localized AutoCAD, and each
            ' vbCr acts as Enter. The trailing \圖塊 after the .dwg opens that file's block list.
            ' SendCommand only queues this input, so it runs after the macro has returned. The
            ' library folder is a fixed path on C:, and a library stored anywhere else is not
            ' reached.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_沙發.dwg\圖塊" & vbCr)
        End If

    End Sub

    ''' <summary>
    ''' Table-and-chair command. It repeats idDraw0A70 step for step; only the layer Q_原桌椅組 and the
    ''' library file Q_桌椅組.dwg differ.
    ''' </summary>
    Public Sub idDraw0A71()

        ' idDraw0AShow has its own On Error Resume Next, so this handler covers only the steps in
        ' this Sub. Even when idDraw0AShow returns early on a bad settings row, the layer setup
        ' here still runs.
        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQA()

        Dim NewLayer As AcadLayer
        ' During idDraw0AShow a settings row is matched as "*" plus its name. A row named 桌椅組
        ' becomes *桌椅組, matches Q_原桌椅組 and sets its colour, linetype and visibility, and the next
        ' three lines then replace all three.
        NewLayer = ThisDrawing.Layers.Add("Q_原桌椅組")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ' Until this line layer 0 is current, because idDraw0AShow makes it current before it
        ' reads the settings files.
        ThisDrawing.ActiveLayer = NewLayer

        ' idDraw0ADC is compared with True here, while the wall commands test it directly; for a
        ' Boolean value both forms take the same branch.
        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_桌椅組.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A72()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQA()

        Dim NewLayer As AcadLayer
        ' Bed command. A settings row named 床組 matches only this layer, since no other layer name
        ' in this file ends with 床組.
        NewLayer = ThisDrawing.Layers.Add("Q_原床組")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_床組.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A73()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQA()

        Dim NewLayer As AcadLayer
        ' A settings row named 櫃 becomes *櫃 and matches both Q_原櫥櫃 here and Q_原資料櫃 from
        ' idDraw0A82, so one row styles both cabinet layers.
        NewLayer = ThisDrawing.Layers.Add("Q_原櫥櫃")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_櫥櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A74()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQA()

        Dim NewLayer As AcadLayer
        ' A row named 屏風 does not match Q_原活動隔屏 from idDraw0A85, and a row named 隔屏 does not match
        ' Q_原屏風, because each pattern only matches names that end with its text.
        NewLayer = ThisDrawing.Layers.Add("Q_原屏風")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_屏風.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A75()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQA()

        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("Q_原鏡子")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ' When idDraw0ADC is False, the command ends here with Q_原鏡子 current and nothing else
            ' opened.
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_鏡子.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A76()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQA()

        Dim NewLayer As AcadLayer
        ' A settings row named 活動 would not match this layer, because *活動 needs the name to end in
        ' 活動 and Q_原活動層板 ends in 層板.
        NewLayer = ThisDrawing.Layers.Add("Q_原活動層板")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_活動層板.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A77()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQA()

        Dim NewLayer As AcadLayer
        ' A settings row named 傢俱 becomes *傢俱 and matches Q_原戶外傢俱, Q_原活動傢俱 and Q_原辦公傢俱 alike. A
        ' row named 戶外傢俱 matches only this layer.
        NewLayer = ThisDrawing.Layers.Add("Q_原戶外傢俱")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_戶外傢俱.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A78()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQA()

        Dim NewLayer As AcadLayer
        ' If rows for both 傢俱 and 活動傢俱 exist, the row read last decides how this layer looks,
        ' because each matching row overwrites the one before it and the second settings file is
        ' read after the first.
        NewLayer = ThisDrawing.Layers.Add("Q_原活動傢俱")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_活動傢俱.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A79()

        On Error Resume Next
        idDraw0AShow()

        ' The group call is chosen by range: idDrawGroupQA for 70 to 78, idDrawGroupQO for 79 to
        ' 86, idDrawGroupQM for 87 to 92 and idDrawGroupArt for 93 to 96. A new command should use
        ' the group of its neighbours.
        idDrawGroup.idDrawGroupQO()

        Dim NewLayer As AcadLayer
        ' Q_原會議桌 and Q_原辦公桌 both end with 桌, so a row named 桌 styles both. It does not reach
        ' Q_原桌椅組, whose name ends with 椅組.
        NewLayer = ThisDrawing.Layers.Add("Q_原會議桌")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_會議桌.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A80()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQO()

        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("Q_原辦公桌")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_辦公桌.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A81()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQO()

        Dim NewLayer As AcadLayer
        ' Q_原辦公椅 ends in 椅 while Q_原桌椅組 ends in 椅組, so a row named 椅 matches this office chair
        ' layer but not the table-and-chair layer.
        NewLayer = ThisDrawing.Layers.Add("Q_原辦公椅")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_辦公椅.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A82()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQO()

        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("Q_原資料櫃")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_資料櫃.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A83()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQO()

        Dim NewLayer As AcadLayer
        ' A settings row named 設備 matches both Q_原辦公設備 here and Q_原電腦設備 from idDraw0A84.
        NewLayer = ThisDrawing.Layers.Add("Q_原辦公設備")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_辦公設備.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A84()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQO()

        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("Q_原電腦設備")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_電腦設備.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A85()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQO()

        Dim NewLayer As AcadLayer
        ' The partition layer is styled independently of Q_原屏風, because the two names share no
        ' ending.
        NewLayer = ThisDrawing.Layers.Add("Q_原活動隔屏")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_活動隔屏.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A86()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQO()

        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("Q_原辦公傢俱")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_辦公傢俱.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A87()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQM()

        Dim NewLayer As AcadLayer
        ' Q_原飾品 and Q_原藝品 from idDraw0A88 both end with 品, so a row named 品 styles both layers at
        ' once.
        NewLayer = ThisDrawing.Layers.Add("Q_原飾品")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_飾品.dwg\圖塊" & vbCr)
        End If


    End Sub

    Public Sub idDraw0A88()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQM()

        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("Q_原藝品")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_藝品.dwg\圖塊" & vbCr)
        End If


    End Sub

    Public Sub idDraw0A89()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQM()

        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("Q_原字畫")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_字畫.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A90()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQM()

        Dim NewLayer As AcadLayer
        ' A row named 器 matches Q_原電器 from idDraw0A91 but not Q_原器材, because this name ends with
        ' 材.
        NewLayer = ThisDrawing.Layers.Add("Q_原器材")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_器材.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A91()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQM()

        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("Q_原電器")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_電器.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A92()

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupQM()

        Dim NewLayer As AcadLayer
        ' This is the last command that uses idDrawGroupQM; the next four use the A_ prefix.
        NewLayer = ThisDrawing.Layers.Add("Q_原雜項")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\Q_雜項.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A93()    'FLOWER

        On Error Resume Next
        idDraw0AShow()

        ' Landscape symbols use idDrawGroupArt, and both the layer and the library file take the
        ' A_ prefix instead of Q_.
        idDrawGroup.idDrawGroupArt()

        Dim NewLayer As AcadLayer
        ' The A_ prefix does not affect how the settings file matches. A row named 花卉 becomes *花卉
        ' and matches A_原花卉 in the same way it would match a Q_ layer.
        NewLayer = ThisDrawing.Layers.Add("A_原花卉")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_花卉.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A94()    'TREE

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupArt()

        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("A_原樹木")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_樹木.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A95()    'PERSON

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupArt()

        Dim NewLayer As AcadLayer
        ' A_原人物 and A_原動物 from idDraw0A96 both end with 物, so a row named 物 matches both.
        NewLayer = ThisDrawing.Layers.Add("A_原人物")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_人物.dwg\圖塊" & vbCr)
        End If

    End Sub

    Public Sub idDraw0A96()    'ANIMAL

        On Error Resume Next
        idDraw0AShow()

        idDrawGroup.idDrawGroupArt()

        Dim NewLayer As AcadLayer
        NewLayer = ThisDrawing.Layers.Add("A_原動物")
        NewLayer.color = 1
        NewLayer.Linetype = "CONTINUOUS"
        NewLayer.LayerOn = True
        NewLayer.Freeze = False
        ' As in every command here, the layer set current stays current after the Sub ends, so
        ' anything drawn next lands on A_原動物 until the current layer is changed again.
        ThisDrawing.ActiveLayer = NewLayer

        If idDraw0ADC = True Then
            ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\平面圖庫\A_動物.dwg\圖塊" & vbCr)
        End If

    End Sub

End Module
