' Registers the commands idDrawH1 to idDrawH18 plus idDrawHDCoff, and each one forwards unchanged
' to the idMainH method of the same name. Nothing is stored here, and no call order is needed.
' Every command uses session context, so the target code is responsible for locking the drawing it
' edits.
Imports Autodesk.AutoCAD.Runtime

Namespace draleLia
Public Class idcMainH

#Region " Draw Ribbon Panel H "

    ''' <summary>
    ''' This class is shaped exactly like idcMainF and idcMainG, differing only in the target class
    ''' and in the count of 18.
    ''' </summary>
    <CommandMethod("idDrawH1", CommandFlags.Session)> Public Sub idDrawH1()
        idMainH.idDrawH1()
    End Sub

    <CommandMethod("idDrawH2", CommandFlags.Session)> Public Sub idDrawH2()
        idMainH.idDrawH2()
    End Sub

    <CommandMethod("idDrawH3", CommandFlags.Session)> Public Sub idDrawH3()
        idMainH.idDrawH3()
    End Sub

    <CommandMethod("idDrawH4", CommandFlags.Session)> Public Sub idDrawH4()
        idMainH.idDrawH4()
    End Sub

    <CommandMethod("idDrawH5", CommandFlags.Session)> Public Sub idDrawH5()
        idMainH.idDrawH5()
    End Sub

    <CommandMethod("idDrawH6", CommandFlags.Session)> Public Sub idDrawH6()
        idMainH.idDrawH6()
    End Sub

    <CommandMethod("idDrawH7", CommandFlags.Session)> Public Sub idDrawH7()
        idMainH.idDrawH7()
    End Sub

    <CommandMethod("idDrawH8", CommandFlags.Session)> Public Sub idDrawH8()
        idMainH.idDrawH8()
    End Sub

    <CommandMethod("idDrawH9", CommandFlags.Session)> Public Sub idDrawH9()
        idMainH.idDrawH9()
    End Sub

    <CommandMethod("idDrawH10", CommandFlags.Session)> Public Sub idDrawH10()
        idMainH.idDrawH10()
    End Sub

    <CommandMethod("idDrawH11", CommandFlags.Session)> Public Sub idDrawH11()
        idMainH.idDrawH11()
    End Sub

    <CommandMethod("idDrawH12", CommandFlags.Session)> Public Sub idDrawH12()
        idMainH.idDrawH12()
    End Sub

    <CommandMethod("idDrawH13", CommandFlags.Session)> Public Sub idDrawH13()
        idMainH.idDrawH13()
    End Sub

    <CommandMethod("idDrawH14", CommandFlags.Session)> Public Sub idDrawH14()
        idMainH.idDrawH14()
    End Sub

    <CommandMethod("idDrawH15", CommandFlags.Session)> Public Sub idDrawH15()
        idMainH.idDrawH15()
    End Sub

    <CommandMethod("idDrawH16", CommandFlags.Session)> Public Sub idDrawH16()
        idMainH.idDrawH16()
    End Sub

    <CommandMethod("idDrawH17", CommandFlags.Session)> Public Sub idDrawH17()
        idMainH.idDrawH17()
    End Sub

    <CommandMethod("idDrawH18", CommandFlags.Session)> Public Sub idDrawH18()
        idMainH.idDrawH18()
    End Sub

    ''' <summary>
    ''' As in the F and G groups, this last entry breaks the numbering and still forwards directly
    ''' to its idMainH counterpart.
    ''' </summary>
    <CommandMethod("idDrawHDCoff", CommandFlags.Session)> Public Sub idDrawHDCoff()
        idMainH.idDrawHDCoff()
    End Sub

#End Region

End Class
End Namespace
