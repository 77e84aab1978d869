' Opens text script files in Notepad so the user can edit them, and creates an empty file first
' when none exists yet. Every public sub follows one pattern: it stores a full path in the shared
' field idScrFileName and then calls idEditScrFile. idEditScrFile takes no parameter and reads
' that field, so the assignment must always come before the call. The subs are grouped by folder
' and file-name prefix: drawing, drawing reference, group, plot, plot reference, count, count
' reference and shape scripts. Errors are suppressed with On Error Resume Next in every sub, so no
' failure is reported back to a caller.
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.ApplicationServices.Core
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Colors

''' <summary>
''' Because this is a Module, all of its members are shared and the public subs can be called by
''' name without creating an instance. There is only one idScrFileName for the whole program, and
''' every sub below uses that same field.
''' </summary>
Module idMainEditDrawScr
    ''' <summary>
    ''' These three values are evaluated once, when the module is first used. They keep referring to
    ''' the document, editor and working database that were current at that moment, even if the user
    ''' later switches to another drawing.
    ''' </summary>
    Dim idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Dim idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Unlike the fields above, this property reads MdiActiveDocument again on every Get. It
    ''' therefore returns the COM AcadDocument of whichever drawing is active at the moment of the
    ''' call, not the one that was active when the module started.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return Autodesk.AutoCAD.ApplicationServices.DocumentExtension.GetAcadDocument(Core.Application.DocumentManager.MdiActiveDocument)
        End Get
    End Property
    ''' <summary>
    ''' Hand-off between the public subs and idEditScrFile. Each caller writes a full path here
    ''' immediately before calling idEditScrFile. The value is not cleared afterwards, so it keeps
    ''' the last path used. idDrawScrXA and idDrawScrXB overwrite it between their two calls.
    ''' </summary>
    Dim idScrFileName As String
    '=======================================================================================
    Public Sub idEditScrFile()
        ' With Resume Next active, a failure in any step below is skipped and the sub simply
        ' returns. Possible failures include a missing folder, channel 1 already being in use, or
        ' Notepad not starting. The caller gets no sign of whether the file was opened. This
        ' handler belongs to this sub, so errors raised here never reach the callers' own
        ' handlers.
        On Error Resume Next
        ' An existing file is opened exactly as it is. The only write this sub performs is on the
        ' branch where FileExists reported the path as missing, so saved script content is not
        ' truncated here. If idScrFileName has not been set yet, this check decides what happens
        ' next, which is why every caller assigns the field first.
        If My.Computer.FileSystem.FileExists(idScrFileName) Then
            ' Process.Start returns as soon as Notepad has been launched and does not wait for it
            ' to close. AutoCAD stays responsive, and this sub finishes while the file is still
            ' open for editing. Changes reach the disk only when the user saves in Notepad.
            Call Process.Start("notepad.exe", idScrFileName)
        Else
            ' Opening a path that does not exist in Output mode creates it as a zero-length file.
            ' Nothing is written to it, so the user starts from an empty script. File number 1 is
            ' a Visual Basic runtime channel for the whole program, so it must not already be open
            ' when this line runs.
            FileOpen(1, idScrFileName, Microsoft.VisualBasic.OpenMode.Output)
            ' Closing channel 1 immediately releases the handle. Notepad can then save over the
            ' new file, and the next call can reuse number 1. Without this line, the second
            ' creation in idDrawScrXA or idDrawScrXB would find channel 1 still open.
            FileClose(1)

            ' Notepad is launched only after FileClose has run. Example: the first time idPlotScrB
            ' runs on a new machine, FileExists returns False, the empty file is created and
            ' closed, and Notepad then opens that blank file ready for typing.
            Call Process.Start("notepad.exe", idScrFileName)
        End If
    End Sub
    '=======================================================================================
    Public Sub idDrawScrA()
        ' Drawing-script group. Each sub here points idScrFileName at a .txt file in the drawing
        ' folder whose name begins with the same code as the sub's suffix, followed by an
        ' underscore. For example, idDrawScrA uses a file starting A_ and idDrawScrC1 uses one
        ' starting C1_. The path is absolute on drive C, so the folder must already exist for a
        ' missing file to be created.
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\A_平面配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrB()
        ' Same three steps as idDrawScrA, with only the target file changed. Adding another
        ' drawing script means copying one of these short subs, changing the literal path, and
        ' exposing the new sub wherever the others are called from.
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\B_天花配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrC1()
        On Error Resume Next
        ' C1, C2 and C3 are separate subs, each with its own file. The digit is part of a fixed
        ' file prefix written in the literal, not an index computed at run time, so nothing here
        ' loops over the C series.
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\C1_平面尺寸放樣圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrC2()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\C2_天花尺寸放樣圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrC3()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\C3_天花設備放樣圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrD1()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\D1_天花材料標示圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrD2()
        On Error Resume Next
        ' The file name is fixed text inside each folder, so the same code in different groups
        ' never shares a file. For example, this D2 drawing script and the one opened by
        ' idPlotScrD2 live in different folders with different prefixes, and editing one leaves
        ' the other unchanged.
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\D2_牆面材料標示圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrD3()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\D3_地坪材料標示圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrE()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\E_衛浴設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrF()
        On Error Resume Next
        ' Each call depends only on the path assigned on this line. Calling idDrawScrF twice in a
        ' row launches a second Notepad window on the same file, because idEditScrFile does not
        ' check whether an editor is already open.
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\F_廚具設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrG()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\G_燈具設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrH()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\H_電力設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrI()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\I_給水設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrJ()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\J_空調設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrK()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\K_消防設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrL()
        On Error Resume Next
        ' The letter codes in this group jump through the alphabet without reuse. Every letter
        ' from A to R maps to exactly one drawing file, and C and D are split into numbered
        ' subcodes instead.
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\L_資訊設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrM()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\M_保全設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrN()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\N_視聽設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrO()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\O_指標設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrP()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\P_招牌設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrQ()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\Q_傢俱式樣索引圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrR()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\R_景觀設施配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScr0A()
        ' The 0A and 0B codes begin with the digit zero. The sub name and the file prefix both
        ' keep that leading zero, so the file here starts with 0A_, not A_. This keeps it separate
        ' from the file opened by idDrawScrA.
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\0A_原有平面配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScr0B()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\0B_原有天花配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrXA()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\XA_原有平面拆除圖.txt"
        ' The first file is handled completely, including being created if it is missing, before
        ' the field is reused below. By the time the next assignment runs, the first Notepad
        ' launch has already received its own path.
        Call idEditScrFile()
        ' Unlike the other drawing subs, this one opens two files in turn: the main script, then a
        ' second file whose name is the first one plus an extra suffix. Because idEditScrFile does
        ' not wait for Notepad, both windows appear almost at once.
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\XA_原有平面拆除圖-拆除區域框示.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrXB()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\XB_原有天花拆除圖.txt"
        Call idEditScrFile()
        ' Same two-file sequence as idDrawScrXA. Each file is checked on its own, so one can
        ' already hold content while the other is created empty. Afterwards idScrFileName is left
        ' holding the second path.
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\XB_原有天花拆除圖-拆除區域框示.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawScrYZ()
        On Error Resume Next
        ' YZ is a two-letter code and follows the same rule as the single letters. The file name
        ' starts with YZ_ in the same drawing folder.
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        Call idEditScrFile()
    End Sub
    '=======================================================================================
    Public Sub idDrawRefScr_CeilingWindows()
        ' Drawing-reference group. Paths point into a separate reference folder. The ceiling,
        ' area-number and hatch scripts all start with DrawRef_, while the per-category scripts
        ' use DrawRef followed directly by a code, such as DrawRefE_ or DrawRefYZ_.
        On Error Resume Next
        ' The seven Ceiling subs all target the DrawRef_ prefix in the same folder and differ only
        ' in the rest of the file name. Because of that, the prefix alone cannot tell them apart,
        ' and the full literal must be kept intact.
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRef_繪圖天花配置圖參考門扇.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScr_CeilingStairsWalls()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRef_繪圖天花配置圖參考樓梯牆面.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScr_CeilingWaterSupply()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRef_繪圖天花配置圖參考給水設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScr_CeilingElectricPower()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRef_繪圖天花配置圖參考電力設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScr_CeilingKitchenEquipments()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRef_繪圖天花配置圖參考廚具設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScr_CeilingBathroomEquipments()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRef_繪圖天花配置圖參考衛浴設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScr_CeilingLightEquipments()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRef_繪圖天花配置圖參考燈具設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrShowNo()
        On Error Resume Next
        ' Each of the drawing, plot and count reference groups has its own ShowNo sub with its own
        ' file. Editing the script opened here does not change the plot or count versions.
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRef_繪圖參考區域編號.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrHatch()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRef_繪圖參考牆柱塗示.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrHatchOff()
        ' HatchOff has a file separate from the one opened by idDrawRefScrHatch. Each file is
        ' created empty on its own the first time its sub runs.
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRef_繪圖關閉牆柱塗示.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrB()
        On Error Resume Next
        ' From B onwards, the code sits directly after DrawRef with no underscore between them, as
        ' in DrawRefB_. Keep this pattern in mind when searching the folder for a given code.
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefB_繪圖參考天花配置.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrD3()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefD3_繪圖參考地材圖案.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrE()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefE_繪圖參考衛浴設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrF()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefF_繪圖參考廚具設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrG()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefG_繪圖參考燈具設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrH()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefH_繪圖參考電力設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrI()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefI_繪圖參考給水設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrJ()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefJ_繪圖參考空調設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrK()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefK_繪圖參考消防設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrL()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefL_繪圖參考資訊設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrM()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefM_繪圖參考保全設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrN()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefN_繪圖參考視聽設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrO()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefO_繪圖參考指標設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrP()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefP_繪圖參考招牌設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrQ()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefQ_繪圖參考傢俱配置.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrR()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefR_繪圖參考景觀設施.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idDrawRefScrYZ()
        On Error Resume Next
        ' The reference YZ script uses the DrawRefYZ_ prefix and is a different file from the
        ' drawing YZ script opened by idDrawScrYZ.
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefYZ_繪圖參考平面結構圖.txt"
        Call idEditScrFile()
    End Sub
    '=======================================================================================
    Public Sub idGroupScrWalls()
        ' Group-script group. Its files live in their own folder and all start with Group_. These
        ' sub names carry English category words instead of letter codes, so the file name does
        ' not repeat the sub name. The link between them exists only in this literal.
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_隔間牆群組.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idGroupScrDoors()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_門扇群組.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idGroupScrWindows()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_窗戶群組.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idGroupScrFixedFurnitures()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_固定傢俱群組.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idGroupScrSystemFurnitures()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_系統傢俱群組.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idGroupScrActivityFurnitures()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_活動傢俱群組.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idGroupScrOfficeFurnitures()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_辦公傢俱群組.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idGroupScrAccessoriesEquipments()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_飾品器材群組.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idGroupScrDecorativeArts()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_裝飾圖案群組.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idGroupScrBathroomEquipments()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_衛浴設備群組.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idGroupScrKitchenEquipments()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_廚具設備群組.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idGroupScrCeilingLights()
        On Error Resume Next
        ' CeilingLights and PlaneLights open two distinct Group_ files. Running one sub never
        ' touches the other file.
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_天花燈具群組.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idGroupScrPlaneLights()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\繪圖群組圖面\Group_平面燈具群組.txt"
        Call idEditScrFile()
    End Sub
    '=======================================================================================
    Public Sub idPlotScrA()
        ' Plot-script group. Each file starts with Plot followed by the same code as the sub
        ' suffix, matching the drawing subs code for code. For example, idPlotScrC1 opens a file
        ' starting PlotC1_ in the plot folder.
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotA_平面配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrB()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotB_天花配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrC1()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotC1_平面尺寸放樣圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrC2()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotC2_天花尺寸放樣圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrC3()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotC3_天花設備放樣圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrD1()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotD1_天花材料標示圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrD2()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotD2_牆面材料標示圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrD3()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotD3_地坪材料標示圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrE()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotE_衛浴設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrF()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotF_廚具設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrG()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotG_燈具設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrH()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotH_電力設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrI()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotI_給水設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrJ()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotJ_空調設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrK()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotK_消防設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrL()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotL_資訊設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrM()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotM_保全設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrN()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotN_視聽設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrO()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotO_指標設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrP()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotP_招牌設備配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrQ()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotQ_傢俱式樣索引圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrR()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotR_景觀設施配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScr0A()
        On Error Resume Next
        ' The leading zero is kept here too, giving the Plot0A_ prefix. This mirrors idDrawScr0A
        ' but in the plot folder.
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\Plot0A_原有平面配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScr0B()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\Plot0B_原有天花配置圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrXA()
        On Error Resume Next
        ' Unlike idDrawScrXA, this plot variant opens a single file, so idEditScrFile runs only
        ' once and idScrFileName ends up holding just this path.
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotXA_原有平面拆除圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrXB()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotXB_原有天花拆除圖.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotScrYZ()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖圖面\PlotYZ_立面大樣圖.txt"
        Call idEditScrFile()
    End Sub
    '=======================================================================================
    Public Sub idPlotRefScrShowNo()
        ' Plot-reference group. Files start with PlotRef_ for the area-number and hatch scripts,
        ' or PlotRef followed directly by a code, such as PlotRefB_ or PlotRefR_, for the
        ' per-category ones.
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRef_出圖參考區域編號.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrHatch()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRef_出圖參考牆柱塗示.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrB()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefB_出圖參考天花配置.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrD3()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefD3_出圖參考地材圖案.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrE()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefE_出圖參考衛浴設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrF()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefF_出圖參考廚具設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrG()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefG_出圖參考燈具設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrH()
        On Error Resume Next
        ' Only the path differs from its neighbours. The H code here lines up with idPlotScrH and
        ' idDrawRefScrH, each of which opens its own file.
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefH_出圖參考電力設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrI()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefI_出圖參考給水設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrJ()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefJ_出圖參考空調設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrK()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefK_出圖參考消防設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrL()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefL_出圖參考資訊設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrM()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefM_出圖參考保全設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrN()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefN_出圖參考視聽設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrO()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefO_出圖參考指標設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrP()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefP_出圖參考招牌設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrQ()
        On Error Resume Next
        ' Q appears in both the plot and plot-reference groups with separate files. The reference
        ' one uses the PlotRefQ_ prefix.
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefQ_出圖參考傢俱配置.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idPlotRefScrR()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\出圖參考圖面\PlotRefR_出圖參考景觀設施.txt"
        Call idEditScrFile()
    End Sub
    '=======================================================================================
    Public Sub idCountScrAreaS()
        ' Count-script group. Every file name here starts with Count_ and does not repeat the code
        ' from the sub name. The mapping from a sub such as idCountScrA01 to its file exists only
        ' in the path string, so renaming a file means editing this literal.
        On Error Resume Next
        ' AreaS, AreaW and AreaD open three separate Count_ files. Each one is created empty on
        ' first use, independently of the other two.
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_結構面積.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrAreaW()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_施作面積.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrAreaD()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_自定面積.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA01()
        On Error Resume Next
        ' A01 through A16 are numbered in sequence, but each path is written out in full. Nothing
        ' is derived from the number, so reordering or renumbering these subs does not change
        ' which file each one opens.
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_結構牆柱.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA02()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_隔間牆.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA03()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_結構設施.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA04()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_電梯樓梯.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA05()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_屋簷牆台.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA06()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_門扇.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA07()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_窗戶.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA08()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_樑柱造型.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA09()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_壁面造型.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA10()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_固定傢俱.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA11()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_系統傢俱.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA12()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_活動傢俱.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA13()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_辦公傢俱.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA14()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_飾品器材.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA15()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_裝飾圖案.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrA16()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_地坪.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrB()
        On Error Resume Next
        ' B and BO are different codes with different files. Running idCountScrB never creates or
        ' opens the file used by idCountScrBO, and the reverse is also true.
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_天花配置.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrBO()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_天花物件.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrE()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_衛浴設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrF()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_廚具設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrG()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_燈具設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrH()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_電力設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrI()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_給水設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrJ()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_空調設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrK()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_消防設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrL()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_資訊設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrM()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_保全設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrN()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_視聽設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrO()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_指標設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrP()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_招牌設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrR()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_景觀設施.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountScrYZ()
        On Error Resume Next
        ' YZ is the last count sub and follows the same Count_ naming, with no code in the file
        ' name.
        idScrFileName = "C:\室內設計中心\我的圖面\計算圖面\Count_立面大樣.txt"
        Call idEditScrFile()
    End Sub
    '=======================================================================================
    Public Sub idCountRefScrA08()
        ' Count-reference group. The A-series, area-number and hatch scripts start with CountRef_,
        ' while the letter-coded ones use CountRef followed directly by the code, such as
        ' CountRefB_ or CountRefD3_.
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRef_計算參考樑柱造型.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrA09()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRef_計算參考壁面造型.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrA10()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRef_計算參考固定傢俱.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrA11()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRef_計算參考系統傢俱.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrA12()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRef_計算參考活動傢俱.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrA13()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRef_計算參考辦公傢俱.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrA14()
        On Error Resume Next
        ' A08 to A14 reuse the codes of the matching count subs, but they open CountRef_ files in
        ' the reference folder, not the Count_ files opened by idCountScrA08 to idCountScrA14.
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRef_計算參考飾品器材.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrB()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefB_計算參考天花配置.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrE()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefE_計算參考衛浴設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrF()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefF_計算參考廚具設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrG()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefG_計算參考燈具設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrH()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefH_計算參考電力設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrI()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefI_計算參考給水設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrJ()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefJ_計算參考空調設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrK()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefK_計算參考消防設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrL()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefL_計算參考資訊設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrM()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefM_計算參考保全設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrN()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefN_計算參考視聽設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrO()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefO_計算參考指標設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrP()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefP_計算參考招牌設備.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrR()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefR_計算參考景觀設施.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrShowNo()
        On Error Resume Next
        ' This area-number script uses the CountRef_ prefix in the count reference folder,
        ' separate from the drawing and plot versions.
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRef_計算參考區域編號.txt"
        Call idEditScrFile()
    End Sub

    Public Sub idCountRefScrD3()
        On Error Resume Next
        ' D3 uses the CountRefD3_ form, so the code is written into the file name here, unlike in
        ' the A-series subs above.
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRefD3_計算參考地材圖案.txt"
        Call idEditScrFile()
    End Sub

    Public Sub idCountRefScrHatch()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRef_計算參考牆柱塗示.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idCountRefScrHatchOff()
        On Error Resume Next
        ' HatchOff and Hatch in this group are two separate files. Each is checked and, if
        ' missing, created on its own.
        idScrFileName = "C:\室內設計中心\我的圖面\計算參考圖面\CountRef_計算關閉牆柱塗示.txt"
        Call idEditScrFile()
    End Sub
    '=======================================================================================
    Public Sub idShapeScrPlane()
        ' Shape group. Files sit in their own folder and all start with Shape_. The letters in
        ' these sub names do not appear in the file names, so idShapeScrA and idShapeScrPlane
        ' differ only by their literal paths.
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\建立外形\Shape_基本平面配置.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idShapeScrCeiling()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\建立外形\Shape_基本天花配置.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idShapeScrA()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\建立外形\Shape_空間牆柱.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idShapeScrB()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\建立外形\Shape_門窗樓梯.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idShapeScrC()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\建立外形\Shape_固定造型.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idShapeScrD()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\建立外形\Shape_天花造型.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idShapeScrE()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\建立外形\Shape_燈具照明.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idShapeScrF()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\建立外形\Shape_傢俱配置.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idShapeScrG()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\建立外形\Shape_地坪圖案.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idShapeScrH()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\建立外形\Shape_設備配置.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idShapeScrI()
        On Error Resume Next
        idScrFileName = "C:\室內設計中心\我的圖面\建立外形\Shape_景觀設施.txt"
        Call idEditScrFile()
    End Sub
    Public Sub idShapeScrY()
        On Error Resume Next
        ' Last sub in the module, with the same pattern as all the others. Any new script group
        ' would follow it, with a folder, a prefix and one sub per file.
        idScrFileName = "C:\室內設計中心\我的圖面\建立外形\Shape_立面造型.txt"
        Call idEditScrFile()
    End Sub
End Module
