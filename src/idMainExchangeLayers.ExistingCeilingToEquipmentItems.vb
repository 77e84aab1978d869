' Creates or reuses one AutoCAD layer per public Sub, puts it in a fixed state, and makes it the
' current layer so new entities go onto it. Each Sub switches to model space, gets the layer from
' Layers.Add, sets color index 12 and a linetype, turns it on, thaws it, and then assigns it to
' ActiveLayer. The Subs share no state and need no call order, so each one can run on its own.
' Only idXLayer0B23 does extra work: it makes sure the HIDDEN linetype is loaded before it assigns
' it. Option Strict Off allows the late-bound COM calls made through ThisDrawing.
Option Strict Off
Option Explicit On

Imports System
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Partial Module idMainExchangeLayers
    '
    ' *********************************************************************
    '  類別：interior 系統
    '  操作：系統 - 圖層設定
    '  單元：原有設備
    ' *********************************************************************
    '
    ' ---[拆除遮雨棚]
    Public Sub idXLayer0B4()           'idXLayer0B4
        ' Any failing call is skipped and the Sub goes on, so it never raises an error to its
        ' caller. If Layers.Add fails, idXLayer stays Nothing, every later property set fails
        ' quietly, and the current layer stays as it was.
        On Error Resume Next

        Dim idXLayer As AcadLayer
        ' The layer is made current while model space is active.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ' Layers.Add returns the existing layer when the name is already in the drawing, so
        ' calling this Sub again is harmless. The lines below then reset that layer's color,
        ' linetype and visibility, which overwrites any manual changes made since.
        idXLayer = ThisDrawing.Layers.Add("0_原遮雨棚")
        ' Color is an AutoCAD color index, not an RGB value. Every Sub in this module uses 12, so
        ' changing the standard means editing each copy.
        idXLayer.color = 12
        ' CONTINUOUS is always defined in a drawing, so it needs no loading first. Compare the
        ' HIDDEN case in idXLayer0B23.
        idXLayer.Linetype = "CONTINUOUS"            'Quotes
        idXLayer.LayerOn = True
        ' The layer is thawed before it is made current, because AutoCAD refuses to make a frozen
        ' layer current. If these steps were swapped, an existing frozen layer would not become
        ' current, and the error would be hidden by Resume Next.
        idXLayer.Freeze = False
        ' Example: a drawing has this layer frozen, with color 3 and linetype HIDDEN. After the
        ' Sub runs, it has color 12, linetype CONTINUOUS, is on, is thawed, and is the current
        ' layer.
        ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除造型天花]
    Public Sub idXLayer0B5()           'idXLayer0B5
        ' Same steps as idXLayer0B4. Only the layer name passed to Layers.Add differs, so a change
        ' to the shared settings has to be repeated in every Sub.
        On Error Resume Next

        Dim idXLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        idXLayer = ThisDrawing.Layers.Add("0_原造型天花")
        idXLayer.color = 12
        idXLayer.Linetype = "CONTINUOUS"            'Quotes
        idXLayer.LayerOn = True
        idXLayer.Freeze = False
        ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除暗架天花]
    Public Sub idXLayer0B6()           'idXLayer0B6
        On Error Resume Next

        Dim idXLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ' The layers from idXLayer0B4 through idXLayer0B14 all use the "0_" name prefix followed
        ' by 原.
        idXLayer = ThisDrawing.Layers.Add("0_原暗架天花")
        idXLayer.color = 12
        idXLayer.Linetype = "CONTINUOUS"            'Quotes
        idXLayer.LayerOn = True
        idXLayer.Freeze = False
        ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除明架天花]
    Public Sub idXLayer0B7()           'idXLayer0B7
        On Error Resume Next

        Dim idXLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        idXLayer = ThisDrawing.Layers.Add("0_原明架天花")
        idXLayer.color = 12
        idXLayer.Linetype = "CONTINUOUS"            'Quotes
        idXLayer.LayerOn = True
        idXLayer.Freeze = False
        ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除光溝天花]
    Public Sub idXLayer0B8()           'idXLayer0B8
        On Error Resume Next

        Dim idXLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        idXLayer = ThisDrawing.Layers.Add("0_原光溝天花")
        idXLayer.color = 12
        idXLayer.Linetype = "CONTINUOUS"            'Quotes
        idXLayer.LayerOn = True
        idXLayer.Freeze = False
        ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除包樑天花]
    Public Sub idXLayer0B9()           'idXLayer0B9
        On Error Resume Next

        Dim idXLayer As AcadLayer
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        idXLayer = ThisDrawing.Layers.Add("0_原包樑天花")
        idXLayer.color = 12
        idXLayer.Linetype = "CONTINUOUS"            'Quotes
        idXLayer.LayerOn = True
        idXLayer.Freeze = False
        ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除天花線板]
    Public Sub idXLayer0B10()           'idXLayer0B10
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       ' The layer name string is the only value that ties this Sub to what gets drawn on it.
       ' Renaming it creates a separate layer and leaves the old one in place.
       idXLayer = ThisDrawing.Layers.Add("0_原天花線板")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除天井窗]
    Public Sub idXLayer0B11()           'idXLayer0B11
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("0_原天井窗")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除窗帘盒]
    Public Sub idXLayer0B12()           'idXLayer0B12
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("0_原窗帘盒")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除維修孔]
    Public Sub idXLayer0B13()           'idXLayer0B13
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("0_原維修孔")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除門扇上框]
    Public Sub idXLayer0B14()           'idXLayer0B14
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       ' Last Sub in the "0_" prefixed run. The next Sub switches to the "B_原天花" prefix.
       idXLayer = ThisDrawing.Layers.Add("0_原門扇上框")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除衛浴設備]
    Public Sub idXLayer0B15()           'idXLayer0B15
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       ' From here the names use the "B_原天花" prefix. The settings stay identical to the "0_"
       ' group.
       idXLayer = ThisDrawing.Layers.Add("B_原天花衛浴設備")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除廚具設備]
    Public Sub idXLayer0B16()           'idXLayer0B16
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("B_原天花廚具設備")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除吊式燈]
    Public Sub idXLayer0B17()           'idXLayer0B17
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       ' idXLayer0B17 through idXLayer0B24 use the "G_原" prefix. All of them use CONTINUOUS except
       ' idXLayer0B23.
       idXLayer = ThisDrawing.Layers.Add("G_原吊式燈")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除嵌入燈]
    Public Sub idXLayer0B18()           'idXLayer0B18
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("G_原嵌入燈")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除吸頂燈]
    Public Sub idXLayer0B19()           'idXLayer0B19
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("G_原吸頂燈")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除軌道燈]
    Public Sub idXLayer0B20()           'idXLayer0B20
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("G_原軌道燈")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除OA燈]
    Public Sub idXLayer0B21()           'idXLayer0B21
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       ' The name mixes Latin letters with Chinese. Layers.Add takes it as given, so the exact
       ' spelling must match the existing layer for that layer to be reused.
       idXLayer = ThisDrawing.Layers.Add("G_原OA燈")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除吊扇燈]
    Public Sub idXLayer0B22()           'idXLayer0B22
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("G_原吊扇燈")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除隱藏天燈]
    Public Sub idXLayer0B23()           'idXLayer0B23
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ' LPP indexes the drawing's Linetypes collection. SS stays empty unless a linetype named
       ' exactly "HIDDEN" is found.
       Dim LPP As Integer
       Dim SS As String
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       SS = ""
       ' The loop checks every linetype and does not stop at the first match. If the collection is
       ' empty, the loop body never runs and SS stays "".
       For LPP = 0 To ThisDrawing.Linetypes.Count - 1
          If ThisDrawing.Linetypes.Item(LPP).Name = "HIDDEN" Then
             SS = ThisDrawing.Linetypes.Item(LPP).Name
          End If
       Next LPP
       ' Loading happens only when no match was found, so an already-defined HIDDEN linetype is
       ' not loaded a second time.
       If SS = "" Then
          ' The .lin file path is fixed. If the file or the HIDDEN entry in it is missing, Load
          ' fails, Resume Next skips the error, and HIDDEN stays undefined.
          ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
       End If
       idXLayer = ThisDrawing.Layers.Add("G_原隱藏天燈")
       idXLayer.color = 12
       ' This assignment works only if HIDDEN is now defined. Otherwise it fails quietly: a newly
       ' created layer keeps the default Continuous linetype, and an existing layer keeps whatever
       ' linetype it had.
       idXLayer.Linetype = "HIDDEN"            'Quotes
       ' From here on, the steps match every other Sub, including thawing the layer before making
       ' it current.
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除天花燈具]
    Public Sub idXLayer0B24()           'idXLayer0B24
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       ' After the dashed-line layer, the "G_" group goes back to CONTINUOUS for this layer.
       idXLayer = ThisDrawing.Layers.Add("G_原天花燈具")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除電力設備]
    Public Sub idXLayer0B25()           'idXLayer0B25
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       ' The "B_原天花" prefix resumes here and continues through idXLayer0B33.
       idXLayer = ThisDrawing.Layers.Add("B_原天花電力設備")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除給水設備]
    Public Sub idXLayer0B26()           'idXLayer0B26
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("B_原天花給水設備")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除空調設備]
    Public Sub idXLayer0B27()           'idXLayer0B27
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       ' Like the rest of its group, this Sub does not check for the layer before adding it.
       ' Layers.Add handles both the new and the existing case.
       idXLayer = ThisDrawing.Layers.Add("B_原天花空調設備")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除消防設備]
    Public Sub idXLayer0B28()           'idXLayer0B28
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("B_原天花消防設備")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除資訊設備]
    Public Sub idXLayer0B29()           'idXLayer0B29
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("B_原天花資訊設備")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除保全設備]
    Public Sub idXLayer0B30()           'idXLayer0B30
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       ' Because each Sub ends by assigning ActiveLayer, calling several of these Subs in a row
       ' leaves only the last one's layer current.
       idXLayer = ThisDrawing.Layers.Add("B_原天花保全設備")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除視聽設備]
    Public Sub idXLayer0B31()           'idXLayer0B31
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("B_原天花視聽設備")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除指標設備]
    Public Sub idXLayer0B32()           'idXLayer0B32
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       idXLayer = ThisDrawing.Layers.Add("B_原天花指標設備")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
    '
    ' ---[拆除招牌設備]
    Public Sub idXLayer0B33()           'idXLayer0B33
       On Error Resume Next

       Dim idXLayer As AcadLayer
       ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
       ' Last Sub in the module. It follows the same pattern as the rest, and nothing in this
       ' module calls it.
       idXLayer = ThisDrawing.Layers.Add("B_原天花招牌設備")
       idXLayer.color = 12
       idXLayer.Linetype = "CONTINUOUS"            'Quotes
       idXLayer.LayerOn = True
       idXLayer.Freeze = False
       ThisDrawing.ActiveLayer = idXLayer
    End Sub
End Module
