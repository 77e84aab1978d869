' Registers a set of AutoCAD commands, each bound by a CommandMethod attribute to a parameterless
' Public Sub that only forwards to the member of the same name reached through idMainEditDrawScr.
' Control runs from a typed command name, or a menu or script that issues it, through AutoCAD's
' command dispatcher into one wrapper here and straight on to that call, with no arguments, return
' value or state passed along. Every registration uses CommandFlags.Session, so all of them start
' in the application context rather than in a locked document context. The wrappers fall into
' families by name prefix (Draw, DrawRef, Group, Plot, PlotRef, Count, CountRef, Shape), and
' nothing here requires one command to run before another.
Option Explicit On

Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports Autodesk.AutoCAD.GraphicsInterface

Namespace draleLia

    ''' <summary>
    ''' AutoCAD finds these commands by reflection over the loaded assembly, so the class and each
    ''' wrapper stay Public; because the wrappers are instance methods, AutoCAD itself creates the
    ''' instance it calls them on, and the class holds no fields, so no value survives from one
    ''' command to the next through this class.
    ''' </summary>
    Public Class idcMainEditDrawScr

        ''' <summary>
        ''' The string in the attribute is the global command name typed at the command line or sent
        ''' by a menu or script, and AutoCAD matches it without regard to case; renaming the Sub
        ''' below changes nothing a user sees, while changing this string breaks every caller that
        ''' issues the old name. The trailing underscore joins the attribute to the declaration on
        ''' the following line.
        ''' </summary>
        <CommandMethod("idDrawScrA", CommandFlags.Session)> _
        Public Sub idDrawScrA()

            ' The call is made through the type name with no arguments, so the target has to be
            ' callable without an instance and without parameters; giving it a required parameter
            ' or making it an instance member stops this file from compiling. Any exception thrown
            ' by the target is not caught here and passes back to AutoCAD's command dispatcher.
            Call idMainEditDrawScr.idDrawScrA()

        End Sub

        ''' <summary>
        ''' CommandFlags.Session runs the command in the application context, where AutoCAD does not
        ''' lock the active document for the command; any code reached from here that writes to a
        ''' drawing database has to take its own document lock first, or the write fails with a lock
        ''' violation.
        ''' </summary>
        <CommandMethod("idDrawScrB", CommandFlags.Session)> _
        Public Sub idDrawScrB()

            Call idMainEditDrawScr.idDrawScrB()

        End Sub

        ''' <summary>
        ''' The C and D families are split into numbered variants (C1 to C3 here, D1 to D3 below),
        ''' and each variant is a separate command name with its own forwarding call, so each name
        ''' can be issued on its own and a new variant needs both a new attribute string and a
        ''' matching member on idMainEditDrawScr.
        ''' </summary>
        <CommandMethod("idDrawScrC1", CommandFlags.Session)> _
        Public Sub idDrawScrC1()

            Call idMainEditDrawScr.idDrawScrC1()
        End Sub

        <CommandMethod("idDrawScrC2", CommandFlags.Session)> _
        Public Sub idDrawScrC2()

            Call idMainEditDrawScr.idDrawScrC2()
        End Sub

        <CommandMethod("idDrawScrC3", CommandFlags.Session)> _
        Public Sub idDrawScrC3()

            Call idMainEditDrawScr.idDrawScrC3()
        End Sub

        <CommandMethod("idDrawScrD1", CommandFlags.Session)> _
        Public Sub idDrawScrD1()

            Call idMainEditDrawScr.idDrawScrD1()
        End Sub

        <CommandMethod("idDrawScrD2", CommandFlags.Session)> _
        Public Sub idDrawScrD2()

            Call idMainEditDrawScr.idDrawScrD2()
        End Sub

        <CommandMethod("idDrawScrD3", CommandFlags.Session)> _
        Public Sub idDrawScrD3()

            Call idMainEditDrawScr.idDrawScrD3()
        End Sub

        ''' <summary>
        ''' From E onward the Draw family follows single letters; each wrapper body is one
        ''' statement, so the name in the attribute, the Sub name and the called member are kept
        ''' identical by hand, and a copy that leaves one of the three unchanged silently sends the
        ''' command to the wrong target.
        ''' </summary>
        <CommandMethod("idDrawScrE", CommandFlags.Session)> _
        Public Sub idDrawScrE()

            Call idMainEditDrawScr.idDrawScrE()
        End Sub

        <CommandMethod("idDrawScrF", CommandFlags.Session)> _
        Public Sub idDrawScrF()

            Call idMainEditDrawScr.idDrawScrF()
        End Sub

        <CommandMethod("idDrawScrG", CommandFlags.Session)> _
        Public Sub idDrawScrG()

            Call idMainEditDrawScr.idDrawScrG()
        End Sub

        <CommandMethod("idDrawScrH", CommandFlags.Session)> _
        Public Sub idDrawScrH()

            Call idMainEditDrawScr.idDrawScrH()
        End Sub

        <CommandMethod("idDrawScrI", CommandFlags.Session)> _
        Public Sub idDrawScrI()

            Call idMainEditDrawScr.idDrawScrI()
        End Sub

        <CommandMethod("idDrawScrJ", CommandFlags.Session)> _
        Public Sub idDrawScrJ()

            Call idMainEditDrawScr.idDrawScrJ()
        End Sub

        <CommandMethod("idDrawScrK", CommandFlags.Session)> _
        Public Sub idDrawScrK()

            Call idMainEditDrawScr.idDrawScrK()
        End Sub

        <CommandMethod("idDrawScrL", CommandFlags.Session)> _
        Public Sub idDrawScrL()

            Call idMainEditDrawScr.idDrawScrL()
        End Sub

        <CommandMethod("idDrawScrM", CommandFlags.Session)> _
        Public Sub idDrawScrM()

            Call idMainEditDrawScr.idDrawScrM()
        End Sub

        <CommandMethod("idDrawScrN", CommandFlags.Session)> _
        Public Sub idDrawScrN()

            Call idMainEditDrawScr.idDrawScrN()
        End Sub

        <CommandMethod("idDrawScrO", CommandFlags.Session)> _
        Public Sub idDrawScrO()

            Call idMainEditDrawScr.idDrawScrO()
        End Sub

        <CommandMethod("idDrawScrP", CommandFlags.Session)> _
        Public Sub idDrawScrP()

            Call idMainEditDrawScr.idDrawScrP()
        End Sub

        <CommandMethod("idDrawScrQ", CommandFlags.Session)> _
        Public Sub idDrawScrQ()

            Call idMainEditDrawScr.idDrawScrQ()
        End Sub


        ''' <summary>
        ''' The extra blank line before this wrapper has no effect; AutoCAD registers commands by
        ''' attribute, not by their position in the file, so wrappers can be reordered or regrouped
        ''' freely.
        ''' </summary>
        <CommandMethod("idDrawScrR", CommandFlags.Session)> _
        Public Sub idDrawScrR()

            Call idMainEditDrawScr.idDrawScrR()
        End Sub

        ''' <summary>
        ''' Names beginning with a digit after the prefix, such as 0A and 0B, are valid here because
        ''' the full command name still starts with letters; they register and dispatch exactly like
        ''' the lettered commands above.
        ''' </summary>
        <CommandMethod("idDrawScr0A", CommandFlags.Session)> _
        Public Sub idDrawScr0A()

            Call idMainEditDrawScr.idDrawScr0A()
        End Sub

        <CommandMethod("idDrawScr0B", CommandFlags.Session)> _
        Public Sub idDrawScr0B()

            Call idMainEditDrawScr.idDrawScr0B()
        End Sub

        ''' <summary>
        ''' The XA and XB commands follow the same pattern as the rest; the wrapper adds no
        ''' branching, so whatever distinguishes XA from XB lies entirely in the members they call.
        ''' </summary>
        <CommandMethod("idDrawScrXA", CommandFlags.Session)> _
        Public Sub idDrawScrXA()

            Call idMainEditDrawScr.idDrawScrXA()
        End Sub

        <CommandMethod("idDrawScrXB", CommandFlags.Session)> _
        Public Sub idDrawScrXB()

            Call idMainEditDrawScr.idDrawScrXB()
        End Sub

        ''' <summary>
        ''' YZ closes the Draw sequence; the Plot and Count families further down reuse the same
        ''' suffix, and each family's wrapper calls only the member whose prefix matches its own
        ''' command name.
        ''' </summary>
        <CommandMethod("idDrawScrYZ", CommandFlags.Session)> _
        Public Sub idDrawScrYZ()

            Call idMainEditDrawScr.idDrawScrYZ()
        End Sub

        ''' <summary>
        ''' The DrawRef commands with a descriptive suffix after an underscore are ordinary command
        ''' names; AutoCAD accepts the underscore inside a registered name, and the user types the
        ''' whole string, since no shorter alias is registered in this class.
        ''' </summary>
        <CommandMethod("idDrawRefScr_CeilingWindows", CommandFlags.Session)> _
        Public Sub idDrawRefScr_CeilingWindows()

            Call idMainEditDrawScr.idDrawRefScr_CeilingWindows()
        End Sub

        ''' <summary>
        ''' The declaration below is indented one column less than its neighbours; Visual Basic
        ''' ignores leading whitespace, so this has no effect on how the attribute binds or how the
        ''' command registers.
        ''' </summary>
        <CommandMethod("idDrawRefScr_CeilingStairsWalls", CommandFlags.Session)> _
       Public Sub idDrawRefScr_CeilingStairsWalls()

            Call idMainEditDrawScr.idDrawRefScr_CeilingStairsWalls()
        End Sub

        <CommandMethod("idDrawRefScr_CeilingWaterSupply", CommandFlags.Session)> _
        Public Sub idDrawRefScr_CeilingWaterSupply()

            Call idMainEditDrawScr.idDrawRefScr_CeilingWaterSupply()
        End Sub

        <CommandMethod("idDrawRefScr_CeilingElectricPower", CommandFlags.Session)> _
        Public Sub idDrawRefScr_CeilingElectricPower()

            Call idMainEditDrawScr.idDrawRefScr_CeilingElectricPower()
        End Sub

        <CommandMethod("idDrawRefScr_CeilingKitchenEquipments", CommandFlags.Session)> _
        Public Sub idDrawRefScr_CeilingKitchenEquipments()

            Call idMainEditDrawScr.idDrawRefScr_CeilingKitchenEquipments()
        End Sub

        <CommandMethod("idDrawRefScr_CeilingBathroomEquipments", CommandFlags.Session)> _
        Public Sub idDrawRefScr_CeilingBathroomEquipments()

            Call idMainEditDrawScr.idDrawRefScr_CeilingBathroomEquipments()
        End Sub

        <CommandMethod("idDrawRefScr_CeilingLightEquipments", CommandFlags.Session)> _
        Public Sub idDrawRefScr_CeilingLightEquipments()

            Call idMainEditDrawScr.idDrawRefScr_CeilingLightEquipments()
        End Sub

        ''' <summary>
        ''' ShowNo is registered for the DrawRef, PlotRef and CountRef families as three separate
        ''' commands, each calling its own family's member, so behaviour can differ between them
        ''' even though the suffix is shared.
        ''' </summary>
        <CommandMethod("idDrawRefScrShowNo", CommandFlags.Session)> _
        Public Sub idDrawRefScrShowNo()

            Call idMainEditDrawScr.idDrawRefScrShowNo()
        End Sub

        ''' <summary>
        ''' The Hatch suffix is likewise repeated across families; each registration is independent,
        ''' and running one family's Hatch command does not call any other family's member.
        ''' </summary>
        <CommandMethod("idDrawRefScrHatch", CommandFlags.Session)> _
        Public Sub idDrawRefScrHatch()

            Call idMainEditDrawScr.idDrawRefScrHatch()
        End Sub

        ''' <summary>
        ''' HatchOff is a separate command from Hatch rather than a toggle; this wrapper keeps no
        ''' flag of its own, so any on or off state it changes has to live in whatever the called
        ''' member writes.
        ''' </summary>
        <CommandMethod("idDrawRefScrHatchOff", CommandFlags.Session)> _
        Public Sub idDrawRefScrHatchOff()

            Call idMainEditDrawScr.idDrawRefScrHatchOff()
        End Sub

        ''' <summary>
        ''' From here the DrawRef family mirrors the Draw letters (B, D3, then E onward); each
        ''' DrawRef wrapper calls the DrawRef member, not the Draw member with the same letter.
        ''' </summary>
        <CommandMethod("idDrawRefScrB", CommandFlags.Session)> _
        Public Sub idDrawRefScrB()

            Call idMainEditDrawScr.idDrawRefScrB()
        End Sub


        ''' <summary>
        ''' Like the wrapper at 186, this declaration is indented differently from its neighbours,
        ''' which Visual Basic ignores; the attribute still applies to the Sub on the next line
        ''' because the trailing underscore continues it.
        ''' </summary>
        <CommandMethod("idDrawRefScrD3", CommandFlags.Session)> _
       Public Sub idDrawRefScrD3()

            Call idMainEditDrawScr.idDrawRefScrD3()
        End Sub


        <CommandMethod("idDrawRefScrE", CommandFlags.Session)> _
        Public Sub idDrawRefScrE()

            Call idMainEditDrawScr.idDrawRefScrE()
        End Sub

        <CommandMethod("idDrawRefScrF", CommandFlags.Session)> _
        Public Sub idDrawRefScrF()

            Call idMainEditDrawScr.idDrawRefScrF()
        End Sub

        <CommandMethod("idDrawRefScrG", CommandFlags.Session)> _
        Public Sub idDrawRefScrG()

            Call idMainEditDrawScr.idDrawRefScrG()
        End Sub

        <CommandMethod("idDrawRefScrH", CommandFlags.Session)> _
        Public Sub idDrawRefScrH()

            Call idMainEditDrawScr.idDrawRefScrH()
        End Sub

        <CommandMethod("idDrawRefScrI", CommandFlags.Session)> _
        Public Sub idDrawRefScrI()

            Call idMainEditDrawScr.idDrawRefScrI()
        End Sub

        <CommandMethod("idDrawRefScrJ", CommandFlags.Session)> _
        Public Sub idDrawRefScrJ()

            Call idMainEditDrawScr.idDrawRefScrJ()
        End Sub

        <CommandMethod("idDrawRefScrK", CommandFlags.Session)> _
        Public Sub idDrawRefScrK()

            Call idMainEditDrawScr.idDrawRefScrK()
        End Sub

        <CommandMethod("idDrawRefScrL", CommandFlags.Session)> _
        Public Sub idDrawRefScrL()

            Call idMainEditDrawScr.idDrawRefScrL()
        End Sub

        <CommandMethod("idDrawRefScrM", CommandFlags.Session)> _
        Public Sub idDrawRefScrM()

            Call idMainEditDrawScr.idDrawRefScrM()
        End Sub

        <CommandMethod("idDrawRefScrN", CommandFlags.Session)> _
        Public Sub idDrawRefScrN()

            Call idMainEditDrawScr.idDrawRefScrN()
        End Sub

        <CommandMethod("idDrawRefScrO", CommandFlags.Session)> _
        Public Sub idDrawRefScrO()

            Call idMainEditDrawScr.idDrawRefScrO()
        End Sub

        <CommandMethod("idDrawRefScrP", CommandFlags.Session)> _
        Public Sub idDrawRefScrP()

            Call idMainEditDrawScr.idDrawRefScrP()
        End Sub

        <CommandMethod("idDrawRefScrQ", CommandFlags.Session)> _
        Public Sub idDrawRefScrQ()

            Call idMainEditDrawScr.idDrawRefScrQ()
        End Sub


        ''' <summary>
        ''' The blank lines around this wrapper are layout only; the R wrappers of every family
        ''' register and run in the same way as their neighbours.
        ''' </summary>
        <CommandMethod("idDrawRefScrR", CommandFlags.Session)> _
        Public Sub idDrawRefScrR()

            Call idMainEditDrawScr.idDrawRefScrR()
        End Sub

        ''' <summary>
        ''' YZ ends the DrawRef family; the Group commands that follow use descriptive suffixes
        ''' instead of letters, but dispatch is identical.
        ''' </summary>
        <CommandMethod("idDrawRefScrYZ", CommandFlags.Session)> _
        Public Sub idDrawRefScrYZ()

            Call idMainEditDrawScr.idDrawRefScrYZ()
        End Sub

        ''' <summary>
        ''' The Group family begins here; each Group command name pairs one-to-one with an
        ''' idMainEditDrawScr member of the same name, and the wrapper passes nothing to it, so any
        ''' selection or prompting has to happen inside the called member.
        ''' </summary>
        <CommandMethod("idGroupScrWalls", CommandFlags.Session)> _
        Public Sub idGroupScrWalls()

            Call idMainEditDrawScr.idGroupScrWalls()
        End Sub

        <CommandMethod("idGroupScrDoors", CommandFlags.Session)> _
        Public Sub idGroupScrDoors()

            Call idMainEditDrawScr.idGroupScrDoors()
        End Sub

        <CommandMethod("idGroupScrWindows", CommandFlags.Session)> _
        Public Sub idGroupScrWindows()

            Call idMainEditDrawScr.idGroupScrWindows()
        End Sub

        <CommandMethod("idGroupScrFixedFurnitures", CommandFlags.Session)> _
        Public Sub idGroupScrFixedFurnitures()

            Call idMainEditDrawScr.idGroupScrFixedFurnitures()
        End Sub

        ''' <summary>
        ''' These furniture variants (System, Activity, Office) are distinct commands with distinct
        ''' targets; adding another variant means adding both a wrapper with its own attribute
        ''' string here and a member of the matching name.
        ''' </summary>
        <CommandMethod("idGroupScrSystemFurnitures", CommandFlags.Session)> _
        Public Sub idGroupScrSystemFurnitures()

            Call idMainEditDrawScr.idGroupScrSystemFurnitures()
        End Sub

        <CommandMethod("idGroupScrActivityFurnitures", CommandFlags.Session)> _
        Public Sub idGroupScrActivityFurnitures()

            Call idMainEditDrawScr.idGroupScrActivityFurnitures()
        End Sub

        <CommandMethod("idGroupScrOfficeFurnitures", CommandFlags.Session)> _
        Public Sub idGroupScrOfficeFurnitures()

            Call idMainEditDrawScr.idGroupScrOfficeFurnitures()
        End Sub

        <CommandMethod("idGroupScrAccessoriesEquipments", CommandFlags.Session)> _
        Public Sub idGroupScrAccessoriesEquipments()

            Call idMainEditDrawScr.idGroupScrAccessoriesEquipments()
        End Sub

        <CommandMethod("idGroupScrDecorativeArts", CommandFlags.Session)> _
        Public Sub idGroupScrDecorativeArts()

            Call idMainEditDrawScr.idGroupScrDecorativeArts()
        End Sub

        <CommandMethod("idGroupScrBathroomEquipments", CommandFlags.Session)> _
        Public Sub idGroupScrBathroomEquipments()

            Call idMainEditDrawScr.idGroupScrBathroomEquipments()
        End Sub

        <CommandMethod("idGroupScrKitchenEquipments", CommandFlags.Session)> _
        Public Sub idGroupScrKitchenEquipments()

            Call idMainEditDrawScr.idGroupScrKitchenEquipments()
        End Sub

        ''' <summary>
        ''' The lighting commands split into Ceiling and Plane variants; as with every wrapper here,
        ''' the split exists only in the names, and this class does not choose between them.
        ''' </summary>
        <CommandMethod("idGroupScrCeilingLights", CommandFlags.Session)> _
        Public Sub idGroupScrCeilingLights()

            Call idMainEditDrawScr.idGroupScrCeilingLights()
        End Sub

        <CommandMethod("idGroupScrPlaneLights", CommandFlags.Session)> _
        Public Sub idGroupScrPlaneLights()

            Call idMainEditDrawScr.idGroupScrPlaneLights()
        End Sub
        ''' <summary>
        ''' The Plot family starts here and repeats the Draw family's suffixes one for one (A, B, C1
        ''' to C3, D1 to D3, E to R, 0A, 0B, XA, XB, YZ); keeping the suffixes aligned is a naming
        ''' choice, since nothing in the code links a Plot command to its Draw counterpart.
        ''' </summary>
        <CommandMethod("idPlotScrA", CommandFlags.Session)> _
        Public Sub idPlotScrA()

            Call idMainEditDrawScr.idPlotScrA()
        End Sub

        <CommandMethod("idPlotScrB", CommandFlags.Session)> _
        Public Sub idPlotScrB()

            Call idMainEditDrawScr.idPlotScrB()
        End Sub

        <CommandMethod("idPlotScrC1", CommandFlags.Session)> _
        Public Sub idPlotScrC1()

            Call idMainEditDrawScr.idPlotScrC1()
        End Sub
        ''' <summary>
        ''' No blank line separates this wrapper from the one above; Visual Basic needs only the End
        ''' Sub and the new attribute line, so spacing between wrappers is free.
        ''' </summary>
        <CommandMethod("idPlotScrC2", CommandFlags.Session)> _
        Public Sub idPlotScrC2()

            Call idMainEditDrawScr.idPlotScrC2()
        End Sub
        <CommandMethod("idPlotScrC3", CommandFlags.Session)> _
        Public Sub idPlotScrC3()

            Call idMainEditDrawScr.idPlotScrC3()
        End Sub

        <CommandMethod("idPlotScrD1", CommandFlags.Session)> _
        Public Sub idPlotScrD1()

            Call idMainEditDrawScr.idPlotScrD1()
        End Sub

        <CommandMethod("idPlotScrD2", CommandFlags.Session)> _
        Public Sub idPlotScrD2()

            Call idMainEditDrawScr.idPlotScrD2()
        End Sub

        <CommandMethod("idPlotScrD3", CommandFlags.Session)> _
        Public Sub idPlotScrD3()

            Call idMainEditDrawScr.idPlotScrD3()
        End Sub

        <CommandMethod("idPlotScrE", CommandFlags.Session)> _
        Public Sub idPlotScrE()

            Call idMainEditDrawScr.idPlotScrE()
        End Sub

        <CommandMethod("idPlotScrF", CommandFlags.Session)> _
        Public Sub idPlotScrF()

            Call idMainEditDrawScr.idPlotScrF()
        End Sub

        <CommandMethod("idPlotScrG", CommandFlags.Session)> _
        Public Sub idPlotScrG()

            Call idMainEditDrawScr.idPlotScrG()
        End Sub

        <CommandMethod("idPlotScrH", CommandFlags.Session)> _
        Public Sub idPlotScrH()

            Call idMainEditDrawScr.idPlotScrH()
        End Sub

        <CommandMethod("idPlotScrI", CommandFlags.Session)> _
        Public Sub idPlotScrI()

            Call idMainEditDrawScr.idPlotScrI()
        End Sub

        <CommandMethod("idPlotScrJ", CommandFlags.Session)> _
        Public Sub idPlotScrJ()

            Call idMainEditDrawScr.idPlotScrJ()
        End Sub

        <CommandMethod("idPlotScrK", CommandFlags.Session)> _
        Public Sub idPlotScrK()

            Call idMainEditDrawScr.idPlotScrK()
        End Sub

        <CommandMethod("idPlotScrL", CommandFlags.Session)> _
        Public Sub idPlotScrL()

            Call idMainEditDrawScr.idPlotScrL()
        End Sub

        <CommandMethod("idPlotScrM", CommandFlags.Session)> _
        Public Sub idPlotScrM()

            Call idMainEditDrawScr.idPlotScrM()
        End Sub

        <CommandMethod("idPlotScrN", CommandFlags.Session)> _
        Public Sub idPlotScrN()

            Call idMainEditDrawScr.idPlotScrN()
        End Sub

        <CommandMethod("idPlotScrO", CommandFlags.Session)> _
        Public Sub idPlotScrO()

            Call idMainEditDrawScr.idPlotScrO()
        End Sub

        <CommandMethod("idPlotScrP", CommandFlags.Session)> _
        Public Sub idPlotScrP()

            Call idMainEditDrawScr.idPlotScrP()
        End Sub

        <CommandMethod("idPlotScrQ", CommandFlags.Session)> _
        Public Sub idPlotScrQ()

            Call idMainEditDrawScr.idPlotScrQ()
        End Sub

        <CommandMethod("idPlotScrR", CommandFlags.Session)> _
        Public Sub idPlotScrR()

            Call idMainEditDrawScr.idPlotScrR()
        End Sub

        ''' <summary>
        ''' The Plot 0A and 0B commands follow the same digit-first suffix as in the Draw family and
        ''' register with the Session flag like every other command here.
        ''' </summary>
        <CommandMethod("idPlotScr0A", CommandFlags.Session)> _
        Public Sub idPlotScr0A()

            Call idMainEditDrawScr.idPlotScr0A()
        End Sub

        <CommandMethod("idPlotScr0B", CommandFlags.Session)> _
        Public Sub idPlotScr0B()

            Call idMainEditDrawScr.idPlotScr0B()
        End Sub

        <CommandMethod("idPlotScrXA", CommandFlags.Session)> _
        Public Sub idPlotScrXA()

            Call idMainEditDrawScr.idPlotScrXA()
        End Sub

        <CommandMethod("idPlotScrXB", CommandFlags.Session)> _
        Public Sub idPlotScrXB()

            Call idMainEditDrawScr.idPlotScrXB()
        End Sub

        <CommandMethod("idPlotScrYZ", CommandFlags.Session)> _
        Public Sub idPlotScrYZ()

            Call idMainEditDrawScr.idPlotScrYZ()
        End Sub

        ''' <summary>
        ''' The PlotRef family starts with ShowNo and Hatch and then follows the letter sequence
        ''' from B; its registrations are separate from the DrawRef ones, so changing one family's
        ''' attribute strings leaves the others untouched.
        ''' </summary>
        <CommandMethod("idPlotRefScrShowNo", CommandFlags.Session)> _
        Public Sub idPlotRefScrShowNo()

            Call idMainEditDrawScr.idPlotRefScrShowNo()
        End Sub

        <CommandMethod("idPlotRefScrHatch", CommandFlags.Session)> _
        Public Sub idPlotRefScrHatch()

            Call idMainEditDrawScr.idPlotRefScrHatch()
        End Sub

        <CommandMethod("idPlotRefScrB", CommandFlags.Session)> _
        Public Sub idPlotRefScrB()

            Call idMainEditDrawScr.idPlotRefScrB()
        End Sub


        ''' <summary>
        ''' D3 is the only numbered suffix registered for the PlotRef family; it is registered and
        ''' dispatched the same way as the lettered PlotRef commands around it.
        ''' </summary>
        <CommandMethod("idPlotRefScrD3", CommandFlags.Session)> _
        Public Sub idPlotRefScrD3()

            Call idMainEditDrawScr.idPlotRefScrD3()
        End Sub
        <CommandMethod("idPlotRefScrE", CommandFlags.Session)> _
        Public Sub idPlotRefScrE()

            Call idMainEditDrawScr.idPlotRefScrE()
        End Sub

        <CommandMethod("idPlotRefScrF", CommandFlags.Session)> _
        Public Sub idPlotRefScrF()

            Call idMainEditDrawScr.idPlotRefScrF()
        End Sub

        <CommandMethod("idPlotRefScrG", CommandFlags.Session)> _
        Public Sub idPlotRefScrG()

            Call idMainEditDrawScr.idPlotRefScrG()
        End Sub

        <CommandMethod("idPlotRefScrH", CommandFlags.Session)> _
        Public Sub idPlotRefScrH()

            Call idMainEditDrawScr.idPlotRefScrH()
        End Sub

        <CommandMethod("idPlotRefScrI", CommandFlags.Session)> _
        Public Sub idPlotRefScrI()

            Call idMainEditDrawScr.idPlotRefScrI()
        End Sub

        <CommandMethod("idPlotRefScrJ", CommandFlags.Session)> _
        Public Sub idPlotRefScrJ()

            Call idMainEditDrawScr.idPlotRefScrJ()
        End Sub

        <CommandMethod("idPlotRefScrK", CommandFlags.Session)> _
        Public Sub idPlotRefScrK()

            Call idMainEditDrawScr.idPlotRefScrK()
        End Sub

        <CommandMethod("idPlotRefScrL", CommandFlags.Session)> _
        Public Sub idPlotRefScrL()

            Call idMainEditDrawScr.idPlotRefScrL()
        End Sub

        <CommandMethod("idPlotRefScrM", CommandFlags.Session)> _
        Public Sub idPlotRefScrM()

            Call idMainEditDrawScr.idPlotRefScrM()
        End Sub

        <CommandMethod("idPlotRefScrN", CommandFlags.Session)> _
        Public Sub idPlotRefScrN()

            Call idMainEditDrawScr.idPlotRefScrN()
        End Sub

        <CommandMethod("idPlotRefScrO", CommandFlags.Session)> _
        Public Sub idPlotRefScrO()

            Call idMainEditDrawScr.idPlotRefScrO()
        End Sub

        <CommandMethod("idPlotRefScrP", CommandFlags.Session)> _
        Public Sub idPlotRefScrP()

            Call idMainEditDrawScr.idPlotRefScrP()
        End Sub

        <CommandMethod("idPlotRefScrQ", CommandFlags.Session)> _
        Public Sub idPlotRefScrQ()

            Call idMainEditDrawScr.idPlotRefScrQ()
        End Sub
        ''' <summary>
        ''' R closes the PlotRef family; the Count family that follows adds its own suffix scheme
        ''' while keeping the same one-line forwarding body.
        ''' </summary>
        <CommandMethod("idPlotRefScrR", CommandFlags.Session)> _
        Public Sub idPlotRefScrR()

            Call idMainEditDrawScr.idPlotRefScrR()
        End Sub

        ''' <summary>
        ''' The Count family opens with three Area commands whose suffixes S, W and D are single
        ''' letters; their command names are distinct strings, so each is typed in full and each
        ''' calls its own member.
        ''' </summary>
        <CommandMethod("idCountScrAreaS", CommandFlags.Session)> _
        Public Sub idCountScrAreaS()

            Call idMainEditDrawScr.idCountScrAreaS()
        End Sub
        <CommandMethod("idCountScrAreaW", CommandFlags.Session)> _
        Public Sub idCountScrAreaW()

            Call idMainEditDrawScr.idCountScrAreaW()
        End Sub
        <CommandMethod("idCountScrAreaD", CommandFlags.Session)> _
        Public Sub idCountScrAreaD()

            Call idMainEditDrawScr.idCountScrAreaD()
        End Sub
        ''' <summary>
        ''' The numbered Count commands use two-digit suffixes from A01 through A16, zero-padded so
        ''' that A01 to A09 keep the same width as A10 to A16; the padding is part of the command
        ''' name the user types, so A1 and A01 are not the same command.
        ''' </summary>
        <CommandMethod("idCountScrA01", CommandFlags.Session)> _
        Public Sub idCountScrA01()

            Call idMainEditDrawScr.idCountScrA01()
        End Sub
        <CommandMethod("idCountScrA02", CommandFlags.Session)> _
        Public Sub idCountScrA02()

            Call idMainEditDrawScr.idCountScrA02()
        End Sub
        <CommandMethod("idCountScrA03", CommandFlags.Session)> _
        Public Sub idCountScrA03()

            Call idMainEditDrawScr.idCountScrA03()
        End Sub
        <CommandMethod("idCountScrA04", CommandFlags.Session)> _
        Public Sub idCountScrA04()

            Call idMainEditDrawScr.idCountScrA04()
        End Sub
        <CommandMethod("idCountScrA05", CommandFlags.Session)> _
        Public Sub idCountScrA05()

            Call idMainEditDrawScr.idCountScrA05()
        End Sub
        <CommandMethod("idCountScrA06", CommandFlags.Session)> _
        Public Sub idCountScrA06()

            Call idMainEditDrawScr.idCountScrA06()
        End Sub
        <CommandMethod("idCountScrA07", CommandFlags.Session)> _
        Public Sub idCountScrA07()

            Call idMainEditDrawScr.idCountScrA07()
        End Sub
        <CommandMethod("idCountScrA08", CommandFlags.Session)> _
        Public Sub idCountScrA08()

            Call idMainEditDrawScr.idCountScrA08()
        End Sub
        <CommandMethod("idCountScrA09", CommandFlags.Session)> _
        Public Sub idCountScrA09()

            Call idMainEditDrawScr.idCountScrA09()
        End Sub
        <CommandMethod("idCountScrA10", CommandFlags.Session)> _
        Public Sub idCountScrA10()

            Call idMainEditDrawScr.idCountScrA10()
        End Sub

        <CommandMethod("idCountScrA11", CommandFlags.Session)> _
        Public Sub idCountScrA11()

            Call idMainEditDrawScr.idCountScrA11()
        End Sub

        <CommandMethod("idCountScrA12", CommandFlags.Session)> _
        Public Sub idCountScrA12()

            Call idMainEditDrawScr.idCountScrA12()
        End Sub
        <CommandMethod("idCountScrA13", CommandFlags.Session)> _
        Public Sub idCountScrA13()

            Call idMainEditDrawScr.idCountScrA13()
        End Sub

        <CommandMethod("idCountScrA14", CommandFlags.Session)> _
        Public Sub idCountScrA14()

            Call idMainEditDrawScr.idCountScrA14()
        End Sub

        <CommandMethod("idCountScrA15", CommandFlags.Session)> _
        Public Sub idCountScrA15()

            Call idMainEditDrawScr.idCountScrA15()
        End Sub

        <CommandMethod("idCountScrA16", CommandFlags.Session)> _
        Public Sub idCountScrA16()

            Call idMainEditDrawScr.idCountScrA16()
        End Sub

        ''' <summary>
        ''' After the numbered commands the Count family returns to letter suffixes; each letter is
        ''' its own registration, and a letter with no wrapper here is simply not a registered
        ''' command name from this class.
        ''' </summary>
        <CommandMethod("idCountScrB", CommandFlags.Session)> _
        Public Sub idCountScrB()

            Call idMainEditDrawScr.idCountScrB()
        End Sub
        ''' <summary>
        ''' BO is a two-letter suffix registered as its own command, separate from B; AutoCAD
        ''' matches the whole command name, so typing the name ending in B never runs the BO
        ''' command.
        ''' </summary>
        <CommandMethod("idCountScrBO", CommandFlags.Session)> _
        Public Sub idCountScrBO()

            Call idMainEditDrawScr.idCountScrBO()
        End Sub

        <CommandMethod("idCountScrE", CommandFlags.Session)> _
        Public Sub idCountScrE()

            Call idMainEditDrawScr.idCountScrE()
        End Sub
        <CommandMethod("idCountScrF", CommandFlags.Session)> _
        Public Sub idCountScrF()

            Call idMainEditDrawScr.idCountScrF()
        End Sub
        <CommandMethod("idCountScrG", CommandFlags.Session)> _
        Public Sub idCountScrG()

            Call idMainEditDrawScr.idCountScrG()
        End Sub
        <CommandMethod("idCountScrH", CommandFlags.Session)> _
        Public Sub idCountScrH()

            Call idMainEditDrawScr.idCountScrH()
        End Sub
        <CommandMethod("idCountScrI", CommandFlags.Session)> _
        Public Sub idCountScrI()

            Call idMainEditDrawScr.idCountScrI()
        End Sub
        <CommandMethod("idCountScrJ", CommandFlags.Session)> _
        Public Sub idCountScrJ()

            Call idMainEditDrawScr.idCountScrJ()
        End Sub
        <CommandMethod("idCountScrK", CommandFlags.Session)> _
        Public Sub idCountScrK()

            Call idMainEditDrawScr.idCountScrK()
        End Sub
        <CommandMethod("idCountScrL", CommandFlags.Session)> _
        Public Sub idCountScrL()

            Call idMainEditDrawScr.idCountScrL()
        End Sub
        <CommandMethod("idCountScrM", CommandFlags.Session)> _
        Public Sub idCountScrM()

            Call idMainEditDrawScr.idCountScrM()
        End Sub
        <CommandMethod("idCountScrN", CommandFlags.Session)> _
        Public Sub idCountScrN()

            Call idMainEditDrawScr.idCountScrN()
        End Sub
        <CommandMethod("idCountScrO", CommandFlags.Session)> _
        Public Sub idCountScrO()

            Call idMainEditDrawScr.idCountScrO()
        End Sub
        <CommandMethod("idCountScrP", CommandFlags.Session)> _
        Public Sub idCountScrP()

            Call idMainEditDrawScr.idCountScrP()
        End Sub
        <CommandMethod("idCountScrR", CommandFlags.Session)> _
        Public Sub idCountScrR()

            Call idMainEditDrawScr.idCountScrR()
        End Sub
        <CommandMethod("idCountScrYZ", CommandFlags.Session)> _
        Public Sub idCountScrYZ()

            Call idMainEditDrawScr.idCountScrYZ()
        End Sub

        ''' <summary>
        ''' The CountRef family starts here with numbered suffixes A08 to A14, using the same
        ''' two-digit form as the Count family; the indentation of the Sub lines in this group
        ''' varies, which has no effect on compilation or registration.
        ''' </summary>
        <CommandMethod("idCountRefScrA08", CommandFlags.Session)> _
           Public Sub idCountRefScrA08()

            Call idMainEditDrawScr.idCountRefScrA08()
        End Sub
        <CommandMethod("idCountRefScrA09", CommandFlags.Session)> _
           Public Sub idCountRefScrA09()

            Call idMainEditDrawScr.idCountRefScrA09()
        End Sub
        <CommandMethod("idCountRefScrA10", CommandFlags.Session)> _
        Public Sub idCountRefScrA10()

            Call idMainEditDrawScr.idCountRefScrA10()
        End Sub
        <CommandMethod("idCountRefScrA11", CommandFlags.Session)> _
       Public Sub idCountRefScrA11()

            Call idMainEditDrawScr.idCountRefScrA11()
        End Sub
        <CommandMethod("idCountRefScrA12", CommandFlags.Session)> _
         Public Sub idCountRefScrA12()

            Call idMainEditDrawScr.idCountRefScrA12()
        End Sub
        <CommandMethod("idCountRefScrA13", CommandFlags.Session)> _
        Public Sub idCountRefScrA13()

            Call idMainEditDrawScr.idCountRefScrA13()
        End Sub
        <CommandMethod("idCountRefScrA14", CommandFlags.Session)> _
       Public Sub idCountRefScrA14()

            Call idMainEditDrawScr.idCountRefScrA14()
        End Sub

        ''' <summary>
        ''' From B onward CountRef uses single letters; every CountRef wrapper forwards to the
        ''' CountRef member, so editing one never alters the behaviour of a Count command with the
        ''' same suffix.
        ''' </summary>
        <CommandMethod("idCountRefScrB", CommandFlags.Session)> _
        Public Sub idCountRefScrB()

            Call idMainEditDrawScr.idCountRefScrB()
        End Sub

        <CommandMethod("idCountRefScrE", CommandFlags.Session)> _
        Public Sub idCountRefScrE()

            Call idMainEditDrawScr.idCountRefScrE()
        End Sub

        <CommandMethod("idCountRefScrF", CommandFlags.Session)> _
        Public Sub idCountRefScrF()

            Call idMainEditDrawScr.idCountRefScrF()
        End Sub

        <CommandMethod("idCountRefScrG", CommandFlags.Session)> _
        Public Sub idCountRefScrG()

            Call idMainEditDrawScr.idCountRefScrG()
        End Sub

        <CommandMethod("idCountRefScrH", CommandFlags.Session)> _
        Public Sub idCountRefScrH()

            Call idMainEditDrawScr.idCountRefScrH()
        End Sub

        <CommandMethod("idCountRefScrI", CommandFlags.Session)> _
        Public Sub idCountRefScrI()

            Call idMainEditDrawScr.idCountRefScrI()
        End Sub

        <CommandMethod("idCountRefScrJ", CommandFlags.Session)> _
        Public Sub idCountRefScrJ()

            Call idMainEditDrawScr.idCountRefScrJ()
        End Sub

        <CommandMethod("idCountRefScrK", CommandFlags.Session)> _
        Public Sub idCountRefScrK()

            Call idMainEditDrawScr.idCountRefScrK()
        End Sub

        <CommandMethod("idCountRefScrL", CommandFlags.Session)> _
        Public Sub idCountRefScrL()

            Call idMainEditDrawScr.idCountRefScrL()
        End Sub

        <CommandMethod("idCountRefScrM", CommandFlags.Session)> _
        Public Sub idCountRefScrM()

            Call idMainEditDrawScr.idCountRefScrM()
        End Sub

        <CommandMethod("idCountRefScrN", CommandFlags.Session)> _
        Public Sub idCountRefScrN()

            Call idMainEditDrawScr.idCountRefScrN()
        End Sub

        <CommandMethod("idCountRefScrO", CommandFlags.Session)> _
        Public Sub idCountRefScrO()

            Call idMainEditDrawScr.idCountRefScrO()
        End Sub

        <CommandMethod("idCountRefScrP", CommandFlags.Session)> _
        Public Sub idCountRefScrP()

            Call idMainEditDrawScr.idCountRefScrP()
        End Sub

        <CommandMethod("idCountRefScrR", CommandFlags.Session)> _
        Public Sub idCountRefScrR()

            Call idMainEditDrawScr.idCountRefScrR()
        End Sub

        ''' <summary>
        ''' ShowNo, D3, Hatch and HatchOff for CountRef come after the letter sequence here, a
        ''' different order from the DrawRef family; the order in the file plays no part in
        ''' registration or dispatch.
        ''' </summary>
        <CommandMethod("idCountRefScrShowNo", CommandFlags.Session)> _
        Public Sub idCountRefScrShowNo()

            Call idMainEditDrawScr.idCountRefScrShowNo()
        End Sub

        <CommandMethod("idCountRefScrD3", CommandFlags.Session)> _
        Public Sub idCountRefScrD3()

            Call idMainEditDrawScr.idCountRefScrD3()
        End Sub

        <CommandMethod("idCountRefScrHatch", CommandFlags.Session)> _
        Public Sub idCountRefScrHatch()

            Call idMainEditDrawScr.idCountRefScrHatch()
        End Sub

        ''' <summary>
        ''' HatchOff is registered for the DrawRef and CountRef families as separate commands, each
        ''' forwarding to its own member; this wrapper, like the rest, keeps no state between runs.
        ''' </summary>
        <CommandMethod("idCountRefScrHatchOff", CommandFlags.Session)> _
        Public Sub idCountRefScrHatchOff()

            Call idMainEditDrawScr.idCountRefScrHatchOff()
        End Sub
        ''' <summary>
        ''' The Shape family starts with Plane and Ceiling variants and then letters A to I; the
        ''' extra blank lines inside these Sub bodies are layout only, and each body still consists
        ''' of the one forwarding call.
        ''' </summary>
        <CommandMethod("idShapeScrPlane", CommandFlags.Session)> _
        Public Sub idShapeScrPlane()

            Call idMainEditDrawScr.idShapeScrPlane()

        End Sub
        <CommandMethod("idShapeScrCeiling", CommandFlags.Session)> _
        Public Sub idShapeScrCeiling()

            Call idMainEditDrawScr.idShapeScrCeiling()


        End Sub
        ''' <summary>
        ''' Each Shape wrapper takes no input and returns nothing, so any point picking, selection
        ''' or drawing for these commands happens inside the called member, which also needs its own
        ''' document lock for any write, since this command runs with the Session flag.
        ''' </summary>
        <CommandMethod("idShapeScrA", CommandFlags.Session)> _
        Public Sub idShapeScrA()

            Call idMainEditDrawScr.idShapeScrA()


        End Sub
        <CommandMethod("idShapeScrB", CommandFlags.Session)> _
        Public Sub idShapeScrB()

            Call idMainEditDrawScr.idShapeScrB()


        End Sub
        <CommandMethod("idShapeScrC", CommandFlags.Session)> _
        Public Sub idShapeScrC()

            Call idMainEditDrawScr.idShapeScrC()


        End Sub
        <CommandMethod("idShapeScrD", CommandFlags.Session)> _
        Public Sub idShapeScrD()

            Call idMainEditDrawScr.idShapeScrD()


        End Sub
        <CommandMethod("idShapeScrE", CommandFlags.Session)> _
        Public Sub idShapeScrE()

            Call idMainEditDrawScr.idShapeScrE()


        End Sub
        <CommandMethod("idShapeScrF", CommandFlags.Session)> _
        Public Sub idShapeScrF()

            Call idMainEditDrawScr.idShapeScrF()


        End Sub

        <CommandMethod("idShapeScrG", CommandFlags.Session)> _
        Public Sub idShapeScrG()

            Call idMainEditDrawScr.idShapeScrG()


        End Sub

        <CommandMethod("idShapeScrH", CommandFlags.Session)> _
        Public Sub idShapeScrH()

            Call idMainEditDrawScr.idShapeScrH()


        End Sub


        <CommandMethod("idShapeScrI", CommandFlags.Session)> _
        Public Sub idShapeScrI()

            Call idMainEditDrawScr.idShapeScrI()


        End Sub

        ''' <summary>
        ''' Y is the last command this class registers; a new command is added by copying one
        ''' wrapper and changing the attribute string, the Sub name and the called member together,
        ''' keeping the attribute string distinct from every other registered name.
        ''' </summary>
        <CommandMethod("idShapeScrY", CommandFlags.Session)> _
        Public Sub idShapeScrY()

            Call idMainEditDrawScr.idShapeScrY()


        End Sub


    End Class

End Namespace
