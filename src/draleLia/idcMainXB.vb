' Registers the AutoCAD commands idDrawXB1 through idDrawXB14 plus idDrawXBDCoff, each a one-line
' handler that forwards to the same-named member of idMainXB. All of them run with
' CommandFlags.Session, in the application context, and the class keeps no state between calls.
Imports Autodesk.AutoCAD
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.ApplicationServices
Imports Autodesk.AutoCAD.EditorInput
Imports Autodesk.AutoCAD.Runtime
Imports Autodesk.AutoCAD.Internal
Imports Autodesk.AutoCAD.DatabaseServices
Imports Autodesk.AutoCAD.Geometry
Imports System.Math


Namespace draleLia
Public Class idcMainXB
	<CommandMethod("idDrawXB1", CommandFlags.Session)>
	Public Sub idDrawXB1()
		' Because of the Session flag, idMainXB has to take the document lock itself before it
		' changes the drawing.
		idMainXB.idDrawXB1()
	End Sub
	<CommandMethod("idDrawXB2", CommandFlags.Session)>
	Public Sub idDrawXB2()
		idMainXB.idDrawXB2()
	End Sub
	<CommandMethod("idDrawXB3", CommandFlags.Session)>
	Public Sub idDrawXB3()
		idMainXB.idDrawXB3()
	End Sub
	<CommandMethod("idDrawXB4", CommandFlags.Session)>
	Public Sub idDrawXB4()
		idMainXB.idDrawXB4()
	End Sub
	<CommandMethod("idDrawXB5", CommandFlags.Session)>
	Public Sub idDrawXB5()
		idMainXB.idDrawXB5()
	End Sub
	<CommandMethod("idDrawXB6", CommandFlags.Session)>
	Public Sub idDrawXB6()
		idMainXB.idDrawXB6()
	End Sub
	<CommandMethod("idDrawXB7", CommandFlags.Session)>
	Public Sub idDrawXB7()
		idMainXB.idDrawXB7()
	End Sub
	<CommandMethod("idDrawXB8", CommandFlags.Session)>
	Public Sub idDrawXB8()
		idMainXB.idDrawXB8()
	End Sub
	<CommandMethod("idDrawXB9", CommandFlags.Session)>
	Public Sub idDrawXB9()
		idMainXB.idDrawXB9()
	End Sub
	''' <summary>
	''' The suffix is not zero-padded, so the user types idDrawXB10 here and idDrawXB1 for the first
	''' command, not idDrawXB01.
	''' </summary>
	<CommandMethod("idDrawXB10", CommandFlags.Session)>
	Public Sub idDrawXB10()
		idMainXB.idDrawXB10()
	End Sub
	<CommandMethod("idDrawXB11", CommandFlags.Session)>
	Public Sub idDrawXB11()
		idMainXB.idDrawXB11()
	End Sub
	<CommandMethod("idDrawXB12", CommandFlags.Session)>
	Public Sub idDrawXB12()
		idMainXB.idDrawXB12()
	End Sub
	<CommandMethod("idDrawXB13", CommandFlags.Session)>
	Public Sub idDrawXB13()
		idMainXB.idDrawXB13()
	End Sub
	<CommandMethod("idDrawXB14", CommandFlags.Session)>
	Public Sub idDrawXB14()
		idMainXB.idDrawXB14()
	End Sub
	''' <summary>
	''' idDrawXBDCoff sits outside the numbered run and is typed by its full name. Like the others,
	''' it forwards to idMainXB.idDrawXBDCoff.
	''' </summary>
	<CommandMethod("idDrawXBDCoff", CommandFlags.Session)>
	Public Sub idDrawXBDCoff()
		idMainXB.idDrawXBDCoff()
	End Sub
End Class
End Namespace
