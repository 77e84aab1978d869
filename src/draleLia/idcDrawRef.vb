' Registers the idDrawRef command names with AutoCAD and forwards each one, with no arguments, to
' the routine of the same name on idDrawRef. All behaviour lives there, and this class only maps a
' typed command name to a call.
Imports Autodesk.AutoCAD.Runtime

Namespace draleLia
''' <summary>
''' AutoCAD finds these commands by reading the CommandMethod attributes when the assembly is
''' loaded. Because the methods are not Shared, AutoCAD creates an instance of this class to call
''' them. The class has no fields, so no state is carried from one command to the next.
''' </summary>
Public Class idcDrawRef

    '--- Draw Referenz Q ---------------------------------------------
    <CommandMethod("idDrawRefQ", CommandFlags.Session)>
    Public Sub idDrawRefQ()
        ' CommandFlags.Session runs the command in application context rather than inside one
        ' document's command flow, so if the called routine changes a drawing it must lock the
        ' document itself.
        Call idDrawRef.idDrawRefQ()
    End Sub

    '--- Draw Reference Bohrung ---------------------------------------------
    <CommandMethod("idDrawRefB", CommandFlags.Session)>
    Public Sub idDrawRefB()
        Call idDrawRef.idDrawRefB()
    End Sub
    '--- Draw Referenz E ---------------------------------------------
    <CommandMethod("idDrawRefE", CommandFlags.Session)>
    Public Sub idDrawRefE()
        Call idDrawRef.idDrawRefE()
    End Sub
    '--- Draw Referenz F ---------------------------------------------
    <CommandMethod("idDrawRefF", CommandFlags.Session)>
    Public Sub idDrawRefF()
        Call idDrawRef.idDrawRefF()
    End Sub
    '--- Draw Referenz G ---------------------------------------------
    <CommandMethod("idDrawRefG", CommandFlags.Session)>
    Public Sub idDrawRefG()
        Call idDrawRef.idDrawRefG()
    End Sub
    '--- Draw Referenz H ---------------------------------------------
    <CommandMethod("idDrawRefH", CommandFlags.Session)>
    Public Sub idDrawRefH()
        Call idDrawRef.idDrawRefH()
    End Sub
    '--- Draw Referenz I ---------------------------------------------
    <CommandMethod("idDrawRefI", CommandFlags.Session)>
    Public Sub idDrawRefI()
        Call idDrawRef.idDrawRefI()
    End Sub
    '--- Draw Referenz J ---------------------------------------------
    <CommandMethod("idDrawRefJ", CommandFlags.Session)>
    Public Sub idDrawRefJ()
        Call idDrawRef.idDrawRefJ()
    End Sub
    '--- Draw Referenz K ---------------------------------------------
    <CommandMethod("idDrawRefK", CommandFlags.Session)>
    Public Sub idDrawRefK()
        Call idDrawRef.idDrawRefK()
    End Sub
    '--- Draw Referenz L ---------------------------------------------
    <CommandMethod("idDrawRefL", CommandFlags.Session)>
    Public Sub idDrawRefL()
        Call idDrawRef.idDrawRefL()
    End Sub
    '--- Draw Referenz M ---------------------------------------------
    <CommandMethod("idDrawRefM", CommandFlags.Session)>
    Public Sub idDrawRefM()
        Call idDrawRef.idDrawRefM()
    End Sub
    '--- Draw Referenz N ---------------------------------------------
    <CommandMethod("idDrawRefN", CommandFlags.Session)>
    Public Sub idDrawRefN()
        Call idDrawRef.idDrawRefN()
    End Sub

    '--- Draw Referenz O ---------------------------------------------
    <CommandMethod("idDrawRefO", CommandFlags.Session)>
    Public Sub idDrawRefO()
        Call idDrawRef.idDrawRefO()
    End Sub
    '--- Draw Referenz P ---------------------------------------------
    <CommandMethod("idDrawRefP", CommandFlags.Session)> _
    Public Sub idDrawRefP()
        Call idDrawRef.idDrawRefP()
    End Sub
    '--- Draw Referenz R ---------------------------------------------
    <CommandMethod("idDrawRefR", CommandFlags.Session)> _
    Public Sub idDrawRefR()
        Call idDrawRef.idDrawRefR()
    End Sub
    '--- Draw Referenz ShowNo ----------------------------------------
    <CommandMethod("idDrawRefShowNo", CommandFlags.Session)> _
    Public Sub idDrawRefShowNo()
        ' As with the lettered commands, the CommandMethod string is what the user types and must
        ' stay distinct from every other loaded command name. The call target must exist on
        ' idDrawRef for this to compile. The two names are kept identical by convention only.
        Call idDrawRef.idDrawRefShowNo()
    End Sub
    '--- Draw Referenz D3 --------------------------------------------
    <CommandMethod("idDrawRefD3", CommandFlags.Session)> _
    Public Sub idDrawRefD3()
        Call idDrawRef.idDrawRefD3()
    End Sub
    '--- Draw Referenz Hatch -----------------------------------------
    <CommandMethod("idDrawRefHatch", CommandFlags.Session)>
    Public Sub idDrawRefHatch()
        ' Hatch and HatchOff are registered as two independent commands, and this class holds no
        ' flag between them, so any relation between the two depends only on idDrawRef.
        Call idDrawRef.idDrawRefHatch()
    End Sub
    '--- Draw Referenz Hach off --------------------------------------
    <CommandMethod("idDrawRefHatchOff", CommandFlags.Session)>
    Public Sub idDrawRefHatchOff()
        Call idDrawRef.idDrawRefHatchOff()
    End Sub
End Class
End Namespace
