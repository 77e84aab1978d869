' Decides when the add-in loads whether it opens in professional or trial mode, and declares the
' AutoCAD commands the add-in exposes. Initialize calls draleLiaGo. That method reads three
' licence values and a stored host serial from the registry, and reads the serial of physical
' drive 0 through WMI. It calls idMain.draleLiaProfessional only when all four tests pass, and
' otherwise makes the two trial calls. The command classes hold no state, and each method forwards
' to a shared method of the same name on idMainCountRef or idMainPlotRef.
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry

Namespace draleLia
Public Class draleLiaClass
        Implements IExtensionApplication

    ''' <summary>
    ''' Runs the licence check when the add-in loads, which opens professional or trial mode.
    ''' </summary>
    Public Sub Initialize() Implements IExtensionApplication.Initialize
        ' The mode is settled once per load here, and none of the command methods below repeat the
        ' check.
        draleLiaGo()
    End Sub

    ''' <summary>
    ''' Nothing is released on unload, because the class holds no state to clean up.
    ''' </summary>
    Public Sub Terminate() Implements IExtensionApplication.Terminate
    End Sub

    ''' <summary>
    ''' Picks the mode by reading the values, comparing them and calling into idMain, and returns no
    ''' result of its own.
    ''' </summary>
    Public Sub draleLiaGo()
        ' With Resume Next, a line that throws is skipped and the next line runs. A failed
        ' registry or WMI read therefore leaves its variable Nothing for the final test to judge,
        ' and no error escapes into AutoCAD's load.
        On Error Resume Next
        ' The Nothing default makes a missing value come back as Nothing instead of failing, and
        ' all three licence values share one key.
        Dim sSN As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "SerialNumber", Nothing)
        Dim sPK As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ProductKey", Nothing)
        Dim sED As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\fennoBex\draleLia", "ExpiryDate", Nothing)
        ' The empty value name reads the key's default value, which must equal the drive serial
        ' read below for the professional branch.
        Dim sPCSN As String = My.Computer.Registry.GetValue("HKEY_LOCAL_MACHINE\SOFTWARE\Classes\JALLEREL\Host", "", Nothing)
        Dim s1 As String = "winmgmts:{impersonationLevel=impersonate}"
        ' The query limits Win32_PhysicalMedia to the first physical drive, and the backslashes
        ' are doubled because WQL string literals escape them.
        Dim o As Object = GetObject(s1).InstancesOf("Win32_PhysicalMedia Where Tag=""\\\\.\\PHYSICALDRIVE0""")
        Dim SeNum As String = Nothing
        ' If the query returns several instances the last one wins, and with none SeNum stays
        ' Nothing. The serial is upper-cased and trimmed, so the registry value must already be in
        ' that form to match.
        For Each x As Object In o
            SeNum = x.SerialNumber.ToString.ToUpper.Trim
        Next
        ' VB treats Nothing as an empty string in these tests, so Len(Nothing) is 0 and a missing
        ' key fails the <> test just as an empty one does. The expiry value only has to parse as a
        ' date. For example, ABCD1234, any non-empty key, any parsable date and a matching drive
        ' serial take the professional branch, while a seven-character serial takes the trial
        ' branch.
        If Len(sSN) = 8 And sPK <> Nothing And IsDate(sED) And sPCSN = SeNum Then
            idMain.draleLiaProfessional()
        Else
            idMain.draleLiaShowMove()
            idMain.draleLiaDraw()
        End If
    End Sub

End Class
End Namespace

Namespace draleLia

