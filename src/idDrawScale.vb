Imports System.Runtime.InteropServices
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.Colors
Imports Autodesk.AutoCAD.GraphicsInterface

''' <summary>
''' Each public method is one fixed preset with no input. The All methods set DIMSCALE and reapply
''' the style to every dimension. The One methods set DIMSCALE only for dimensions drawn afterwards.
''' The CM and MM methods change only DIMLFAC and leave DIMSCALE alone.
''' </summary>
Module idDrawScale

    ''' <summary>
    ''' These module fields are set once, when the module is first used. They keep referring to that
    ''' document and database even after the user switches to another drawing.
    ''' </summary>
    Dim idDocument As Document = Application.DocumentManager.MdiActiveDocument
    ''' <summary>
    ''' Read from MdiActiveDocument a second time instead of through idDocument, but during the same
    ''' initialisation pass, so both fields start out tied to the same drawing.
    ''' </summary>
    Dim idEditor As Editor = Application.DocumentManager.MdiActiveDocument.Editor
    ''' <summary>
    ''' Taken from the host's working database rather than from idDocument.Database, so it holds
    ''' whichever database is the working one at first use. That database need not belong to the
    ''' document idDocument refers to.
    ''' </summary>
    Dim idDatabase As Database = HostApplicationServices.WorkingDatabase
    ''' <summary>
    ''' Read again on every use, so each command acts on the document that is active at the moment
    ''' it runs.
    ''' </summary>
    Public ReadOnly Property ThisDrawing As AcadDocument
        Get
            ' GetAcadDocument gives the COM AcadDocument behind the managed Document, and every
            ' preset below works through its ActiveSpace and SendCommand members. If
            ' MdiActiveDocument is Nothing, this line raises an error in the caller. Each caller
            ' runs under On Error Resume Next, so the error lands in Err and is reported by that
            ' caller's Err.Number check.
            Return Application.DocumentManager.MdiActiveDocument.GetAcadDocument
        End Get
    End Property

    ''' <summary>
    ''' Centimetre preset: DIMLFAC 1 shows lengths exactly as drawn, and the change is then applied
    ''' to all dimensions. Running a scale preset afterwards does not undo this, because it does not
    ''' touch DIMLFAC.
    ''' </summary>
    Public Sub idDimScaleCM()

        ' With errors ignored, a failing COM call is skipped; the error is then shown in place of
        ' the message box. This holds for every method in this module.
        On Error Resume Next
        ' Model space is made active before any command text is queued, so the settings string
        ' starts from model space.
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ' The leading underscore asks for the English command name, so the text also works in a
        ' localized AutoCAD. _adcclose closes the DesignCenter palette. It is sent as its own
        ' string ending in vbCr, so it is submitted as a complete command before the settings
        ' string is queued behind it.
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' This text is typed into the command line, where each space acts as Enter. TILEMODE is
        ' set to 1 and DIMLFAC to 1. Then -DIMSTYLE Apply is answered with All to pick every
        ' object, and the closing vbCr ends the selection. Moving or dropping a space changes
        ' which prompt gets each token.
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimlfac 1 " &
                              "_-dimstyle _apply _all " & vbCr)
		' Err keeps the most recent error raised by any of the calls above, and a later call that
		' succeeds does not clear it. This single check therefore covers the space switch and both
		' SendCommand calls. Exit Sub skips the success message, so the user sees either the error
		' text or the unit message, never both.
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		' SendCommand queues text for the command line. This message box can appear before the
		' queued commands have finished running.
		MsgBox("    標註單位：公分 cm       " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' Millimetre preset: DIMLFAC 10 multiplies each measured length by ten before it is written. A
    ''' segment drawn 25 units long is labelled 250 instead of 25. Like the CM preset, it leaves
    ''' DIMSCALE alone, so the size of text and arrows does not change.
    ''' </summary>
    Public Sub idDimScaleMM()

        ' The same steps run here in the same order as in idDimScaleCM. Only the DIMLFAC value and
        ' the first line of the message differ, so a change to the order of steps in one of the
        ' two methods belongs in the other as well.
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' Setting DIMLFAC alone only changes the variable. The following _-dimstyle _apply _all
        ' copies it into the dimensions already placed. Without that step, existing dimensions
        ' would keep showing lengths under the old factor, and only new ones would use 10.
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimlfac 10 " &
                              "_-dimstyle _apply _all " & vbCr)
		' Err.Description here is the text of the most recent failing call among the three above,
		' shown under the same title as the success message.
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		' The first line names the unit: 公分 in the CM preset, 公釐 here. The second line, 整張圖面,
		' marks the change as covering the whole drawing, the same second line the All presets
		' show.
		MsgBox("    標註單位：公釐 mm       " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' The DIMSCALE token and the scale shown in the message are separate literals with nothing
    ''' linking them. When adding or changing a preset, edit both.
    ''' </summary>
    Public Sub idDimScaleAll1_1()

        ' On Error Resume Next also covers the ThisDrawing property. An error raised while it
        ' fetches the COM document is caught here and reaches the check after the SendCommand
        ' calls.
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ' DIMSCALE is one tenth of the scale's denominator, so 1:1 is sent as 1/10, 1:50 as 5 and
        ' 1:1000 as 100. Every All and One method follows this rule, and any new scale must too.
        ' The fraction is passed to the command line as typed text, not computed here.
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 1/10 " &
                              "_-dimstyle _apply _all " & vbCr)
		' The DIMSCALE token and the Apply step travel in one SendCommand string, so they reach
		' the command line in that order. If the Apply came first, it would restyle the dimensions
		' with the previous DIMSCALE.
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		' The padding inside each scale label drops one space per extra digit of the ratio: 1 / 1
		' is followed by eight spaces, 1 / 10 by seven, 1 / 100 by six and 1 / 1000 by five. This
		' keeps the line about the same width in every preset.
		MsgBox("    標註比例：1 / 1        " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:2 gives 2/10 = 0.2. A dimension style whose text height is 2.5 then draws its text 0.5
    ''' units tall.
    ''' </summary>
    Public Sub idDimScaleAll1_2()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 2/10 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 2        " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:3 gives 3/10, which the command line reads as 0.3. Each size the dimension style scales
    ''' through DIMSCALE, such as text height and arrow size, is multiplied by that value.
    ''' </summary>
    Public Sub idDimScaleAll1_3()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 3/10 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 3        " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:4 gives 4/10 = 0.4, so an arrow size of 2.5 in the style is drawn 1 unit long.
    ''' </summary>
    Public Sub idDimScaleAll1_4()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 4/10 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 4        " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:5 gives 5/10 = 0.5. idDimScaleAll1_50 sends 5, ten times as much, matching the factor of
    ''' ten between the two denominators.
    ''' </summary>
    Public Sub idDimScaleAll1_5()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 5/10 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 5        " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:6 gives 6/10 = 0.6, so a text height of 2.5 becomes 1.5 units.
    ''' </summary>
    Public Sub idDimScaleAll1_6()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 6/10 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 6        " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' The fractional series goes 1, 2, 3, 4, 5, 6 and then 8, with no 1:7 or 1:9 preset. The tens
    ''' and the One presets show the same gaps, so a new scale needs a new method in both sets.
    ''' </summary>
    Public Sub idDimScaleAll1_8()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 8/10 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 8        " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:10 is the base case with DIMSCALE 1. Smaller denominators need fractions below 1, and
    ''' larger ones are whole numbers up to 100.
    ''' </summary>
    Public Sub idDimScaleAll1_10()

        ' Here DIMSCALE 1 leaves the style's sizes unchanged: a text height of 2.5 stays 2.5
        ' units. This is the only All preset whose value is neither a fraction nor above 1.
        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 1 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 10       " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:20 gives 20 / 10 = 2, so a text height of 2.5 is drawn 5 units tall.
    ''' </summary>
    Public Sub idDimScaleAll1_20()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 2 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 20       " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:30 gives 3, so arrows set to 2.5 become 7.5 units long.
    ''' </summary>
    Public Sub idDimScaleAll1_30()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 3 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 30       " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:40 gives 4, so a text height of 2.5 becomes 10 units.
    ''' </summary>
    Public Sub idDimScaleAll1_40()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 4 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 40       " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleAll1_50()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 5 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 50       " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:60 gives 6, so a text height of 2.5 is drawn 15 units tall.
    ''' </summary>
    Public Sub idDimScaleAll1_60()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 6 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 60       " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:80 gives 8. As with the fractions, the series skips 70 and 90.
    ''' </summary>
    Public Sub idDimScaleAll1_80()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 8 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 80       " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:100 gives 10, the first two-digit DIMSCALE, so a text height of 2.5 becomes 25 units.
    ''' </summary>
    Public Sub idDimScaleAll1_100()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 10 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 100      " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:120 gives 12. Between 1:100 and 1:200, the only other presets are 1:150 and 1:180.
    ''' </summary>
    Public Sub idDimScaleAll1_120()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 12 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 120      " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:150 gives 15, so a text height of 2.5 becomes 37.5 units.
    ''' </summary>
    Public Sub idDimScaleAll1_150()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 15 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 150      " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:180 gives 18, so arrows set to 2.5 are drawn 45 units long.
    ''' </summary>
    Public Sub idDimScaleAll1_180()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 18 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 180      " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:200 gives 20, so a text height of 2.5 becomes 50 units.
    ''' </summary>
    Public Sub idDimScaleAll1_200()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 20 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 200      " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:250 gives 25, so a text height of 2.5 becomes 62.5 units.
    ''' </summary>
    Public Sub idDimScaleAll1_250()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 25 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 250      " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:300 gives 30, so a text height of 2.5 becomes 75 units.
    ''' </summary>
    Public Sub idDimScaleAll1_300()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 30 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 300      " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:400 gives 40, so a text height of 2.5 becomes 100 units.
    ''' </summary>
    Public Sub idDimScaleAll1_400()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 40 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 400      " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:500 gives 50, so a text height of 2.5 becomes 125 units.
    ''' </summary>
    Public Sub idDimScaleAll1_500()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 50 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 500      " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:600 gives 60, so a text height of 2.5 becomes 150 units.
    ''' </summary>
    Public Sub idDimScaleAll1_600()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 60 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 600      " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:800 gives 80, so a text height of 2.5 becomes 200 units.
    ''' </summary>
    Public Sub idDimScaleAll1_800()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 80 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 800      " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' The largest All preset: 1:1000 gives 100, so a text height of 2.5 becomes 250 units on every
    ''' dimension after the Apply.
    ''' </summary>
    Public Sub idDimScaleAll1_1000()

        On Error Resume Next
        ThisDrawing.ActiveSpace = AcActiveSpace.acModelSpace
        ThisDrawing.SendCommand("_adcclose" & vbCr)
        ThisDrawing.SendCommand("_tilemode 1 " &
                              "_dimscale 100 " &
                              "_-dimstyle _apply _all " & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 1000     " & vbCrLf & _
			   "    標註範圍：整張圖面     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' The whole method is a single SendCommand, so the error check after it covers only that call
    ''' and the ThisDrawing read the call needs.
    ''' </summary>
    Public Sub idDimScaleOne1_1()

        On Error Resume Next
        ' Only the DIMSCALE variable changes and no Apply follows. Dimensions already in the
        ' drawing keep their size, and only dimensions drawn afterwards use the new value. The
        ' space is not switched either, so this acts in whichever space is current.
        ThisDrawing.SendCommand("_dimscale 1/10" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		' The second line reads 單一圖形 instead of 整張圖面. That line is what tells the user this preset
		' changed only the setting, not the dimensions already in the drawing.
		MsgBox("    標註比例：1 / 1        " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:2 sends 2/10 = 0.2. The next dimension drawn with a text height of 2.5 gets text 0.5 units
    ''' tall.
    ''' </summary>
    Public Sub idDimScaleOne1_2()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 2/10" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 2        " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:3 sends 3/10 = 0.3, so the next dimension with a text height of 2.5 gets text 0.75 units
    ''' tall.
    ''' </summary>
    Public Sub idDimScaleOne1_3()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 3/10" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 3        " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:4 sends 4/10 = 0.4, so arrows set to 2.5 on later dimensions are 1 unit long.
    ''' </summary>
    Public Sub idDimScaleOne1_4()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 4/10" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 4        " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:5 sends 5/10 = 0.5, half the 1:10 value.
    ''' </summary>
    Public Sub idDimScaleOne1_5()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 5/10" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 5        " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:6 sends 6/10 = 0.6, so a text height of 2.5 gives 1.5 units on later dimensions.
    ''' </summary>
    Public Sub idDimScaleOne1_6()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 6/10" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 6        " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:8 sends 8/10 = 0.8, so a text height of 2.5 gives 2 units on later dimensions.
    ''' </summary>
    Public Sub idDimScaleOne1_8()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 8/10" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 8        " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' The One presets use the same DIMSCALE values as the All presets of the same name. Keep the
    ''' two sets in step when a value changes.
    ''' </summary>
    Public Sub idDimScaleOne1_10()

        On Error Resume Next
        ' DIMSCALE 1 leaves the style's own sizes in force for the dimensions drawn next.
        ThisDrawing.SendCommand("_dimscale 1" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 10       " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:20 sends 2, so later dimensions with a text height of 2.5 get 5-unit text. Earlier
    ''' dimensions keep whatever size they had.
    ''' </summary>
    Public Sub idDimScaleOne1_20()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 2" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 20       " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleOne1_30()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 3" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 30       " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleOne1_40()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 4" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 40       " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:50 sends 5, so a text height of 2.5 gives 12.5 units on dimensions drawn afterwards.
    ''' </summary>
    Public Sub idDimScaleOne1_50()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 5" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 50       " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleOne1_60()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 6" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 60       " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleOne1_80()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 8" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 80       " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:100 sends 10, so a text height of 2.5 gives 25 units on dimensions drawn afterwards.
    ''' </summary>
    Public Sub idDimScaleOne1_100()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 10" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 100      " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleOne1_120()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 12" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 120      " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleOne1_150()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 15" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 150      " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleOne1_180()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 18" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 180      " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:200 sends 20, so a text height of 2.5 gives 50 units on dimensions drawn afterwards.
    ''' </summary>
    Public Sub idDimScaleOne1_200()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 20" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 200      " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleOne1_250()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 25" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 250      " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleOne1_300()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 30" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 300      " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleOne1_400()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 40" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 400      " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:500 sends 50, so a text height of 2.5 gives 125 units on dimensions drawn afterwards.
    ''' </summary>
    Public Sub idDimScaleOne1_500()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 50" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 500      " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleOne1_600()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 60" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 600      " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    Public Sub idDimScaleOne1_800()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 80" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 800      " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

    ''' <summary>
    ''' 1:1000 sends 100, the largest One value. A dimension drawn afterwards with a text height of
    ''' 2.5 has text 250 units tall, while dimensions drawn before keep theirs.
    ''' </summary>
    Public Sub idDimScaleOne1_1000()

        On Error Resume Next
        ThisDrawing.SendCommand("_dimscale 100" & vbCr)
		If Err.Number <> 0 Then MsgBox(Err.Description, vbOKOnly, "draleLia室內設計師") : Exit Sub
		MsgBox("    標註比例：1 / 1000      " & vbCrLf & _
			   "    標註範圍：單一圖形     ", vbOKOnly, "draleLia室內設計師")
	End Sub

End Module
