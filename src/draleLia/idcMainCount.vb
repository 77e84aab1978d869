#If nanoCAD Then
Imports Teigha.Geometry
Imports HostMgd.EditorInput
Imports Teigha.DatabaseServices
Imports HostMgd.ApplicationServices
#Else
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.ApplicationServices
#End If
Imports Microsoft.Office.Interop

Namespace draleLia
''' <summary>
''' Command registry for the add-in. Each method is exposed by its CommandMethod attribute, and the
''' string in that attribute is the name typed at the command line; the VB method name plays no part
''' in that. Every method forwards to the routine of the same name in idMainCount and does nothing
''' else, so all behaviour, prompts and drawing changes live there. The class has no fields, so the
''' per-document instance the host creates for instance command methods carries no state between
''' calls.
''' </summary>
Public Class idcMainCount

    'Call idCountToolBar - пересчет по изменениям
    'Call idMainCountToolBar - интерфейс вызова (в конструкторе AddIn)

    ' !< Public
    <Autodesk.AutoCAD.Runtime.CommandMethod("idMainCountToolBar", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idMainCountToolBar() 'real
        ' Every command here uses CommandFlags.Session. That runs it in the application context
        ' instead of the document context, so the host does not lock the active drawing. Any
        ' database change the called routine makes needs an explicit document lock taken inside
        ' idMainCount.
        Call idMainCount.idMainCountToolBar
    End Sub

    ''' <summary>
    ''' The attribute is written with the full Autodesk.AutoCAD.Runtime namespace and sits outside
    ''' the #If block at the top, so it reads the same in the nanoCAD build and in the other build.
    ''' Whichever host libraries are referenced must supply a CommandMethod attribute and a
    ''' CommandFlags type under that exact namespace, or the file does not compile. That holds for
    ''' every attribute in the class, not just this one.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountToolBar", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountToolBar() 'real
        ' Unlike idMainCountToolBar, this command is also meant to be called again after edits,
        ' per the header comment. It must tolerate being run repeatedly on the same drawing.
        Call idMainCount.idCountToolBar
    End Sub

    ''' <summary>
    ''' The four commands marked as debug are registered exactly like the rest. Anyone who types the
    ''' name can run them; the marking only records that users are not given them.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcAreaRegion", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcAreaRegion() 'отладка! пользователю не отдается
        ' Nothing wraps this call, here or in any other wrapper, in Try or On Error. An exception
        ' raised inside idMainCount passes straight out of the command method to the host. Any
        ' message, rollback or cleanup for a failed command therefore has to happen inside the
        ' called routine, because this layer adds none.
        Call idMainCount.idCalcAreaRegion
    End Sub

    ''' <summary>
    ''' Command names typed at the host command line are matched without regard to case, so
    ''' idcalcareapolyline and IDCALCAREAPOLYLINE both reach this method. The strings must still be
    ''' distinct across the class: two attributes carrying the same name, even spelled in different
    ''' case, would claim one command for two methods.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcAreaPolyline", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcAreaPolyline() 'отладка! пользователю не отдается
        ' No arguments are passed, here or anywhere else in the class. Whatever the routine needs,
        ' such as a selection, a point or a setting, it has to obtain itself, through its own
        ' prompts or state it already holds. Nothing the host collects before the command starts
        ' is handed over by this wrapper.
        Call idMainCount.idCalcAreaPolyline
    End Sub

    ''' <summary>
    ''' The host compares whole names, so typing idCalcLDim alone reaches neither this command nor
    ''' its partner below; only the full string with its last two letters runs a method.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcLDimCM", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcLDimCM() 'отладка! пользователю не отдается
        ' The CM and MM entries differ only in the last two letters of their strings and in the
        ' routine each calls, so whatever sets the two apart lives wholly in those two routines.
        Call idMainCount.idCalcLDimCM
    End Sub


    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcLDimMM", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcLDimMM() 'отладка! пользователю не отдается
        Call idMainCount.idCalcLDimMM
    End Sub

    ''' <summary>
    ''' A command method has to stay Public and take no parameters for the host to register it under
    ''' this attribute. Adding a parameter to this wrapper, or any other, breaks that contract for
    ''' the command name it carries, even though the call inside would still compile.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idBlocksManage", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idBlocksManage() 'real
        Call idMainCount.idBlocksManage
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcBlocksSelect", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcBlocksSelect() 'real
        Call idMainCount.idCalcBlocksSelect
    End Sub

    ''' <summary>
    ''' The Select and All variants are separate registrations. No idCalcBlocks command chooses
    ''' between them, so a toolbar button or menu macro has to name one of the two full strings.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcBlocksAll", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcBlocksAll() 'real
        Call idMainCount.idCalcBlocksAll
    End Sub

    ''' <summary>
    ''' idCalcEntity is the leading part of idCalcEntityCoordinates, yet the two are distinct
    ''' commands. Typing idCalcEntity runs this method only and never the Coordinates one, because
    ''' the host matches the whole name and not a prefix.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcEntity", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcEntity() 'real
        Call idMainCount.idCalcEntity
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcEntityCoordinates", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcEntityCoordinates() 'real
        Call idMainCount.idCalcEntityCoordinates
    End Sub

    ''' <summary>
    ''' idNewRegion and idNewRegionC, like idCountDimA and idCountDimAC, are told apart only by a
    ''' trailing C in the string. A macro that drops that letter runs the other command of the pair
    ''' without any error.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idNewRegion", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idNewRegion() 'real
        Call idMainCount.idNewRegion
    End Sub

    ''' <summary>
    ''' This pairs with idNewRegion above and differs only in the routine it calls. Changes to one
    ''' command's prompts or results usually need the same change in its partner.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idNewRegionC", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idNewRegionC() 'real С указанием точки вставки
        Call idMainCount.idNewRegionC()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountDimA", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountDimA() 'real
        Call idMainCount.idCountDimA
    End Sub

    ''' <summary>
    ''' Pairs with idCountDimA the same way idNewRegionC pairs with idNewRegion.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountDimAC", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountDimAC() 'real С указанием точки вставки
        Call idMainCount.idCountDimAC()
    End Sub

    ''' <summary>
    ''' idCountDrawB is registered before idCountDrawA. The host reads each attribute on its own, so
    ''' the order of entries in the class has no effect on which name runs which routine. Entries
    ''' can be moved or regrouped without changing behaviour.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountDrawB", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountDrawB() 'real
        Call idMainCount.idCountDrawB
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountDrawA", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountDrawA() 'real
        Call idMainCount.idCountDrawA
    End Sub

    ''' <summary>
    ''' The On and Off commands are separate entries with no argument. Both names must exist for the
    ''' setting to be switched either way from the command line or a toolbar button.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcAreaOn", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcAreaOn() 'real
        ' Running idCalcAreaOn twice in a row simply calls the routine twice. This wrapper keeps
        ' no flag of its own, so whether a repeated On is harmless depends entirely on
        ' idMainCount.
        Call idMainCount.idCalcAreaOn
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcAreaOff", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcAreaOff() 'real
        Call idMainCount.idCalcAreaOff
    End Sub

    ''' <summary>
    ''' idCountInfoShow sits between the two groups of switch commands but belongs to neither. It
    ''' has no Off counterpart in this class and is a single entry like the counting commands.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountInfoShow", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountInfoShow() 'real
        Call idMainCount.idCountInfoShow
    End Sub

    ''' <summary>
    ''' The S, W and D suffixes here match idCountAreaS, idCountAreaW and idCountAreaD further down.
    ''' Keep the three letters consistent across both groups when adding or renaming a variant.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcAreaRegionSOn", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcAreaRegionSOn() 'real
        ' The three region variants are On commands only. This class registers no
        ' idCalcAreaRegionSOff, idCalcAreaRegionWOff or idCalcAreaRegionDOff, so any way back from
        ' these settings has to come from some other registered command.
        Call idMainCount.idCalcAreaRegionSOn
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcAreaRegionWOn", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcAreaRegionWOn() 'real
        Call idMainCount.idCalcAreaRegionWOn
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCalcAreaRegionDOn", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCalcAreaRegionDOn() 'real
        ' Each of S, W and D has its own On command, so the choice among them is made by which
        ' name is typed. No shared command here takes the letter as input.
        Call idMainCount.idCalcAreaRegionDOn
    End Sub

    ''' <summary>
    ''' Another On/Off pair. Removing either half leaves no registered way to reach the other state.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idAreaNoOn", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idAreaNoOn() 'real
        ' idAreaNoOn and idAreaNoOff start with idArea, not with idCalcArea like the earlier
        ' switch pair. A macro written by analogy with idCalcAreaOn, such as idCalcAreaNoOn, names
        ' a command that this class does not register.
        Call idMainCount.idAreaNoOn
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idAreaNoOff", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idAreaNoOff() 'real
        Call idMainCount.idAreaNoOff
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountAreaS", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountAreaS() 'real
        ' The S, W and D area commands carry no On or Off suffix. Each is a single entry, and
        ' running one again just calls its routine again.
        Call idMainCount.idCountAreaS
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountAreaW", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountAreaW() 'real
        Call idMainCount.idCountAreaW
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountAreaD", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountAreaD() 'real
        Call idMainCount.idCountAreaD
    End Sub

    ''' <summary>
    ''' idCountA01 to idCountA16 are sixteen fixed entries. The number exists only in the name, so a
    ''' seventeenth needs both a new wrapper here and a matching idCountA17 in idMainCount. Names
    ''' are zero-padded to two digits, so "idCountA1" is not registered.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA01", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA01() 'real
        ' The numbering starts at 01, so there is no idCountA00. Typing idcounta01 in lower case
        ' still reaches this entry, because command names are matched without regard to case.
        Call idMainCount.idCountA01
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA02", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA02() 'real
        Call idMainCount.idCountA02
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA03", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA03() 'real
        Call idMainCount.idCountA03
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA04", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA04() 'real
        Call idMainCount.idCountA04
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA05", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA05() 'real
        Call idMainCount.idCountA05
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA06", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA06() 'real
        Call idMainCount.idCountA06
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA07", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA07() 'real
        Call idMainCount.idCountA07
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA08", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA08() 'real
        Call idMainCount.idCountA08
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA09", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA09() 'real
        Call idMainCount.idCountA09
    End Sub

    ''' <summary>
    ''' Every name in this run is exactly ten characters, idCountA plus two digits. For example
    ''' idCountA09 and idCountA10 have the same width, and any name built for the run must keep that
    ''' width to match.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA10", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA10() 'real
        Call idMainCount.idCountA10
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA11", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA11() 'real
        Call idMainCount.idCountA11
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA12", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA12() 'real
        Call idMainCount.idCountA12
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA13", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA13() 'real
        Call idMainCount.idCountA13
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA14", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA14() 'real
        Call idMainCount.idCountA14
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA15", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA15() 'real
        Call idMainCount.idCountA15
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountA16", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountA16() 'real
        ' This is the sixteenth and last numbered wrapper. A toolbar or macro that counts past 16
        ' and builds idCountA17 reaches no command here.
        Call idMainCount.idCountA16
    End Sub

    ''' <summary>
    ''' The letter commands skip some letters: there is no idCountA, C, D or Q in this group, and
    ''' YZ, XA, XC and XL are two-letter suffixes. A name outside the listed set is not registered
    ''' by this class.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountB", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountB() 'real
        ' The letter follows idCount directly with no digits. idCountB and idCountB01 are
        ' therefore different names, and only idCountB is registered.
        Call idMainCount.idCountB
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountE", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountE() 'real
        Call idMainCount.idCountE
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountF", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountF() 'real
        Call idMainCount.idCountF
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountG", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountG() 'real
        Call idMainCount.idCountG
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountH", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountH() 'real
        Call idMainCount.idCountH
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountI", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountI() 'real
        Call idMainCount.idCountI
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountJ", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountJ() 'real
        Call idMainCount.idCountJ
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountK", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountK() 'real
        Call idMainCount.idCountK
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountL", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountL() 'real
        Call idMainCount.idCountL
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountM", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountM() 'real
        Call idMainCount.idCountM
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountN", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountN() 'real
        Call idMainCount.idCountN
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountO", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountO() 'real
        Call idMainCount.idCountO
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountP", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountP() 'real
        Call idMainCount.idCountP
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountR", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountR() 'real
        Call idMainCount.idCountR
    End Sub

    ''' <summary>
    ''' idCountYZ is the only suffix starting with Y. Two-letter suffixes are matched in full, so
    ''' typing idCountY or idCountZ reaches no command in this class.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountYZ", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountYZ() 'real
        Call idMainCount.idCountYZ
    End Sub

    ''' <summary>
    ''' idCountXA, idCountXC and idCountXL share the X prefix. There is no idCountX and no
    ''' idCountXB, so each of the three has to be named exactly.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountXA", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountXA() 'real
        Call idMainCount.idCountXA
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountXC", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountXC() 'real
        Call idMainCount.idCountXC
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountXL", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountXL() 'real
        Call idMainCount.idCountXL
    End Sub

    ''' <summary>
    ''' idCountShowAll stands after the letter group. Because matching is by whole name, it does not
    ''' clash with idCountAreaS or the letter entries, even though they all share the idCount
    ''' prefix.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountShowAll", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountShowAll() 'real
        Call idMainCount.idCountShowAll
    End Sub

    ''' <summary>
    ''' idZA01 to idZA120 give one command per number, 120 in all. Padding is two digits up to 99,
    ''' and from 100 the name simply grows: idZA09, idZA10, idZA99, idZA100. "idZA9" or "idZA009"
    ''' are not registered.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA01", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA01() 'real
        ' idZA01 opens a run of 120 wrappers of the same shape. Each forwards to the routine with
        ' the identical name, so the number in the string and the number in the called routine
        ' have to agree. Copying a block and changing only one of them would send a command to the
        ' wrong routine with no error at load time.
        Call idMainCount.idZA01()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA02", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA02() 'real
        Call idMainCount.idZA02()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA03", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA03() 'real
        Call idMainCount.idZA03()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA04", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA04() 'real
        Call idMainCount.idZA04()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA05", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA05() 'real
        Call idMainCount.idZA05()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA06", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA06() 'real
        Call idMainCount.idZA06()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA07", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA07() 'real
        Call idMainCount.idZA07()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA08", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA08() 'real
        Call idMainCount.idZA08()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA09", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA09() 'real
        Call idMainCount.idZA09()
    End Sub

    ''' <summary>
    ''' Every name from idZA01 to idZA99 is six characters, idZA plus two digits. idZA09 above is
    ''' the last with a leading zero, and idZA10 here is the first plain two-digit number.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA10", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA10() 'real
        Call idMainCount.idZA10()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA11", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA11() 'real
        Call idMainCount.idZA11()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA12", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA12() 'real
        Call idMainCount.idZA12()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA13", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA13() 'real
        Call idMainCount.idZA13()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA14", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA14() 'real
        Call idMainCount.idZA14()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA15", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA15() 'real
        Call idMainCount.idZA15()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA16", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA16() 'real
        Call idMainCount.idZA16()
    End Sub
    ''' <summary>
    ''' Blank separators between entries vary from here on. That has no effect on registration; each
    ''' attribute binds only to the Sub directly below it.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA17", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA17() 'real
        ' The numbering has no gaps from 01 to 120. A macro can therefore form any name in the run
        ' by appending the number written with at least two digits, for example 7 gives idZA07 and
        ' 17 gives idZA17.
        Call idMainCount.idZA17()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA18", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA18() 'real
        Call idMainCount.idZA18()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA19", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA19() 'real
        Call idMainCount.idZA19()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA20", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA20() 'real
        Call idMainCount.idZA20()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA21", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA21() 'real
        Call idMainCount.idZA21()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA22", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA22() 'real
        Call idMainCount.idZA22()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA23", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA23() 'real
        Call idMainCount.idZA23()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA24", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA24() 'real
        Call idMainCount.idZA24()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA25", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA25() 'real
        Call idMainCount.idZA25()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA26", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA26() 'real
        Call idMainCount.idZA26()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA27", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA27() 'real
        Call idMainCount.idZA27()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA28", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA28() 'real
        Call idMainCount.idZA28()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA29", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA29() 'real
        Call idMainCount.idZA29()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA30", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA30() 'real
        Call idMainCount.idZA30()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA31", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA31() 'real
        Call idMainCount.idZA31()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA32", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA32() 'real
        Call idMainCount.idZA32()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA33", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA33() 'real
        Call idMainCount.idZA33()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA34", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA34() 'real
        Call idMainCount.idZA34()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA35", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA35() 'real
        Call idMainCount.idZA35()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA36", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA36() 'real
        Call idMainCount.idZA36()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA37", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA37() 'real
        Call idMainCount.idZA37()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA38", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA38() 'real
        Call idMainCount.idZA38()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA39", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA39() 'real
        Call idMainCount.idZA39()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA40", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA40() 'real
        Call idMainCount.idZA40()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA41", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA41() 'real
        Call idMainCount.idZA41()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA42", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA42() 'real
        Call idMainCount.idZA42()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA43", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA43() 'real
        Call idMainCount.idZA43()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA44", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA44() 'real
        Call idMainCount.idZA44()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA45", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA45() 'real
        Call idMainCount.idZA45()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA46", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA46() 'real
        Call idMainCount.idZA46()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA47", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA47() 'real
        Call idMainCount.idZA47()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA48", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA48() 'real
        Call idMainCount.idZA48()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA49", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA49() 'real
        Call idMainCount.idZA49()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA50", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA50() 'real
        ' idZA50 and idZC50 share a number but not a routine. This wrapper calls
        ' idMainCount.idZA50 and never the ZC routine of the same number.
        Call idMainCount.idZA50()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA51", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA51() 'real
        Call idMainCount.idZA51()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA52", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA52() 'real
        Call idMainCount.idZA52()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA53", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA53() 'real
        Call idMainCount.idZA53()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA54", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA54() 'real
        Call idMainCount.idZA54()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA55", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA55() 'real
        Call idMainCount.idZA55()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA56", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA56() 'real
        Call idMainCount.idZA56()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA57", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA57() 'real
        Call idMainCount.idZA57()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA58", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA58() 'real
        Call idMainCount.idZA58()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA59", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA59() 'real
        Call idMainCount.idZA59()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA60", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA60() 'real
        Call idMainCount.idZA60()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA61", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA61() 'real
        Call idMainCount.idZA61()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA62", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA62() 'real
        Call idMainCount.idZA62()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA63", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA63() 'real
        Call idMainCount.idZA63()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA64", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA64() 'real
        Call idMainCount.idZA64()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA65", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA65() 'real
        Call idMainCount.idZA65()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA66", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA66() 'real
        Call idMainCount.idZA66()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA67", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA67() 'real
        Call idMainCount.idZA67()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA68", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA68() 'real
        Call idMainCount.idZA68()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA69", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA69() 'real
        Call idMainCount.idZA69()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA70", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA70() 'real
        Call idMainCount.idZA70()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA71", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA71() 'real
        Call idMainCount.idZA71()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA72", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA72() 'real
        Call idMainCount.idZA72()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA73", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA73() 'real
        Call idMainCount.idZA73()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA74", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA74() 'real
        Call idMainCount.idZA74()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA75", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA75() 'real
        Call idMainCount.idZA75()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA76", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA76() 'real
        Call idMainCount.idZA76()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA77", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA77() 'real
        Call idMainCount.idZA77()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA78", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA78() 'real
        Call idMainCount.idZA78()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA79", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA79() 'real
        Call idMainCount.idZA79()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA80", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA80() 'real
        ' The VB method name plays no part in registration, but each wrapper keeps it equal to the
        ' command string and to the called routine. With that, a search for a name such as idZA80
        ' finds its registration, its wrapper and its routine together.
        Call idMainCount.idZA80()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA81", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA81() 'real
        Call idMainCount.idZA81()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA82", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA82() 'real
        Call idMainCount.idZA82()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA83", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA83() 'real
        Call idMainCount.idZA83()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA84", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA84() 'real
        Call idMainCount.idZA84()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA85", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA85() 'real
        Call idMainCount.idZA85()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA86", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA86() 'real
        Call idMainCount.idZA86()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA87", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA87() 'real
        Call idMainCount.idZA87()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA88", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA88() 'real
        Call idMainCount.idZA88()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA89", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA89() 'real
        Call idMainCount.idZA89()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA90", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA90() 'real
        Call idMainCount.idZA90()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA91", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA91() 'real
        Call idMainCount.idZA91()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA92", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA92() 'real
        Call idMainCount.idZA92()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA93", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA93() 'real
        Call idMainCount.idZA93()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA94", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA94() 'real
        Call idMainCount.idZA94()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA95", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA95() 'real
        Call idMainCount.idZA95()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA96", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA96() 'real
        Call idMainCount.idZA96()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA97", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA97() 'real
        Call idMainCount.idZA97()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA98", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA98() 'real
        Call idMainCount.idZA98()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA99", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA99() 'real
        ' A macro that builds names with a "00" number format gets idZA99 here. It also gets the
        ' right string from 100 on, because that format widens a three-digit number to 100 and
        ' does not cut it down to two digits.
        Call idMainCount.idZA99()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA100", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA100() 'real
        ' idZA100 to idZA120 make up the three-digit tail of the series, 21 entries in all, each
        ' seven characters long.
        Call idMainCount.idZA100()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA101", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA101() 'real
        Call idMainCount.idZA101()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA102", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA102() 'real
        Call idMainCount.idZA102()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA103", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA103() 'real
        Call idMainCount.idZA103()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA104", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA104() 'real
        Call idMainCount.idZA104()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA105", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA105() 'real
        Call idMainCount.idZA105()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA106", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA106() 'real
        Call idMainCount.idZA106()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA107", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA107() 'real
        Call idMainCount.idZA107()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA108", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA108() 'real
        Call idMainCount.idZA108()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA109", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA109() 'real
        Call idMainCount.idZA109()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA110", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA110() 'real
        Call idMainCount.idZA110()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA111", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA111() 'real
        Call idMainCount.idZA111()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA112", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA112() 'real
        Call idMainCount.idZA112()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA113", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA113() 'real
        Call idMainCount.idZA113()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA114", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA114() 'real
        Call idMainCount.idZA114()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA115", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA115() 'real
        Call idMainCount.idZA115()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA116", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA116() 'real
        Call idMainCount.idZA116()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA117", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA117() 'real
        Call idMainCount.idZA117()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA118", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA118() 'real
        Call idMainCount.idZA118()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA119", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA119() 'real
        Call idMainCount.idZA119()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZA120", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZA120() 'real
        ' idZA120 is the last ZA entry. A name built past 120, such as idZA121, reaches no command
        ' in this class.
        Call idMainCount.idZA120()
    End Sub

    ''' <summary>
    ''' idZC01 to idZC120 mirror the idZA series number for number, with the same padding rule. For
    ''' example idZC07 and idZC100 exist, idZC7 does not. Changing the range of one series without
    ''' the other breaks that one-to-one match.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC01", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC01() 'real
        ' idZC01 calls idMainCount.idZC01, not the ZA routine of the same number. The letter after
        ' Z is the only thing that separates the two series, so a copied block has to have it
        ' changed in both the string and the call.
        Call idMainCount.idZC01()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC02", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC02() 'real
        Call idMainCount.idZC02()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC03", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC03() 'real
        Call idMainCount.idZC03()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC04", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC04() 'real
        Call idMainCount.idZC04()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC05", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC05() 'real
        Call idMainCount.idZC05()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC06", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC06() 'real
        Call idMainCount.idZC06()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC07", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC07() 'real
        Call idMainCount.idZC07()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC08", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC08() 'real
        Call idMainCount.idZC08()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC09", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC09() 'real
        Call idMainCount.idZC09()
    End Sub

    ''' <summary>
    ''' As in the ZA run, idZC09 is the last padded number and idZC10 starts the plain two-digit
    ''' names. All names from idZC01 to idZC99 are six characters.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC10", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC10() 'real
        Call idMainCount.idZC10()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC11", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC11() 'real
        Call idMainCount.idZC11()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC12", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC12() 'real
        Call idMainCount.idZC12()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC13", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC13() 'real
        Call idMainCount.idZC13()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC14", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC14() 'real
        Call idMainCount.idZC14()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC15", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC15() 'real
        Call idMainCount.idZC15()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC16", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC16() 'real
        Call idMainCount.idZC16()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC17", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC17() 'real
        Call idMainCount.idZC17()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC18", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC18() 'real
        Call idMainCount.idZC18()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC19", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC19() 'real
        Call idMainCount.idZC19()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC20", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC20() 'real
        Call idMainCount.idZC20()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC21", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC21() 'real
        Call idMainCount.idZC21()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC22", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC22() 'real
        Call idMainCount.idZC22()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC23", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC23() 'real
        Call idMainCount.idZC23()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC24", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC24() 'real
        Call idMainCount.idZC24()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC25", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC25() 'real
        Call idMainCount.idZC25()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC26", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC26() 'real
        Call idMainCount.idZC26()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC27", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC27() 'real
        Call idMainCount.idZC27()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC28", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC28() 'real
        Call idMainCount.idZC28()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC29", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC29() 'real
        Call idMainCount.idZC29()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC30", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC30() 'real
        Call idMainCount.idZC30()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC31", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC31() 'real
        Call idMainCount.idZC31()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC32", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC32() 'real
        Call idMainCount.idZC32()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC33", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC33() 'real
        Call idMainCount.idZC33()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC34", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC34() 'real
        Call idMainCount.idZC34()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC35", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC35() 'real
        Call idMainCount.idZC35()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC36", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC36() 'real
        Call idMainCount.idZC36()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC37", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC37() 'real
        Call idMainCount.idZC37()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC38", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC38() 'real
        Call idMainCount.idZC38()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC39", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC39() 'real
        Call idMainCount.idZC39()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC40", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC40() 'real
        Call idMainCount.idZC40()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC41", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC41() 'real
        Call idMainCount.idZC41()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC42", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC42() 'real
        Call idMainCount.idZC42()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC43", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC43() 'real
        Call idMainCount.idZC43()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC44", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC44() 'real
        Call idMainCount.idZC44()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC45", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC45() 'real
        Call idMainCount.idZC45()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC46", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC46() 'real
        Call idMainCount.idZC46()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC47", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC47() 'real
        Call idMainCount.idZC47()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC48", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC48() 'real
        Call idMainCount.idZC48()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC49", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC49() 'real
        Call idMainCount.idZC49()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC50", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC50() 'real
        Call idMainCount.idZC50()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC51", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC51() 'real
        Call idMainCount.idZC51()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC52", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC52() 'real
        Call idMainCount.idZC52()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC53", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC53() 'real
        Call idMainCount.idZC53()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC54", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC54() 'real
        Call idMainCount.idZC54()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC55", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC55() 'real
        Call idMainCount.idZC55()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC56", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC56() 'real
        Call idMainCount.idZC56()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC57", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC57() 'real
        Call idMainCount.idZC57()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC58", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC58() 'real
        Call idMainCount.idZC58()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC59", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC59() 'real
        Call idMainCount.idZC59()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC60", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC60() 'real
        ' The only flag set is Session. CommandFlags.Transparent is not combined in, so the host
        ' treats this and every other entry as an ordinary command that cannot be started from
        ' inside another command.
        Call idMainCount.idZC60()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC61", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC61() 'real
        Call idMainCount.idZC61()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC62", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC62() 'real
        Call idMainCount.idZC62()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC63", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC63() 'real
        Call idMainCount.idZC63()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC64", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC64() 'real
        Call idMainCount.idZC64()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC65", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC65() 'real
        Call idMainCount.idZC65()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC66", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC66() 'real
        Call idMainCount.idZC66()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC67", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC67() 'real
        Call idMainCount.idZC67()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC68", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC68() 'real
        Call idMainCount.idZC68()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC69", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC69() 'real
        Call idMainCount.idZC69()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC70", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC70() 'real
        Call idMainCount.idZC70()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC71", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC71() 'real
        Call idMainCount.idZC71()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC72", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC72() 'real
        Call idMainCount.idZC72()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC73", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC73() 'real
        Call idMainCount.idZC73()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC74", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC74() 'real
        Call idMainCount.idZC74()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC75", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC75() 'real
        Call idMainCount.idZC75()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC76", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC76() 'real
        Call idMainCount.idZC76()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC77", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC77() 'real
        Call idMainCount.idZC77()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC78", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC78() 'real
        Call idMainCount.idZC78()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC79", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC79() 'real
        Call idMainCount.idZC79()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC80", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC80() 'real
        Call idMainCount.idZC80()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC81", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC81() 'real
        Call idMainCount.idZC81()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC82", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC82() 'real
        Call idMainCount.idZC82()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC83", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC83() 'real
        Call idMainCount.idZC83()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC84", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC84() 'real
        Call idMainCount.idZC84()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC85", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC85() 'real
        Call idMainCount.idZC85()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC86", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC86() 'real
        Call idMainCount.idZC86()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC87", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC87() 'real
        Call idMainCount.idZC87()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC88", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC88() 'real
        Call idMainCount.idZC88()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC89", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC89() 'real
        Call idMainCount.idZC89()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC90", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC90() 'real
        Call idMainCount.idZC90()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC91", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC91() 'real
        Call idMainCount.idZC91()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC92", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC92() 'real
        Call idMainCount.idZC92()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC93", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC93() 'real
        Call idMainCount.idZC93()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC94", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC94() 'real
        Call idMainCount.idZC94()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC95", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC95() 'real
        Call idMainCount.idZC95()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC96", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC96() 'real
        Call idMainCount.idZC96()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC97", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC97() 'real
        Call idMainCount.idZC97()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC98", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC98() 'real
        Call idMainCount.idZC98()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC99", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC99() 'real
        Call idMainCount.idZC99()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC100", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC100() 'real
        ' idZC100 to idZC120 form the same 21-entry three-digit tail as idZA100 to idZA120.
        Call idMainCount.idZC100()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC101", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC101() 'real
        Call idMainCount.idZC101()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC102", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC102() 'real
        Call idMainCount.idZC102()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC103", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC103() 'real
        Call idMainCount.idZC103()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC104", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC104() 'real
        Call idMainCount.idZC104()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC105", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC105() 'real
        Call idMainCount.idZC105()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC106", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC106() 'real
        Call idMainCount.idZC106()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC107", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC107() 'real
        Call idMainCount.idZC107()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC108", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC108() 'real
        Call idMainCount.idZC108()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC109", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC109() 'real
        Call idMainCount.idZC109()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC110", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC110() 'real
        Call idMainCount.idZC110()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC111", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC111() 'real
        Call idMainCount.idZC111()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC112", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC112() 'real
        Call idMainCount.idZC112()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC113", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC113() 'real
        Call idMainCount.idZC113()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC114", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC114() 'real
        Call idMainCount.idZC114()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC115", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC115() 'real
        Call idMainCount.idZC115()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC116", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC116() 'real
        Call idMainCount.idZC116()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC117", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC117() 'real
        Call idMainCount.idZC117()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC118", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC118() 'real
        Call idMainCount.idZC118()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC119", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC119() 'real
        Call idMainCount.idZC119()
    End Sub
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZC120", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZC120() 'real
        ' The ZC series also stops at 120. Keeping its last number equal to that of the ZA series
        ' is what keeps every idZA name paired with an idZC of the same number.
        Call idMainCount.idZC120()
    End Sub

    ''' <summary>
    ''' The Next commands start at 2 and end at 4, for both ZA and ZC. There is no idZANext1 or
    ''' idZCNext1, and no Next beyond 4 in this class.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZANext2", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZANext2() 'real
        ' idZANext2 calls idMainCount.idZANext2, and idZCNext2 below calls idZCNext2. As in the
        ' numbered runs, the series letter in the string and in the called routine have to match.
        Call idMainCount.idZANext2
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZANext3", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZANext3() 'real
        Call idMainCount.idZANext3
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZANext4", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZANext4() 'real
        Call idMainCount.idZANext4
    End Sub

    ''' <summary>
    ''' The ZC Next group repeats the ZA group one for one, with numbers 2, 3 and 4. A new Next
    ''' number added to one group keeps the two parallel only if the other group gains it as well.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZCNext2", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZCNext2() 'real
        Call idMainCount.idZCNext2
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZCNext3", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZCNext3() 'real
        Call idMainCount.idZCNext3
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idZCNext4", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZCNext4() 'real
        Call idMainCount.idZCNext4
    End Sub

    ''' <summary>
    ''' idZEnd is a single command with no ZA or ZC variant, shared by both series.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idZEnd", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idZEnd() 'real
        ' idZEnd takes no series letter, so this wrapper gives the routine no sign of whether a ZA
        ' or a ZC sequence was in progress. If that matters, idMainCount has to track it itself.
        Call idMainCount.idZEnd
    End Sub

    ''' <summary>
    ''' The layer-rename and naming commands come in region and object pairs: idRegionLayerRename
    ''' with idObjectLayerRename, and idRegionEditName with idObjectEditName. idCountRegionName and
    ''' idCountLayerName stand between them.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idRegionLayerRename", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idRegionLayerRename() 'real
        ' idRegionLayerRename and idObjectLayerRename share the LayerRename ending but are
        ' separate commands. Typing just idLayerRename reaches neither.
        Call idMainCount.idRegionLayerRename
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountRegionName", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountRegionName() 'real
        ' idCountRegionName starts with idCount like the counting commands above, but it sits in
        ' the naming group. Its prefix does not make it part of the letter series.
        Call idMainCount.idCountRegionName
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idObjectLayerRename", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idObjectLayerRename() 'real
        ' The trailing parentheses here and on other calls make no difference. VB calls a
        ' parameterless Sub the same way with or without them.
        Call idMainCount.idObjectLayerRename()
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idCountLayerName", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idCountLayerName() 'real
        Call idMainCount.idCountLayerName
    End Sub

    <Autodesk.AutoCAD.Runtime.CommandMethod("idObjectEditName", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idObjectEditName() 'real
        Call idMainCount.idObjectEditName
    End Sub

    ''' <summary>
    ''' idRegionEditName is listed after idObjectEditName, the reverse of the order in the
    ''' LayerRename pair. Order has no effect on which name runs which routine.
    ''' </summary>
    <Autodesk.AutoCAD.Runtime.CommandMethod("idRegionEditName", Autodesk.AutoCAD.Runtime.CommandFlags.Session)>
    Public Sub idRegionEditName() 'real
        Call idMainCount.idRegionEditName
    End Sub

    ' !< Public

End Class
End Namespace