''' <summary>
''' Each method registers an AutoCAD command and forwards to the method of the same name on
''' idMainCountRef. The Session flag runs the command in the application context instead of a single
''' document's.
''' </summary>
Public Class idcMainCountRef

    <CommandMethod("idCountRefA08", CommandFlags.Session)>
    Public Sub idCountRefA08()
        idMainCountRef.idCountRefA08()
    End Sub

    <CommandMethod("idCountRefA09", CommandFlags.Session)>
    Public Sub idCountRefA09()
        idMainCountRef.idCountRefA09()
    End Sub

    <CommandMethod("idCountRefA10", CommandFlags.Session)>
    Public Sub idCountRefA10()
        idMainCountRef.idCountRefA10()
    End Sub

    <CommandMethod("idCountRefA11", CommandFlags.Session)>
    Public Sub idCountRefA11()
        idMainCountRef.idCountRefA11()
    End Sub

    <CommandMethod("idCountRefA12", CommandFlags.Session)>
    Public Sub idCountRefA12()
        idMainCountRef.idCountRefA12()
    End Sub

    <CommandMethod("idCountRefA13", CommandFlags.Session)>
    Public Sub idCountRefA13()
        idMainCountRef.idCountRefA13()
    End Sub

    <CommandMethod("idCountRefA14", CommandFlags.Session)>
    Public Sub idCountRefA14()
        idMainCountRef.idCountRefA14()
    End Sub

    <CommandMethod("idCountRefB", CommandFlags.Session)>
    Public Sub idCountRefB()
        idMainCountRef.idCountRefB()
    End Sub

    <CommandMethod("idCountRefE", CommandFlags.Session)>
    Public Sub idCountRefE()
        idMainCountRef.idCountRefE()
    End Sub

    <CommandMethod("idCountRefF", CommandFlags.Session)>
    Public Sub idCountRefF()
        idMainCountRef.idCountRefF()
    End Sub

    <CommandMethod("idCountRefG", CommandFlags.Session)>
    Public Sub idCountRefG()
        idMainCountRef.idCountRefG()
    End Sub

    <CommandMethod("idCountRefH", CommandFlags.Session)>
    Public Sub idCountRefH()
        idMainCountRef.idCountRefH()
    End Sub

    <CommandMethod("idCountRefI", CommandFlags.Session)>
    Public Sub idCountRefI()
        idMainCountRef.idCountRefI()
    End Sub

    <CommandMethod("idCountRefJ", CommandFlags.Session)>
    Public Sub idCountRefJ()
        idMainCountRef.idCountRefJ()
    End Sub

    <CommandMethod("idCountRefK", CommandFlags.Session)>
    Public Sub idCountRefK()
        idMainCountRef.idCountRefK()
    End Sub

    <CommandMethod("idCountRefL", CommandFlags.Session)>
    Public Sub idCountRefL()
        idMainCountRef.idCountRefL()
    End Sub

    <CommandMethod("idCountRefM", CommandFlags.Session)>
    Public Sub idCountRefM()
        idMainCountRef.idCountRefM()
    End Sub

    <CommandMethod("idCountRefN", CommandFlags.Session)>
    Public Sub idCountRefN()
        idMainCountRef.idCountRefN()
    End Sub

    <CommandMethod("idCountRefO", CommandFlags.Session)>
    Public Sub idCountRefO()
        idMainCountRef.idCountRefO()
    End Sub

    <CommandMethod("idCountRefP", CommandFlags.Session)>
    Public Sub idCountRefP()
        idMainCountRef.idCountRefP()
    End Sub

    <CommandMethod("idCountRefR", CommandFlags.Session)>
    Public Sub idCountRefR()
        idMainCountRef.idCountRefR()
    End Sub

    <CommandMethod("idCountRefShowNo", CommandFlags.Session)>
    Public Sub idCountRefShowNo()
        idMainCountRef.idCountRefShowNo()
    End Sub

    <CommandMethod("idCountRefD3", CommandFlags.Session)>
    Public Sub idCountRefD3()
        idMainCountRef.idCountRefD3()
    End Sub

    <CommandMethod("idCountRefHatch", CommandFlags.Session)>
    Public Sub idCountRefHatch()
        idMainCountRef.idCountRefHatch()
    End Sub

    <CommandMethod("idCountRefHatchOff", CommandFlags.Session)>
    Public Sub idCountRefHatchOff()
        idMainCountRef.idCountRefHatchOff()
    End Sub

End Class
End Namespace

Namespace draleLia

''' <summary>
''' Uses the same forwarding pattern, routing to idMainPlotRef. The string in each CommandMethod
''' attribute is the name users type and is set apart from the method name, as idPlotShowNo and
''' idPlotHatch show by leaving out Ref.
''' </summary>
Public Class idcMainPlotRef

    <CommandMethod("idPlotRefQ", CommandFlags.Session)>
    Public Sub idPlotRefQ()
        idMainPlotRef.idPlotRefQ()
    End Sub

    <CommandMethod("idPlotRefB", CommandFlags.Session)>
    Public Sub idPlotRefB()
        idMainPlotRef.idPlotRefB()
    End Sub

    <CommandMethod("idPlotRefE", CommandFlags.Session)>
    Public Sub idPlotRefE()
        idMainPlotRef.idPlotRefE()
    End Sub

    <CommandMethod("idPlotRefF", CommandFlags.Session)>
    Public Sub idPlotRefF()
        idMainPlotRef.idPlotRefF()
    End Sub

    <CommandMethod("idPlotRefG", CommandFlags.Session)>
    Public Sub idPlotRefG()
        idMainPlotRef.idPlotRefG()
    End Sub

    <CommandMethod("idPlotRefH", CommandFlags.Session)>
    Public Sub idPlotRefH()
        idMainPlotRef.idPlotRefH()
    End Sub

    <CommandMethod("idPlotRefI", CommandFlags.Session)>
    Public Sub idPlotRefI()
        idMainPlotRef.idPlotRefI()
    End Sub

    <CommandMethod("idPlotRefJ", CommandFlags.Session)>
    Public Sub idPlotRefJ()
        idMainPlotRef.idPlotRefJ()
    End Sub

    <CommandMethod("idPlotRefK", CommandFlags.Session)>
    Public Sub idPlotRefK()
        idMainPlotRef.idPlotRefK()
    End Sub

    <CommandMethod("idPlotRefL", CommandFlags.Session)>
    Public Sub idPlotRefL()
        idMainPlotRef.idPlotRefL()
    End Sub

    <CommandMethod("idPlotRefM", CommandFlags.Session)>
    Public Sub idPlotRefM()
        idMainPlotRef.idPlotRefM()
    End Sub

    <CommandMethod("idPlotRefN", CommandFlags.Session)>
    Public Sub idPlotRefN()
        idMainPlotRef.idPlotRefN()
    End Sub

    <CommandMethod("idPlotRefO", CommandFlags.Session)>
    Public Sub idPlotRefO()
        idMainPlotRef.idPlotRefO()
    End Sub

    <CommandMethod("idPlotRefP", CommandFlags.Session)>
    Public Sub idPlotRefP()
        idMainPlotRef.idPlotRefP()
    End Sub

    <CommandMethod("idPlotRefR", CommandFlags.Session)>
    Public Sub idPlotRefR()
        idMainPlotRef.idPlotRefR()
    End Sub

    <CommandMethod("idPlotShowNo", CommandFlags.Session)>
    Public Sub idPlotShowNo()
        idMainPlotRef.idPlotShowNo()
    End Sub

    <CommandMethod("idPlotRefD3", CommandFlags.Session)>
    Public Sub idPlotRefD3()
        idMainPlotRef.idPlotRefD3()
    End Sub

    <CommandMethod("idPlotHatch", CommandFlags.Session)>
    Public Sub idPlotHatch()
        idMainPlotRef.idPlotHatch()
    End Sub

End Class
End Namespace

Namespace draleLia
''' <summary>
''' Declares an empty class with no members or commands.
''' </summary>
Public Class idcMainX
End Class
End Namespace
