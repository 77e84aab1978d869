' Registers four drawing-tool commands and forwards each, with no arguments, to the routine of the
' same name on idDrawTools. The two projection commands run in session context and the two table
' commands in modal document context.
Imports Autodesk.AutoCAD.Runtime

Namespace draleLia
Public Class idcDrawTools

    '--- Draw Projection with Dialogs ----------------------------------------------------------------------------------------------
    <CommandMethod("idDrawProjection", CommandFlags.Session)>
    Public Sub idDrawProjection()
        Call idDrawTools.idDrawProjection()
    End Sub
    '---------------------------------------------------------------------------
    ' Draw Projection from Selection Set
    '------------------------------------------------------------------------------------------------
    <CommandMethod("idDrawProjectionSelection", CommandFlags.Session)> _
    Public Sub idDrawProjectionSelection()
        Call idDrawTools.idDrawProjectionSelection()
    End Sub
    '---------------------------------------------------------------------------
    <CommandMethod("idTableBlockIcon", CommandFlags.Modal)> _
    Public Sub idTableBlockIcon()
        ' CommandFlags.Modal runs the command in document context. There AutoCAD locks the
        ' document itself, and the command cannot start while another command is active.
        Call idDrawTools.idTableBlockIcon()
    End Sub

    '-----------------------------------------------------------------------------
    <CommandMethod("idTableRegionArea", CommandFlags.Modal)> _
    Public Sub idTableRegionArea()
        Call idDrawTools.idTableRegionArea()
    End Sub

End Class
End Namespace
