' Registers idDrawZoneDiaShow in session context and forwards it, without arguments, to the
' routine of the same name on idDrawZone.
Imports Autodesk.AutoCAD.Runtime

Namespace draleLia
Public Class idcDrawZone
    '============================================================================================
    ' Dialog Show idDrawZone
    '============================================================================================
    <CommandMethod("idDrawZoneDiaShow", CommandFlags.Session)> _
    Public Sub idDrawZoneDiaShow()
        Call idDrawZone.idDrawZoneDiaShow()
    End Sub

End Class
End Namespace
