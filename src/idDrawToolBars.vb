Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Colors

''' <summary>
''' Builds two AutoCAD toolbars and holds the commands their buttons start. A button either types
''' the name of a sub in this module, such as a pen, a view or the library chooser, or sends a
''' built-in command macro. Each pen sub creates or resets one layer with a fixed colour and
''' linetype, makes it current and starts a command through SendCommand. Each view sub switches
''' every layer off, restores layer 0, applies layer records from one or two text files in a fixed
''' order, and regenerates the view. The library subs store a name in idActiveDraw for
''' idActiveDrawDC to dispatch on, and idDrawViewB keeps its own toggle in idDrawPenRef; every Sub
''' runs under On Error Resume Next, so a failing step is skipped rather than stopping it.
''' </summary>
Module idDrawToolBars

    ''' <summary>
    ''' These capture the document, editor and database active when the module is first used;
    ''' ThisDrawing looks up the active document on every call.
    ''' </summary>
    Private idDocument As Document = Core.Application.DocumentManager.MdiActiveDocument
    Private idEditor As Editor = Core.Application.DocumentManager.MdiActiveDocument.Editor
    Private idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' False by default; toggled on each idDrawViewB call.
    ''' </summary>
    Private idDrawPenRef As Boolean
    ''' <summary>
    ''' Empty until an idActiveDrawName sub sets it.
    ''' </summary>
    Private idActiveDraw As String

    ''' <summary>
    ''' Returns the COM document of whichever drawing is active at the moment of the call, so the
    ''' subs below act on the current drawing even after the user switches drawings. Each access
    ''' repeats the lookup. When no drawing is open, MdiActiveDocument is Nothing and the call
    ''' raises an error, which the callers' On Error Resume Next skips.
    ''' </summary>
    Public ReadOnly Property ThisDrawing() As Autodesk.AutoCAD.Interop.AcadDocument
        Get
            Return CType(Core.Application.DocumentManager.MdiActiveDocument.GetAcadDocument(), Autodesk.AutoCAD.Interop.AcadDocument)
        End Get
    End Property

    ''' <summary>
    ''' Builds the first toolbar in the first menu group and fills it with buttons. Each
    ''' AddToolbarButton call takes the index, the button name, the help string and the macro; here
    ''' name and help string are the same text. The buttons only start commands, and the work is
    ''' done by whatever each macro runs.
    ''' </summary>
    Public Sub idDrawToolBarPens()
        ' Errors are skipped from here on; a failed button or bitmap does not stop the rest of the
        ' toolbar being built.
        On Error Resume Next


        ' MyToolbarButton is reused for each item, so each SetBitmaps call acts on the button
        ' added just before it. Moving a SetBitmaps line away from its AddToolbarButton line would
        ' give the icon to a different item.
        Dim MyMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
        Dim MyToolbars As Autodesk.AutoCAD.Interop.AcadToolbars
        Dim MyToolbar As Autodesk.AutoCAD.Interop.AcadToolbar
        Dim MyToolbarButton As Autodesk.AutoCAD.Interop.AcadToolbarItem
        ' Item(0) is the first loaded menu group; both toolbars are added to it.
        MyMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        MyToolbars = MyMenuGroup.Toolbars
        ' The same literal is looked up again at the end of this sub, so a rename has to change
        ' both places.
        MyToolbar = MyToolbars.Add("標準圖筆")
        ' Count + 1 appends each item at the end, so the order of these calls is the button order.
        ' The macro types idActiveDrawDC at the command line, so this text must match the command
        ' name.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "室內設計中心圖庫", "室內設計中心圖庫", "idActiveDrawDC" & vbCr)
        ' The same bitmap is given as the small and the large image. The path is relative, so it
        ' depends on the directory the host resolves it from. A file that cannot be loaded raises
        ' an error that is skipped, and the button stays on the toolbar.
        MyToolbarButton.SetBitmaps(".\idIcons\idOpenDCBase.bmp", ".\idIcons\idOpenDCBase.bmp")
        ' Macros that type a sub's command name carry no Ctrl+C prefix, unlike the built-in
        ' command buttons further down. Clicking one while another command is prompting sends the
        ' name to that prompt.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "點選繪製投影線", "點選繪製投影線", "idDrawProjection" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idDrawProjection.bmp", ".\idIcons\idDrawProjection.bmp")
        ' Separators are items too and raise Count, so the Count + 1 of the next call still points
        ' past the last item.
        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "框選繪製投影線", "框選繪製投影線", "idDrawProjectionSelection" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idDrawProjectionSelection.bmp", ".\idIcons\idDrawProjectionSelection.bmp")

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立聚合線邊界", "建立聚合線邊界", "idNewPolyline" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idNewPolyline.bmp", ".\idIcons\idNewPolyline.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        ' Pen buttons type the command names idDrawPen1 to idDrawPen24, so the text must match the
        ' command names.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.70 實線（暗紅）", "0.70 實線（暗紅）", "idDrawPen10" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT10.bmp", ".\idIcons\idT10.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        ' The width shown in each label is text only. The pen subs in this module set a colour
        ' index and a linetype on the layer, not a lineweight.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.50 實線（紅色）", "0.50 實線（紅色）", "idDrawPen1" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT01.bmp", ".\idIcons\idT01.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.50 實線（黃色）", "0.50 實線（黃色）", "idDrawPen2" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT02.bmp", ".\idIcons\idT02.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.35 實線（綠色）", "0.35 實線（綠色）", "idDrawPen3" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT03.bmp", ".\idIcons\idT03.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.35 實線（青藍）", "0.35 實線（青藍）", "idDrawPen4" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT04.bmp", ".\idIcons\idT04.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.25 實線（藍色）", "0.25 實線（藍色）", "idDrawPen5" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT05.bmp", ".\idIcons\idT05.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.25 實線（紫紅）", "0.25 實線（紫紅）", "idDrawPen6" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT06.bmp", ".\idIcons\idT06.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.18 實線（白色）", "0.18 實線（白色）", "idDrawPen7" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT07.bmp", ".\idIcons\idT07.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.10 實線（深灰）", "0.10 實線（深灰）", "idDrawPen8" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT08.bmp", ".\idIcons\idT08.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.10 實線（淺灰）", "0.10 實線（淺灰）", "idDrawPen9" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT09.bmp", ".\idIcons\idT09.bmp")
        ' idDrawPen11 loads the HIDDEN linetype when the drawing lacks it, so this button also
        ' works in a drawing that has never held that linetype.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.35 虛線（綠色）", "0.35 虛線（綠色）", "idDrawPen11" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT11.bmp", ".\idIcons\idT11.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.10 虛線（深灰）", "0.10 虛線（深灰）", "idDrawPen14" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT14.bmp", ".\idIcons\idT14.bmp")

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "中  心  線 （淺灰）", "中  心  線 （淺灰）", "idDrawPen12" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT12.bmp", ".\idIcons\idT12.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        ' This button uses idDim.bmp rather than idT13.bmp, so bitmap names do not always follow
        ' the pen number. idDrawPen13 also opens a toolbar instead of starting a drawing command.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "標註尺寸 （淺灰）", "標註尺寸 （淺灰）", "idDrawPen13" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idDim.bmp", ".\idIcons\idDim.bmp")

        ' idDrawPen15 starts RECTANG rather than LINE, on a layer with the DIVIDE2 linetype.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "詳大樣框 （紅色）", "詳大樣框 （紅色）", "idDrawPen15" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT15.bmp", ".\idIcons\idT15.bmp")

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "多行文字 （深灰）", "多行文字 （深灰）", "idDrawPen16" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT16.bmp", ".\idIcons\idT16.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "單行文字 （深灰）", "單行文字 （深灰）", "idDrawPen17" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT17.bmp", ".\idIcons\idT17.bmp")

        ' The seven hatch pens, idDrawPen18 to idDrawPen24, set up a layer and colour and open
        ' DesignCenter. The hatch itself is made by the user from there.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（1. 純黑色）", "剖面線（1. 純黑色）", "idDrawPen18" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT18.bmp", ".\idIcons\idT18.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（2. 暗灰階）", "剖面線（2. 暗灰階）", "idDrawPen19" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT19.bmp", ".\idIcons\idT19.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（3. 深灰階）", "剖面線（3. 深灰階）", "idDrawPen20" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT20.bmp", ".\idIcons\idT20.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（4. 中灰階）", "剖面線（4. 中灰階）", "idDrawPen21" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT21.bmp", ".\idIcons\idT21.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（5. 淺灰階）", "剖面線（5. 淺灰階）", "idDrawPen22" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT22.bmp", ".\idIcons\idT22.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（6. 淡灰階）", "剖面線（6. 淡灰階）", "idDrawPen23" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT23.bmp", ".\idIcons\idT23.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（7. 純白色）", "剖面線（7. 純白色）", "idDrawPen24" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT24.bmp", ".\idIcons\idT24.bmp")

        ' Chr(3) is Ctrl+C. Two of them cancel a running command and any nested prompt before the
        ' new command starts. The trailing space acts as Enter in a button macro.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線基準點", "剖面線基準點", Chr(3) & Chr(3) & "_snapbase ")
        MyToolbarButton.SetBitmaps(".\idIcons\idSnapBase.bmp", ".\idIcons\idSnapBase.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        ' Like the SNAPBASE button, the XREF, XCLIP and XCLIPFRAME buttons start built-in
        ' behaviour directly and need no sub in this module.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "選擇設計平面圖", "選擇設計平面圖", Chr(3) & Chr(3) & "_xref ")
        MyToolbarButton.SetBitmaps(".\idIcons\idXRef.bmp", ".\idIcons\idXRef.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        ' XCLIP goes on to prompt for its own selection and options; the macro only starts it.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "繪製平面圖顯示區", "繪製平面圖顯示區", Chr(3) & Chr(3) & "_xclip ")
        MyToolbarButton.SetBitmaps(".\idIcons\idPlanView.bmp", ".\idIcons\idPlanView.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        ' DIESEL expression: it reads XCLIPFRAME and sends the command that sets the other value:
        ' 0 gives 1, and any other value, such as 1 or 2, gives 0.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "開關平面圖顯示框", "開關平面圖顯示框", "$M=$(if,$(eq,$(getvar,xclipframe),0)," & Chr(3) & Chr(3) & "_xclipframe 1," & Chr(3) & Chr(3) & "_xclipframe 0) ")
        MyToolbarButton.SetBitmaps(".\idIcons\idPlanViewOnOff.bmp", ".\idIcons\idPlanViewOnOff.bmp")

        ' The four view buttons come in the order B, A, C, D, with a separator after B.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "顯示天花配置圖", "顯示天花配置圖", "idDrawViewB" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idDrawViewB.bmp", ".\idIcons\idDrawViewB.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "顯示平面配置圖", "顯示平面配置圖", "idDrawViewA" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idDrawViewA.bmp", ".\idIcons\idDrawViewA.bmp")

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "顯示結構配置圖", "顯示結構配置圖", "idDrawViewC" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idDrawViewC.bmp", ".\idIcons\idDrawViewC.bmp")

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "顯示標準線構圖", "顯示標準線構圖", "idDrawViewD" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idDrawViewD.bmp", ".\idIcons\idDrawViewD.bmp")

        ' If Add raised an error, MyToolbar keeps its earlier value and the button calls fail
        ' quietly under On Error Resume Next. Looking the toolbar up by name lets visibility and
        ' position still apply to a toolbar with this name.
        MyToolbar = MyToolbars.Item("標準圖筆")
        MyToolbar.Visible = True
        ' Screen position in pixels; the second toolbar uses top 150, so the two sit one above the
        ' other.
        MyToolbar.left = 120
        MyToolbar.top = 180
    End Sub
    ''' <summary>
    ''' Builds the second toolbar in the same menu group, with the same error handling and
    ''' positioning steps as idDrawToolBarPens. Its first three buttons draw on layer 0 through
    ''' inline macros. The middle section repeats the pen buttons, and the rest start block,
    ''' attribute, layer and save commands.
    ''' </summary>
    Public Sub idToolBarEditDC()
        On Error Resume Next

        Dim MyMenuGroup As Autodesk.AutoCAD.Interop.AcadMenuGroup
        Dim MyToolbars As Autodesk.AutoCAD.Interop.AcadToolbars
        Dim MyToolbar As Autodesk.AutoCAD.Interop.AcadToolbar
        Dim MyToolbarButton As Autodesk.AutoCAD.Interop.AcadToolbarItem
        MyMenuGroup = ThisDrawing.Application.MenuGroups.Item(0)
        MyToolbars = MyMenuGroup.Toolbars
        ' This literal is looked up again before the toolbar is shown, so both places must change
        ' together.
        MyToolbar = MyToolbars.Add("繪製圖庫")

        ' The macro sets TILEMODE 1 (model space) and turns every layer on. It makes layer 0
        ' current with colour 1 and CONTINUOUS, sets object colour and linetype, then starts LINE.
        ' Spaces act as Enter, accepting defaults and ending -LAYER, so their count matters.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.50 實線（紅色）0", "0.50 實線（紅色）0", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer  _line" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT01.bmp", ".\idIcons\idT01.bmp")

        ' As above, but object colour 8 overrides the layer colour for new objects.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.10 實線（深灰）0", "0.10 實線（深灰）0", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1  _l CONTINUOUS   _-color 8 _-linetype _s _bylayer  _line" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT08.bmp", ".\idIcons\idT08.bmp")
        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)
        ' Object linetype HIDDEN; this macro does not load it, so it has to be in the drawing
        ' already.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.10 虛線（深灰）0", "0.10 虛線（深灰）0", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1  _l CONTINUOUS   _-color 8 _-linetype _s HIDDEN  _line" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT14.bmp", ".\idIcons\idT14.bmp")

        ' The pen buttons from here to the idDrawPen24 button repeat those of the first toolbar
        ' with the same labels, macros and bitmaps. An edit to one list is not reflected in the
        ' other.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.70 實線（暗紅）", "0.70 實線（暗紅）", "idDrawPen10" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT10.bmp", ".\idIcons\idT10.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.50 實線（紅色）", "0.50 實線（紅色）", "idDrawPen1" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT01.bmp", ".\idIcons\idT01.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.50 實線（黃色）", "0.50 實線（黃色）", "idDrawPen2" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT02.bmp", ".\idIcons\idT02.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.35 實線（綠色）", "0.35 實線（綠色）", "idDrawPen3" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT03.bmp", ".\idIcons\idT03.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.35 實線（青藍）", "0.35 實線（青藍）", "idDrawPen4" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT04.bmp", ".\idIcons\idT04.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.25 實線（藍色）", "0.25 實線（藍色）", "idDrawPen5" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT05.bmp", ".\idIcons\idT05.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.25 實線（紫紅）", "0.25 實線（紫紅）", "idDrawPen6" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT06.bmp", ".\idIcons\idT06.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.18 實線（白色）", "0.18 實線（白色）", "idDrawPen7" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT07.bmp", ".\idIcons\idT07.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.10 實線（深灰）", "0.10 實線（深灰）", "idDrawPen8" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT08.bmp", ".\idIcons\idT08.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.10 實線（淺灰）", "0.10 實線（淺灰）", "idDrawPen9" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT09.bmp", ".\idIcons\idT09.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.35 虛線（綠色）", "0.35 虛線（綠色）", "idDrawPen11" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT11.bmp", ".\idIcons\idT11.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "0.10 虛線（深灰）", "0.10 虛線（深灰）", "idDrawPen14" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT14.bmp", ".\idIcons\idT14.bmp")

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "中  心  線 （淺灰）", "中  心  線 （淺灰）", "idDrawPen12" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT12.bmp", ".\idIcons\idT12.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "標註尺寸 （淺灰）", "標註尺寸 （淺灰）", "idDrawPen13" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idDim.bmp", ".\idIcons\idDim.bmp")

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "詳大樣框 （紅色）", "詳大樣框 （紅色）", "idDrawPen15" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT15.bmp", ".\idIcons\idT15.bmp")

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "多行文字 （深灰）", "多行文字 （深灰）", "idDrawPen16" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT16.bmp", ".\idIcons\idT16.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "單行文字 （深灰）", "單行文字 （深灰）", "idDrawPen17" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT17.bmp", ".\idIcons\idT17.bmp")

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（1. 純黑色）", "剖面線（1. 純黑色）", "idDrawPen18" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT18.bmp", ".\idIcons\idT18.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（2. 暗灰階）", "剖面線（2. 暗灰階）", "idDrawPen19" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT19.bmp", ".\idIcons\idT19.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（3. 深灰階）", "剖面線（3. 深灰階）", "idDrawPen20" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT20.bmp", ".\idIcons\idT20.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（4. 中灰階）", "剖面線（4. 中灰階）", "idDrawPen21" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT21.bmp", ".\idIcons\idT21.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（5. 淺灰階）", "剖面線（5. 淺灰階）", "idDrawPen22" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT22.bmp", ".\idIcons\idT22.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（6. 淡灰階）", "剖面線（6. 淡灰階）", "idDrawPen23" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT23.bmp", ".\idIcons\idT23.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線（7. 純白色）", "剖面線（7. 純白色）", "idDrawPen24" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idT24.bmp", ".\idIcons\idT24.bmp")

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "剖面線基準點", "剖面線基準點", Chr(3) & Chr(3) & "_snapbase ")
        MyToolbarButton.SetBitmaps(".\idIcons\idSnapBase.bmp", ".\idIcons\idSnapBase.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        ' Each of these buttons cancels any running command with two Ctrl+C and starts one
        ' built-in command. The trailing space acts as Enter, and the command then prompts as
        ' usual.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "定義屬性", "定義屬性", Chr(3) & Chr(3) & "_attdef ")
        MyToolbarButton.SetBitmaps(".\idIcons\idEB01.bmp", ".\idIcons\idEB01.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "編輯屬性定義", "編輯屬性定義", Chr(3) & Chr(3) & "_eattedit ")
        MyToolbarButton.SetBitmaps(".\idIcons\idEB05.bmp", ".\idIcons\idEB05.bmp")
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "建立圖塊", "建立圖塊", Chr(3) & Chr(3) & "_block ")
        MyToolbarButton.SetBitmaps(".\idIcons\idEB02.bmp", ".\idIcons\idEB02.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "圖塊屬性管理員", "圖塊屬性管理員", Chr(3) & Chr(3) & "_battman ")
        MyToolbarButton.SetBitmaps(".\idIcons\idEB06.bmp", ".\idIcons\idEB06.bmp")

        ' The backslash pauses the macro for the user's selection before the option is sent.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "分解成「繪製圖層」", "分解成「繪製圖層」", Chr(3) & Chr(3) & "_xplode \ _i  ")
        MyToolbarButton.SetBitmaps(".\idIcons\idEB08.bmp", ".\idIcons\idEB08.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        ' Only this button has a help string that differs from its name. The vbCr at the end does
        ' the same as the trailing space in the other macros.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "變更為目前圖層", "將選取的物件的圖層性質變更為目前圖層", Chr(3) & Chr(3) & "_laycur" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idLaycur.bmp", ".\idIcons\idLaycur.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)
        ' Like the pen buttons, this types a command name with no Ctrl+C prefix, so the click does
        ' something only if idBlocksManage is known as a command.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "圖塊計算器", "圖塊計算器", "idBlocksManage" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idBlocksName.bmp", ".\idIcons\idBlocksName.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        ' Layer 0, object colour and linetype are reset to the same defaults as the first button
        ' before QSAVE, so the drawing is saved with those settings current.
        MyToolbarButton = MyToolbar.AddToolbarButton(MyToolbar.Count + 1, "儲存圖面", "儲存圖面", Chr(3) & Chr(3) & "_tilemode 1 _-layer _on * _m 0 _c 1  _l CONTINUOUS   _-color _bylayer _-linetype _s _bylayer  _qsave" & vbCr)
        MyToolbarButton.SetBitmaps(".\idIcons\idSave.bmp", ".\idIcons\idSave.bmp")

        MyToolbarButton = MyToolbar.AddSeparator(MyToolbar.Count + 1)

        ' Looked up by name for the same reason as in idDrawToolBarPens.
        MyToolbar = MyToolbars.Item("繪製圖庫")
        MyToolbar.Visible = True
        MyToolbar.left = 120         '工具列顯示位置（X軸）
        MyToolbar.top = 150           '工具列顯示位置（Y軸）
    End Sub
    ''' <summary>
    ''' Only records the chosen library; idActiveDrawDC opens it.
    ''' </summary>
    Public Sub idActiveDrawNameE()
        On Error Resume Next

        ' This text must equal the matching Case label in idActiveDrawDC character for character.
        ' Under the default binary comparison, any difference falls to Case Else.
        idActiveDraw = "立面圖庫"
    End Sub
    Public Sub idActiveDrawNameD()
        On Error Resume Next

        ' Each idActiveDrawName sub differs only in its literal. idActiveDraw lives in the module,
        ' so the choice stays until another of these subs runs and is shared by every open
        ' drawing.
        idActiveDraw = "大樣圖庫"
    End Sub
    Public Sub idActiveDrawNameF()
        On Error Resume Next

        idActiveDraw = "傢俱圖庫"
    End Sub
    Public Sub idActiveDrawNameI()
        On Error Resume Next

        idActiveDraw = "索引圖庫"
    End Sub
    Public Sub idActiveDrawNameT()
        On Error Resume Next

        idActiveDraw = "封面圖庫"
    End Sub
    Public Sub idActiveDrawNameM()
        On Error Resume Next

        idActiveDraw = "我的圖庫"
    End Sub
    ''' <summary>
    ''' Reads idActiveDraw but never changes it, so repeated calls open the same library until
    ''' another idActiveDrawName sub runs.
    ''' </summary>
    Public Sub idActiveDrawDC()
        On Error Resume Next

        ' idActiveDraw is empty until one of the idActiveDrawName subs runs. Empty and unknown
        ' values fall to idDesignCenterM, the same as the last named library.
        Select Case idActiveDraw
            Case "立面圖庫"
                idDesignCenterE()
            Case "大樣圖庫"
                idDesignCenterD()
            Case "傢俱圖庫"
                idDesignCenterF()
            Case "索引圖庫"
                idDesignCenterI()
            Case "封面圖庫"
                idDesignCenterT()
            Case "我的圖庫"
                idDesignCenterM()
            Case Else
                idDesignCenterM()
        End Select

    End Sub

    ''' <summary>
    ''' Starts BOUNDARY at the command line after forcing polyline output, and the user then picks
    ''' the internal points. CShort gives SetVariable the 16-bit integer type that HPBOUND holds.
    ''' HPBOUND keeps the value after the command ends; it is not put back.
    ''' </summary>
    Public Sub idNewPolyline()
        On Error Resume Next

        ' HPBOUND 1 makes BOUNDARY create a polyline instead of a region; the hyphen form runs at
        ' the command line without the dialog.
        ThisDrawing.SetVariable("HPBOUND", CShort(1))
        ThisDrawing.SendCommand("_-boundary" & vbCr)

    End Sub

    ''' <summary>
    ''' Pen pattern shared by pens 1 to 10, 13 and 16 to 24. The sub gets or creates the layer, sets
    ''' colour and linetype, makes sure the layer can be current, makes it current and then starts a
    ''' command.
    ''' </summary>
    Public Sub idDrawPen1()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Add returns the existing layer when T01 is already in the drawing, so every click resets
        ' its colour and linetype to the pen values.
        MyLayer = ThisDrawing.Layers.Add("T01")
        ' The color property takes an AutoCAD Color Index number. Pens 1 to 9 use their own
        ' number, so T01 gets 1.
        MyLayer.color = 1
        ' CONTINUOUS is present in every drawing, so unlike pens 11, 12, 14 and 15 nothing has to
        ' be loaded first.
        MyLayer.Linetype = "CONTINUOUS"
        ' A view button may have switched this layer off; it is turned on before it becomes
        ' current.
        MyLayer.LayerOn = True
        ' A frozen layer cannot be made current, so Freeze is cleared first. If ActiveLayer failed
        ' here, the error would be skipped and the line would go to the previous current layer.
        MyLayer.Freeze = False
        ' The pen subs set layer properties only. An object colour or linetype set earlier stays
        ' in force for new objects, for example one set by the inline macros of the second
        ' toolbar.
        ThisDrawing.ActiveLayer = MyLayer
        ' The carriage return acts as Enter, starting the command as if typed.
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    ''' <summary>
    ''' Same steps as idDrawPen1 with layer T02 and colour 2. Pens 3 to 9 repeat them with their own
    ''' layer name and colour.
    ''' </summary>
    Public Sub idDrawPen2()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T02")
        MyLayer.color = 2
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    Public Sub idDrawPen3()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T03")
        MyLayer.color = 3
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    Public Sub idDrawPen4()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T04")
        MyLayer.color = 4
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    Public Sub idDrawPen5()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T05")
        MyLayer.color = 5
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    Public Sub idDrawPen6()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T06")
        MyLayer.color = 6
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    Public Sub idDrawPen7()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T07")
        MyLayer.color = 7
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    Public Sub idDrawPen8()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T08")
        MyLayer.color = 8
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    Public Sub idDrawPen9()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T09")
        MyLayer.color = 9
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    Public Sub idDrawPen10()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T10")
        ' Among pens 1 to 10, pen 10 is the only one whose colour index differs from its number:
        ' layer T10 gets colour 12.
        MyLayer.color = 12
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    ''' <summary>
    ''' Makes sure HIDDEN is loaded, then follows the idDrawPen1 steps with layer T11 and colour 3.
    ''' </summary>
    Public Sub idDrawPen11()
        On Error Resume Next

        Dim i As Integer
        Dim MyLineType As String = ""
        ' Loading a linetype that is already in the drawing raises an error, so the table is
        ' searched first. The match is exact and case-sensitive under the default binary
        ' comparison.
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                MyLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        ' Only an empty MyLineType triggers Load. Linetype names in a drawing are not
        ' case-sensitive. If the drawing holds the name in other letters, the search misses it and
        ' Load raises the duplicate error, which is skipped, and the assignment below still finds
        ' the linetype.
        If MyLineType = "" Then
            ' Load takes the linetype name and an absolute .lin file path. If the file or the
            ' definition cannot be found, the error is skipped, the assignment below fails as
            ' well, and the layer keeps the linetype it had.
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T11")
        MyLayer.color = 3
        ' The linetype has to be in the drawing before it is assigned; the load above sees to
        ' that.
        MyLayer.Linetype = "HIDDEN"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    ''' <summary>
    ''' Same load-then-assign steps as idDrawPen11, with CENTER, layer T12 and colour 9.
    ''' </summary>
    Public Sub idDrawPen12()
        On Error Resume Next

        Dim i As Integer
        Dim MyLineType As String = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "CENTER" Then
                MyLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        ' Searched first for the same reason as in idDrawPen11.
        If MyLineType = "" Then
            ThisDrawing.Linetypes.Load("CENTER", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T12")
        MyLayer.color = 9
        MyLayer.Linetype = "CENTER"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    ''' <summary>
    ''' Sets up layer T13 like idDrawPen1 with colour 9, then shows a toolbar instead of starting a
    ''' command.
    ''' </summary>
    Public Sub idDrawPen13()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T13")
        MyLayer.color = 9
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ' Unlike the other pens this starts no drawing command. It shows the named toolbar, so
        ' dimensions drawn from it land on the current layer T13.
        ThisDrawing.SendCommand("_-toolbar 標註 _s" & vbCr)

    End Sub

    ''' <summary>
    ''' Same load-then-assign steps as idDrawPen11, with layer T14 and colour 8.
    ''' </summary>
    Public Sub idDrawPen14()
        On Error Resume Next

        Dim i As Integer
        Dim MyLineType As String = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "HIDDEN" Then
                MyLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        ' Searched first for the same reason as in idDrawPen11.
        If MyLineType = "" Then
            ThisDrawing.Linetypes.Load("HIDDEN", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T14")
        MyLayer.color = 8
        MyLayer.Linetype = "HIDDEN"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_line" & vbCr)

    End Sub

    ''' <summary>
    ''' Same load-then-assign steps, with DIVIDE2, layer T15 and colour 1, ending in RECTANG.
    ''' </summary>
    Public Sub idDrawPen15()
        On Error Resume Next

        Dim i As Integer
        Dim MyLineType As String = ""
        For i = 0 To ThisDrawing.Linetypes.Count - 1
            If ThisDrawing.Linetypes.Item(i).Name = "DIVIDE2" Then
                MyLineType = ThisDrawing.Linetypes.Item(i).Name
            End If
        Next
        ' Searched first for the same reason as in idDrawPen11.
        If MyLineType = "" Then
            ThisDrawing.Linetypes.Load("DIVIDE2", "C:\室內設計中心\圖面型式\acadiso.lin")
        End If

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T15")
        MyLayer.color = 1
        MyLayer.Linetype = "DIVIDE2"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ' RECTANG draws a polyline, which shows the DIVIDE2 linetype of T15 when the current
        ' object linetype is ByLayer.
        ThisDrawing.SendCommand("_rectang" & vbCr)

    End Sub

    ''' <summary>
    ''' Same steps as idDrawPen1 with layer T16 and colour 8, ending in MTEXT. idDrawPen17 differs
    ''' only in layer T17 and DTEXT.
    ''' </summary>
    Public Sub idDrawPen16()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T16")
        MyLayer.color = 8
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_mtext" & vbCr)

    End Sub

    Public Sub idDrawPen17()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T17")
        MyLayer.color = 8
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_dtext" & vbCr)

    End Sub

    ''' <summary>
    ''' Same layer steps with T18 and colour 7. Pens 19 to 24 differ only in layer name and grey
    ''' colour index.
    ''' </summary>
    Public Sub idDrawPen18()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T18")
        MyLayer.color = 7
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ' Opens DesignCenter at the hatch pattern file so a pattern can be dragged in; the hatch
        ' is created on the current layer.
        ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)


    End Sub

    Public Sub idDrawPen19()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T19")
        ' 250 to 255 are the grey shades of the AutoCAD Color Index, darkest to lightest, one each
        ' for pens 19 to 24.
        MyLayer.color = 250
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ' The three parts of the string are processed in turn. ADCENTER opens the palette,
        ' ADCNAVIGATE then prompts for a path, and the final vbCr submits the path.
        ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)


    End Sub

    Public Sub idDrawPen20()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T20")
        MyLayer.color = 251
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)


    End Sub

    Public Sub idDrawPen21()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T21")
        MyLayer.color = 252
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)


    End Sub

    Public Sub idDrawPen22()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T22")
        MyLayer.color = 253
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)


    End Sub

    Public Sub idDrawPen23()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T23")
        MyLayer.color = 254
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)


    End Sub

    Public Sub idDrawPen24()
        On Error Resume Next

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        MyLayer = ThisDrawing.Layers.Add("T24")
        MyLayer.color = 255
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer
        ThisDrawing.SendCommand("_adcenter" & vbCr & "_adcnavigate" & vbCr & "C:\室內設計中心\圖面型式\acadiso.pat" & vbCr)


    End Sub

    ''' <summary>
    ''' Same files and steps as idDrawViewA.
    ''' </summary>
    Public Sub idDrawYZShow()
        On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        For Each MyLayer In ThisDrawing.Layers
            MyLayer.LayerOn = False
        Next
        MyLayer = ThisDrawing.Layers.Item("0")
        MyLayer.color = 7
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer

        Dim MyName As String = ""
        Dim MyColor As Integer
        Dim MyLineType As String = ""
        Dim Mybool As Boolean
        Dim txtFile As String

        txtFile = "C:\室內設計中心\我的圖面\繪圖圖面\A_平面配置圖.txt"
        If My.Computer.FileSystem.FileExists(txtFile) Then
            FileOpen(1, txtFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                ' Input fills each variable from the next comma-separated field. A field that
                ' cannot convert, such as text where the colour number belongs, raises an error
                ' that the Err.Number check below catches.
                Input(1, MyName)
                Input(1, MyColor)
                Input(1, MyLineType)
                Input(1, Mybool)
                i = i + 1
                ' Colour 0 is rejected together with an empty name or linetype.
                If (Err.Number <> 0 Or MyName = "" Or MyColor = 0 Or MyLineType = "") Then
                    MsgBox(txtFile & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & CStr(i) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", txtFile)
                    Exit Sub
                End If

                ' Same suffix match as in idDrawViewA: the entry matches any layer name ending
                ' with it.
                MyName = "*" & MyName
                For Each MyLayer In ThisDrawing.Layers
                    If MyLayer.Name Like MyName Then
                        MyLayer.color = MyColor
                        MyLayer.Linetype = MyLineType
                        MyLayer.LayerOn = Mybool
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(txtFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        txtFile = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(txtFile) Then
            FileOpen(1, txtFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, MyName)
                Input(1, MyColor)
                Input(1, MyLineType)
                Input(1, Mybool)
                i = i + 1
                If (Err.Number <> 0 Or MyName = "" Or MyColor = 0 Or MyLineType = "") Then
                    MsgBox(txtFile & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & CStr(i) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", txtFile)
                    Exit Sub
                End If

                ' Same suffix match; this file runs second, so its settings win for layers matched
                ' by both.
                MyName = "*" & MyName
                For Each MyLayer In ThisDrawing.Layers
                    If MyLayer.Name Like MyName Then
                        MyLayer.color = MyColor
                        MyLayer.Linetype = MyLineType
                        MyLayer.LayerOn = Mybool
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(txtFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        ' Redraws the active viewport so the changed layer states show at once.
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
    End Sub

    ''' <summary>
    ''' Both file blocks share the record variables and file number 1. The second block starts only
    ''' after the first has closed its file or found none.
    ''' </summary>
    Public Sub idDrawViewA()
        On Error Resume Next

        ' The layer view is applied in model space.
        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        ' Every layer goes off first; only layers matched in the files with a True flag come back
        ' on.
        For Each MyLayer In ThisDrawing.Layers
            MyLayer.LayerOn = False
        Next
        ' Layer 0 exists in every drawing, so it is switched back on and made current to keep
        ' drawing on a visible layer.
        MyLayer = ThisDrawing.Layers.Item("0")
        ' Layer 0 is reset to colour 7 and CONTINUOUS on every call, but a record can still change
        ' it later. The entry 0 becomes the pattern *0, which matches layer 0 and also T10 and
        ' T20.
        MyLayer.color = 7
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer

        ' The record variables are declared once and reused, so each Input overwrites the value
        ' left by the previous record.
        Dim MyName As String = ""
        Dim MyColor As Integer
        Dim MyLineType As String = ""
        Dim Mybool As Boolean
        Dim txtFile As String

        txtFile = "C:\室內設計中心\我的圖面\繪圖圖面\A_平面配置圖.txt"
        If My.Computer.FileSystem.FileExists(txtFile) Then
            ' File number 1 is fixed. It is closed on both the normal and the error path, so the
            ' next block can open number 1 again.
            FileOpen(1, txtFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                ' Err.Clear is needed because an error raised while applying the previous record,
                ' such as an unknown linetype, stays in Err under On Error Resume Next. Without
                ' the clear, it would be reported as a bad record here.
                Err.Clear()
                Input(1, MyName)
                Input(1, MyColor)
                Input(1, MyLineType)
                Input(1, Mybool)
                i = i + 1
                ' Input reads comma-separated fields, four per record: name, colour index,
                ' linetype and on/off flag. i counts records, not text lines. One bad record stops
                ' the whole view: the file is closed, opened in Notepad and the sub returns. That
                ' skips the second file and the Regen, and the layers switched off above stay off.
                If (Err.Number <> 0 Or MyName = "" Or MyColor = 0 Or MyLineType = "") Then
                    MsgBox(txtFile & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & CStr(i) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    ' Process.Start returns without waiting for Notepad, so the sub ends while the
                    ' file is still open in the editor.
                    Process.Start("notepad.exe", txtFile)
                    Exit Sub
                End If

                ' The leading * makes Like match any layer whose name ends with the entry. An
                ' entry T01 matches both T01 and a name such as PLAN|T01. The entry is itself a
                ' Like pattern, so ?, # and [ ] in it act as wildcards.
                MyName = "*" & MyName
                ' Records are applied in file order, so a later record that matches the same layer
                ' overrides an earlier one.
                For Each MyLayer In ThisDrawing.Layers
                    ' Under the default binary comparison Like is case-sensitive, so an entry t01
                    ' does not match layer T01.
                    If MyLayer.Name Like MyName Then
                        MyLayer.color = MyColor
                        ' If the linetype is not loaded in the drawing, this assignment fails and
                        ' is skipped. The layer keeps its old linetype, but the colour above and
                        ' the on/off flag below still apply.
                        MyLayer.Linetype = MyLineType
                        ' The flag sets visibility only; it neither freezes nor thaws the layer.
                        MyLayer.LayerOn = Mybool
                    End If
                Next
            Loop
            FileClose(1)
        Else
            ' A missing file is reported but does not stop the sub; the other file is still
            ' applied and the view regenerated.
            MsgBox(txtFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        ' This file is applied after the first, so for a layer matched by both files its settings
        ' win.
        txtFile = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(txtFile) Then
            FileOpen(1, txtFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, MyName)
                Input(1, MyColor)
                Input(1, MyLineType)
                Input(1, Mybool)
                i = i + 1
                If (Err.Number <> 0 Or MyName = "" Or MyColor = 0 Or MyLineType = "") Then
                    MsgBox(txtFile & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & CStr(i) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", txtFile)
                    Exit Sub
                End If

                ' Same suffix match as above.
                MyName = "*" & MyName
                For Each MyLayer In ThisDrawing.Layers
                    If MyLayer.Name Like MyName Then
                        MyLayer.color = MyColor
                        MyLayer.Linetype = MyLineType
                        MyLayer.LayerOn = Mybool
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(txtFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        ' This line is also reached when both files are missing. The view then shows only layer 0,
        ' since every other layer was switched off above.
        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
    End Sub

    ''' <summary>
    ''' Same steps as idDrawViewA with the B_ file first, then the YZ_ file, then a reference step
    ''' that runs on every other call.
    ''' </summary>
    Public Sub idDrawViewB()
        On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        For Each MyLayer In ThisDrawing.Layers
            MyLayer.LayerOn = False
        Next
        MyLayer = ThisDrawing.Layers.Item("0")
        MyLayer.color = 7
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer

        Dim MyName As String = ""
        Dim MyColor As Integer
        Dim MyLineType As String = ""
        Dim Mybool As Boolean
        Dim txtFile As String

        txtFile = "C:\室內設計中心\我的圖面\繪圖圖面\B_天花配置圖.txt"
        If My.Computer.FileSystem.FileExists(txtFile) Then
            FileOpen(1, txtFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, MyName)
                Input(1, MyColor)
                Input(1, MyLineType)
                Input(1, Mybool)
                i = i + 1
                If (Err.Number <> 0 Or MyName = "" Or MyColor = 0 Or MyLineType = "") Then
                    MsgBox(txtFile & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & CStr(i) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", txtFile)
                    Exit Sub
                End If

                ' Same suffix match as in idDrawViewA.
                MyName = "*" & MyName
                For Each MyLayer In ThisDrawing.Layers
                    If MyLayer.Name Like MyName Then
                        MyLayer.color = MyColor
                        MyLayer.Linetype = MyLineType
                        MyLayer.LayerOn = Mybool
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(txtFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        ' Applied after the ceiling file, so it overrides it for layers both files match.
        txtFile = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(txtFile) Then
            FileOpen(1, txtFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, MyName)
                Input(1, MyColor)
                Input(1, MyLineType)
                Input(1, Mybool)
                i = i + 1
                If (Err.Number <> 0 Or MyName = "" Or MyColor = 0 Or MyLineType = "") Then
                    MsgBox(txtFile & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & CStr(i) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", txtFile)
                    Exit Sub
                End If

                ' Same suffix match as above.
                MyName = "*" & MyName
                For Each MyLayer In ThisDrawing.Layers
                    If MyLayer.Name Like MyName Then
                        MyLayer.color = MyColor
                        MyLayer.Linetype = MyLineType
                        MyLayer.LayerOn = Mybool
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(txtFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        ' The flag starts False, so the first click sets it True and skips the reference calls.
        ' The second click sets it back to False and runs them, so the reference layers follow
        ' every other click, not every click.
        If idDrawPenRef = True Then idDrawPenRef = False Else idDrawPenRef = True

        ' A click that stops on a bad record returns before the toggle, so the flag does not
        ' change on that click. idDrawViewA, idDrawViewC, idDrawViewD and idDrawYZShow neither
        ' read nor change the flag.
        If idDrawPenRef = False Then
            ' These run after both files have been applied and before the Regen below. What they
            ' change is not overwritten by the files in this call and shows in the same
            ' regeneration.
            idDrawRefQ()
            idDrawRefDoor()
            idDrawRefAB()
            idDrawRefEB()
            idDrawRefFB()
            idDrawRefGB()

        End If

        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)

    End Sub
    ''' <summary>
    ''' Same steps as idDrawViewA with a different first file. It has no reference step, so
    ''' idDrawPenRef is untouched.
    ''' </summary>
    Public Sub idDrawViewC()
        On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        For Each MyLayer In ThisDrawing.Layers
            MyLayer.LayerOn = False
        Next
        MyLayer = ThisDrawing.Layers.Item("0")
        MyLayer.color = 7
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer

        Dim MyName As String = ""
        Dim MyColor As Integer
        Dim MyLineType As String = ""
        Dim Mybool As Boolean
        Dim txtFile As String

        ' The first file comes from the reference drawings folder; the second is the same file the
        ' other views read last.
        txtFile = "C:\室內設計中心\我的圖面\繪圖參考圖面\DrawRefYZ_繪圖參考平面結構圖.txt"
        If My.Computer.FileSystem.FileExists(txtFile) Then
            FileOpen(1, txtFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, MyName)
                Input(1, MyColor)
                Input(1, MyLineType)
                Input(1, Mybool)
                i = i + 1
                ' Same record check as in idDrawViewA. The message and Notepad use txtFile, so the
                ' user is sent to the file that failed, here either of the two.
                If (Err.Number <> 0 Or MyName = "" Or MyColor = 0 Or MyLineType = "") Then
                    MsgBox(txtFile & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & CStr(i) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", txtFile)
                    Exit Sub
                End If

                ' Same suffix match as in idDrawViewA.
                MyName = "*" & MyName
                For Each MyLayer In ThisDrawing.Layers
                    If MyLayer.Name Like MyName Then
                        MyLayer.color = MyColor
                        MyLayer.Linetype = MyLineType
                        MyLayer.LayerOn = Mybool
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(txtFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        txtFile = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(txtFile) Then
            FileOpen(1, txtFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, MyName)
                Input(1, MyColor)
                Input(1, MyLineType)
                Input(1, Mybool)
                i = i + 1
                If (Err.Number <> 0 Or MyName = "" Or MyColor = 0 Or MyLineType = "") Then
                    MsgBox(txtFile & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & CStr(i) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", txtFile)
                    Exit Sub
                End If

                ' Same suffix match as above.
                MyName = "*" & MyName
                For Each MyLayer In ThisDrawing.Layers
                    If MyLayer.Name Like MyName Then
                        MyLayer.color = MyColor
                        MyLayer.Linetype = MyLineType
                        MyLayer.LayerOn = Mybool
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(txtFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)

    End Sub
    ''' <summary>
    ''' Only one file is read here, so only layers named in it come back on.
    ''' </summary>
    Public Sub idDrawViewD()
        On Error Resume Next

        ThisDrawing.ActiveSpace = Autodesk.AutoCAD.Interop.Common.AcActiveSpace.acModelSpace

        Dim MyLayer As Autodesk.AutoCAD.Interop.Common.AcadLayer
        For Each MyLayer In ThisDrawing.Layers
            MyLayer.LayerOn = False
        Next
        MyLayer = ThisDrawing.Layers.Item("0")
        MyLayer.color = 7
        MyLayer.Linetype = "CONTINUOUS"
        MyLayer.LayerOn = True
        MyLayer.Freeze = False
        ThisDrawing.ActiveLayer = MyLayer

        Dim MyName As String = ""
        Dim MyColor As Integer
        Dim MyLineType As String = ""
        Dim Mybool As Boolean
        Dim txtFile As String

        ' If this file is missing, the message is shown and every layer but 0 stays off through
        ' the Regen.
        txtFile = "C:\室內設計中心\我的圖面\繪圖圖面\YZ_立面大樣圖.txt"
        If My.Computer.FileSystem.FileExists(txtFile) Then
            FileOpen(1, txtFile, Microsoft.VisualBasic.OpenMode.Input)
            Dim i As Integer = 0
            Do While Not EOF(1)
                Err.Clear()
                Input(1, MyName)
                Input(1, MyColor)
                Input(1, MyLineType)
                Input(1, Mybool)
                i = i + 1
                If (Err.Number <> 0 Or MyName = "" Or MyColor = 0 Or MyLineType = "") Then
                    MsgBox(txtFile & " 檔案不正確。" & Chr(13) & Chr(10) & "第 " & CStr(i) & " 行錯誤，名稱、顏色、線型項目不可以空白或空行。", vbCritical, "draleLia室內設計師")
                    FileClose(1)
                    Process.Start("notepad.exe", txtFile)
                    Exit Sub
                End If

                ' Same suffix match as in idDrawViewA.
                MyName = "*" & MyName
                For Each MyLayer In ThisDrawing.Layers
                    If MyLayer.Name Like MyName Then
                        MyLayer.color = MyColor
                        MyLayer.Linetype = MyLineType
                        MyLayer.LayerOn = Mybool
                    End If
                Next
            Loop
            FileClose(1)
        Else
            MsgBox(txtFile & " 檔案不存在。", vbCritical, "draleLia室內設計師")
        End If

        ThisDrawing.Regen(Autodesk.AutoCAD.Interop.Common.AcRegenType.acActiveViewport)
    End Sub


End Module
