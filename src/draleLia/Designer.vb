' Exposes twelve AutoCAD commands, each a thin wrapper that forwards to the same-named method
' reached through idDesignCenter, so all behaviour lives there and this class only registers
' command names. The commands come in two groups of six: a plain idDesignCenter set and an
' idDesignCenterEdit set. Both groups use the same suffix letters E, D, F, I, T and M. Every
' command is registered with CommandFlags.Session, so it runs in the application context rather
' than inside one document's command context.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Imports Acad = Autodesk.AutoCAD.ApplicationServices.Core.Application
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.ApplicationServices.Core

Namespace draleLia
''' <summary>
''' AutoCAD finds these commands by reflecting over public methods marked with CommandMethod.
''' Changing a command string changes what users type, while renaming only the method does not.
''' </summary>
Public Class idcDesignCenter

    '-------------------------------------------------------
    '成員『數位設計 idDesignCenter』
    '-------------------------------------------------------
    '成員『建築結構 idDesignCenterE』
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDesignCenterE", CommandFlags.Session)> _
    Public Sub idDesignCenterE()
        ' With the Session flag the called code gets no automatic document lock, so any drawing
        ' edit it makes has to lock the document itself.
        idDesignCenter.idDesignCenterE()

    End Sub
    '成員『裝潢構件 idDesignCenterD』
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDesignCenterD", CommandFlags.Session)> _
    Public Sub idDesignCenterD()
        idDesignCenter.idDesignCenterD()

    End Sub
    '成員『外觀設施 idDesignCenterF』
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDesignCenterF", CommandFlags.Session)> _
    Public Sub idDesignCenterF()
        idDesignCenter.idDesignCenterF()

    End Sub
    '成員『景觀造型 idDesignCenterI』
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDesignCenterI", CommandFlags.Session)> _
    Public Sub idDesignCenterI()
        idDesignCenter.idDesignCenterI()

    End Sub
    '成員『建築設備 idDesignCenterT』
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDesignCenterT", CommandFlags.Session)> _
    Public Sub idDesignCenterT()
        idDesignCenter.idDesignCenterT()

    End Sub
    '成員『其它設施 idDesignCenterM』
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDesignCenterM", CommandFlags.Session)> _
    Public Sub idDesignCenterM()
        idDesignCenter.idDesignCenterM()

    End Sub

    '-------------------------------------------------------
    '成員『數位設計 idDesignCenterEdit』
    '-------------------------------------------------------
    '成員『建築結構 idDesignCenterEditE』
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDesignCenterEditE", CommandFlags.Session)> _
    Public Sub idDesignCenterEditE()
        ' Each Edit command pairs with the plain command of the same suffix letter and forwards in
        ' the same way.
        idDesignCenter.idDesignCenterEditE()

    End Sub
    '成員『裝潢構件 idDesignCenterEditD』
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDesignCenterEditD", CommandFlags.Session)> _
    Public Sub idDesignCenterEditD()
        idDesignCenter.idDesignCenterEditD()

    End Sub
    '成員『外觀設施 idDesignCenterEditF』
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDesignCenterEditF", CommandFlags.Session)> _
    Public Sub idDesignCenterEditF()
        idDesignCenter.idDesignCenterEditF()

    End Sub
    '成員『景觀造型 idDesignCenterEditI』
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDesignCenterEditI", CommandFlags.Session)> _
    Public Sub idDesignCenterEditI()
        idDesignCenter.idDesignCenterEditI()

    End Sub
    '成員『建築設備 idDesignCenterEditT』
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDesignCenterEditT", CommandFlags.Session)> _
    Public Sub idDesignCenterEditT()
        idDesignCenter.idDesignCenterEditT()

    End Sub
    '成員『其它設施 idDesignCenterEditM』
    <Autodesk.AutoCAD.Runtime.CommandMethod("idDesignCenterEditM", CommandFlags.Session)> _
    Public Sub idDesignCenterEditM()
        idDesignCenter.idDesignCenterEditM()

    End Sub

End Class

''' <summary>
''' Declares no members, so it adds no commands or behaviour.
''' </summary>
Public Class idcMainEditDC

End Class

Public Class idcDrawGroup

End Class
End Namespace
