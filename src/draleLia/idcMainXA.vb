' Registers the AutoCAD commands idDrawXA1 through idDrawXA14 plus idDrawXADCoff, each a one-line
' handler that forwards to the same-named member of idMainXA. All of them run with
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
Public Class idcMainXA
	<CommandMethod("idDrawXA1", CommandFlags.Session)>
	Public Sub idDrawXA1()
		' Because of the Session flag, idMainXA has to take the document lock itself before it
		' changes the drawing.
		idMainXA.idDrawXA1()
	End Sub
	<CommandMethod("idDrawXA2", CommandFlags.Session)>
	Public Sub idDrawXA2()
		idMainXA.idDrawXA2()
	End Sub
	<CommandMethod("idDrawXA3", CommandFlags.Session)>
	Public Sub idDrawXA3()
		idMainXA.idDrawXA3()
	End Sub
	<CommandMethod("idDrawXA4", CommandFlags.Session)>
	Public Sub idDrawXA4()
		idMainXA.idDrawXA4()
	End Sub
	<CommandMethod("idDrawXA5", CommandFlags.Session)>
	Public Sub idDrawXA5()
		idMainXA.idDrawXA5()
	End Sub
	<CommandMethod("idDrawXA6", CommandFlags.Session)>
	Public Sub idDrawXA6()
		idMainXA.idDrawXA6()
	End Sub
	<CommandMethod("idDrawXA7", CommandFlags.Session)>
	Public Sub idDrawXA7()
		idMainXA.idDrawXA7()
	End Sub
	<CommandMethod("idDrawXA8", CommandFlags.Session)>
	Public Sub idDrawXA8()
		idMainXA.idDrawXA8()
	End Sub
	<CommandMethod("idDrawXA9", CommandFlags.Session)>
	Public Sub idDrawXA9()
		idMainXA.idDrawXA9()
	End Sub
	''' <summary>
	''' From 10 upward the suffix has two digits with no zero padding, unlike the idShape01 style.
	''' The user therefore types idDrawXA10, and the one-digit commands are idDrawXA1 rather than
	''' idDrawXA01.
	''' </summary>
	<CommandMethod("idDrawXA10", CommandFlags.Session)>
	Public Sub idDrawXA10()
		idMainXA.idDrawXA10()
	End Sub
	<CommandMethod("idDrawXA11", CommandFlags.Session)>
	Public Sub idDrawXA11()
		idMainXA.idDrawXA11()
	End Sub
	<CommandMethod("idDrawXA12", CommandFlags.Session)>
	Public Sub idDrawXA12()
		idMainXA.idDrawXA12()
	End Sub
	<CommandMethod("idDrawXA13", CommandFlags.Session)>
	Public Sub idDrawXA13()
		idMainXA.idDrawXA13()
	End Sub
	<CommandMethod("idDrawXA14", CommandFlags.Session)>
	Public Sub idDrawXA14()
		idMainXA.idDrawXA14()
	End Sub
	<CommandMethod("idDrawXADCoff", CommandFlags.Session)>
	Public Sub idDrawXADCoff()
		idMainXA.idDrawXADCoff()
	End Sub
End Class
End Namespace
