' Creates and activates numbered estimating layers, and opens the dialogs and toolbar groups that
' go with them, as public subs in the shared idMainCount module. Each idZC sub builds a layer name
' from the idCountActiveLayer prefix plus its own number, gives the layer a fixed color, makes it
' current and then opens an idObjectLayerNameDia. The two layer rename subs read that prefix back
' from the current layer's name to decide whether their dialog may open. The Next subs page
' between toolbar groups, and the last two subs force model space before opening their dialogs.
' Every sub starts with On Error Resume Next, so a failing step is skipped and the remaining lines
' still run.
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Microsoft.VisualBasic.ApplicationServices

Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime

Imports System.Windows.Forms


Partial Module idMainCount

    ''' <summary>
    ''' Worked example for the idZC series: with a prefix of ABCD, idZC102 creates layer ABCD102 in
    ''' color 120. The number is appended to the prefix as text. For subs 102 to 114 the color is
    ''' ten times the suffix minus one hundred, so 105 gives 150 and 114 gives 240.
    ''' </summary>
    Public Sub idZC102()
        ' Because of On Error Resume Next, if Layers.Add or any property set fails, the following
        ' lines still run and the dialog still opens.
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 102)
        idAcadLayer.color = 120
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        ' The layer is switched on and thawed before it is made current, because AutoCAD will not
        ' make a frozen layer the active layer.
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        ' Show opens the dialog modeless, so this sub returns at once. The dialog stays open after
        ' the new layer has already been made current.
        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()


    End Sub

    Public Sub idZC103()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 103)
        idAcadLayer.color = 130
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()


    End Sub

    Public Sub idZC104()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 104)
        idAcadLayer.color = 140
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False

        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub


    Public Sub idZC105()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 105)
        idAcadLayer.color = 150
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    Public Sub idZC106()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 106)
        idAcadLayer.color = 160
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    Public Sub idZC107()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 107)
        idAcadLayer.color = 170
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub


    Public Sub idZC108()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 108)
        idAcadLayer.color = 180
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    Public Sub idZC109()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 109)
        idAcadLayer.color = 190
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False

        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    Public Sub idZC110()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 110)
        idAcadLayer.color = 200
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False

        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub


    Public Sub idZC111()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 111)
        idAcadLayer.color = 210
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    Public Sub idZC112()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 112)
        idAcadLayer.color = 220
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    Public Sub idZC113()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 113)
        idAcadLayer.color = 230
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    Public Sub idZC114()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 114)
        idAcadLayer.color = 240
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False

        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    Public Sub idZC115()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 115)
        ' From 115 on, the colors no longer follow the suffix pattern. Subs 115 to 118 step by 20
        ' from 14 to 74, then 119 and 120 use 194 and 214.
        idAcadLayer.color = 14
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False

        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    Public Sub idZC116()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 116)
        idAcadLayer.color = 34
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    Public Sub idZC117()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 117)
        idAcadLayer.color = 54
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub


    Public Sub idZC118()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 118)
        idAcadLayer.color = 74
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    Public Sub idZC119()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 119)
        idAcadLayer.color = 194
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    Public Sub idZC120()
        On Error Resume Next

        idCountShow()

        Dim idAcadLayer As AcadLayer

        idAcadLayer = ThisDrawing.Layers.Add(idCountActiveLayer & 120)
        idAcadLayer.color = 214
        idAcadLayer.Linetype = "CONTINUOUS"
        idAcadLayer.LayerOn = True
        idAcadLayer.Freeze = False
        ThisDrawing.ActiveLayer = idAcadLayer

        Dim idObjectLayerNameDia As New idObjectLayerNameDia
        idObjectLayerNameDia.Show()
    End Sub

    ''' <summary>
    ''' Each Next sub only forwards to a toolbar routine. The digit in the sub's name matches the
    ''' letter of the routine it calls: 2 calls B, 3 calls C and 4 calls D.
    ''' </summary>
    Public Sub idZANext2()
        On Error Resume Next
        idToolBarZoneB()
    End Sub
    Public Sub idZANext3()
        On Error Resume Next
        idToolBarZoneC()
    End Sub
    Public Sub idZANext4()
        On Error Resume Next
        idToolBarZoneD()
    End Sub
    Public Sub idZCNext2()
        On Error Resume Next
        idToolBarObjectB()
    End Sub
    Public Sub idZCNext3()
        On Error Resume Next
        idToolBarObjectC()
    End Sub


    Public Sub idZCNext4()
        On Error Resume Next
        idToolBarObjectD()
    End Sub

    ''' <summary>
    ''' Only shows an information message saying this is the last toolbar group; nothing in the
    ''' drawing changes.
    ''' </summary>
    Public Sub idZEnd()
        On Error Resume Next
        MsgBox("這是最後一組工具列。", MsgBoxStyle.Information, "draleLia室內設計師")

    End Sub

    ''' <summary>
    ''' Opens the region layer rename dialog only when the current layer's name starts with the
    ''' idCountActiveLayer prefix, such as the layers the idZC subs create. Otherwise a critical
    ''' message says the additional layer name cannot be edited in this drawing state and asks the
    ''' user to choose an estimating item again.
    ''' </summary>
    Public Sub idRegionLayerRename()
        On Error Resume Next

        Dim idLayerName As Object
        Dim idID As Object
        idLayerName = ThisDrawing.ActiveLayer.Name

        ' Left takes at most the first four characters, so the test can succeed only if
        ' idCountActiveLayer is exactly four characters long. For layer ABCD102 and prefix ABCD
        ' the two values are equal and the dialog opens. A layer named 0 yields 0 and fails the
        ' test. Both variables are declared Object, so the comparison is resolved late bound.
        idID = Left(idLayerName, 4)
        If idID <> idCountActiveLayer Then

            MsgBox("目前圖面無法編輯【附加圖層名稱】！" & vbNewLine & " " & vbNewLine & "請重新選擇【估算項目】。", MsgBoxStyle.Critical, "draleLia室內設計師")
        Else
            Dim idRegionLayerRenameDia As New idRegionLayerRenameDia
            idRegionLayerRenameDia.Show()
        End If
    End Sub

    ''' <summary>
    ''' Uses the same four-character prefix check as idRegionLayerRename, but opens the object layer
    ''' rename dialog instead.
    ''' </summary>
    Public Sub idObjectLayerRename()
        On Error Resume Next

        Dim idLayerName As Object
        Dim idID As Object
        idLayerName = ThisDrawing.ActiveLayer.Name

        idID = Left(idLayerName, 4)
        If idID <> idCountActiveLayer Then

            MsgBox("目前圖面無法編輯【附加圖層名稱】！" & vbNewLine & " " & vbNewLine & "請重新選擇【估算項目】。", MsgBoxStyle.Critical, "draleLia室內設計師")
        Else
            Dim idObjectLayerRenameDia As New idObjectLayerRenameDia
            idObjectLayerRenameDia.Show()
        End If

    End Sub

    ''' <summary>
    ''' Unlike the rename subs, this sub has no prefix check: the name edit dialog opens whatever
    ''' layer is current.
    ''' </summary>
    Public Sub idObjectEditName()
        On Error Resume Next

        Dim idObjectNameEditDia As New idObjectNameEditDia
        idObjectNameEditDia.Show()

    End Sub

    ''' <summary>
    ''' Also has no layer check, and opens the region name edit dialog modeless.
    ''' </summary>
    Public Sub idRegionEditName()
        On Error Resume Next

        Dim idRegionNameEditDia As New idRegionNameEditDia
        idRegionNameEditDia.Show()

    End Sub

    Public Sub idBlocksManage()
        On Error Resume Next

        ' Model space is made active before the dialog opens, so the dialog starts with model
        ' space current even when a paper space layout was active.
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace

        Dim idBlocksManageDia As New idBlocksManageDia
        idBlocksManageDia.Show()

    End Sub

    Public Sub idAreaTable()
        On Error Resume Next

        ' Uses the same model space switch as idBlocksManage before the area table dialog is shown
        ' modeless.
        ThisDrawing.ActiveSpace = Common.AcActiveSpace.acModelSpace

        Dim idAreaTableDia As New idAreaTableDia
        idAreaTableDia.Show()

    End Sub

End Module
