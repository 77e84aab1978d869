' Registers AutoCAD commands idDrawQ1 through idDrawQ10 and idDrawQDCoff, each of which only
' forwards to the same-named method on idMainQ; the AutoCAD imports and command methods compile
' only when VBA_MODE is 0.
#If VBA_MODE = 0 Then
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
#End If


Namespace draleLia
''' <summary>
''' The command methods are instance Subs, so AutoCAD creates an instance of this class to run them.
''' </summary>
Public Class idcMainQ
#If VBA_MODE = 0 Then


    ''' <summary>
    ''' CommandFlags.Session runs the command in application context rather than one document's
    ''' context, so drawing edits need an explicit document lock.
    ''' </summary>
    <CommandMethod("idDrawQ1", CommandFlags.Session)>
    Sub idDrawQ1()
        Call idMainQ.idDrawQ1()
    End Sub

    <CommandMethod("idDrawQ2", CommandFlags.Session)>
    Sub idDrawQ2()
        Call idMainQ.idDrawQ2()
    End Sub

    <CommandMethod("idDrawQ3", CommandFlags.Session)>
    Sub idDrawQ3()
        Call idMainQ.idDrawQ3()
    End Sub

    <CommandMethod("idDrawQ4", CommandFlags.Session)>
    Sub idDrawQ4()
        Call idMainQ.idDrawQ4()
    End Sub

    <CommandMethod("idDrawQ5", CommandFlags.Session)>
    Sub idDrawQ5()
        Call idMainQ.idDrawQ5()
    End Sub

    <CommandMethod("idDrawQ6", CommandFlags.Session)>
    Sub idDrawQ6()
        Call idMainQ.idDrawQ6()
    End Sub

    <CommandMethod("idDrawQ7", CommandFlags.Session)>
    Sub idDrawQ7()
        Call idMainQ.idDrawQ7()
    End Sub

    <CommandMethod("idDrawQ8", CommandFlags.Session)>
    Sub idDrawQ8()
        Call idMainQ.idDrawQ8()
    End Sub

    <CommandMethod("idDrawQ9", CommandFlags.Session)>
    Sub idDrawQ9()
        Call idMainQ.idDrawQ9()
    End Sub

    <CommandMethod("idDrawQ10", CommandFlags.Session)>
    Sub idDrawQ10()
        Call idMainQ.idDrawQ10()
    End Sub
    ''' <summary>
    ''' Uses the same Session flag as the numbered commands.
    ''' </summary>
    <CommandMethod("idDrawQDCoff", CommandFlags.Session)>
    Sub idDrawQDCoff()
        Call idMainQ.idDrawQDCoff()
    End Sub

#End If

End Class
End Namespace
