' Registers AutoCAD commands whose names begin with idShape and hands each one straight to the
' same-named member of idMainShape, so this layer holds no logic or state of its own. Every
' handler is a one-line forwarder marked with CommandFlags.Session, which runs it in the
' application context rather than inside a single document's command context. Control goes from
' the typed command name, through the CommandMethod attribute, to the handler and then on to
' idMainShape; nothing is returned, and no order between the commands is enforced here.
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
''' <summary>
''' The class has no fields, so whichever instance AutoCAD creates to invoke these instance methods
''' makes no difference to what they do.
''' </summary>
Public Class idcMainShape
	''' <summary>
	''' The string in the attribute is what the user types, not the VB method name. Renaming only
	''' the Sub leaves the command unchanged, while editing the string changes the command for every
	''' script or menu that calls it.
	''' </summary>
	<CommandMethod("idShapeA", CommandFlags.Session)>
	Public Sub idShapeA()
		' With the Session flag the callee runs outside the document's command lock, so it must
		' lock the active document itself before writing to that drawing's database.
		idMainShape.idShapeA()
	End Sub
	<CommandMethod("idShapeB", CommandFlags.Session)>
	Public Sub idShapeB()
		idMainShape.idShapeB()
	End Sub
	<CommandMethod("idShapeC", CommandFlags.Session)>
	Public Sub idShapeC()
		idMainShape.idShapeC()
	End Sub
	<CommandMethod("idShapeD", CommandFlags.Session)>
	Public Sub idShapeD()
		idMainShape.idShapeD()
	End Sub
	<CommandMethod("idShapeE", CommandFlags.Session)>
	Public Sub idShapeE()
		idMainShape.idShapeE()
	End Sub
	<CommandMethod("idShapeF", CommandFlags.Session)>
	Public Sub idShapeF()
		idMainShape.idShapeF()
	End Sub
	<CommandMethod("idShapeG", CommandFlags.Session)>
	Public Sub idShapeG()
		idMainShape.idShapeG()
	End Sub
	<CommandMethod("idShapeH", CommandFlags.Session)>
	Public Sub idShapeH()
		idMainShape.idShapeH()
	End Sub
	<CommandMethod("idShapeI", CommandFlags.Session)>
	Public Sub idShapeI()
		idMainShape.idShapeI()
	End Sub
	<CommandMethod("idShapeY", CommandFlags.Session)>
	Public Sub idShapeY()
		idMainShape.idShapeY()
	End Sub
	<CommandMethod("idShapeShowAll", CommandFlags.Session)>
	Public Sub idShapeShowAll()
		idMainShape.idShapeShowAll()
	End Sub
	''' <summary>
	''' The numbered commands use two-digit, zero-padded suffixes, so the user types idShape01, not
	''' idShape1, and each number from 01 to 30 has its own handler.
	''' </summary>
	<CommandMethod("idShape01", CommandFlags.Session)>
	Public Sub idShape01()
		idMainShape.idShape01()
	End Sub
	<CommandMethod("idShape02", CommandFlags.Session)>
	Public Sub idShape02()
		idMainShape.idShape02()
	End Sub
	<CommandMethod("idShape03", CommandFlags.Session)>
	Public Sub idShape03()
		idMainShape.idShape03()
	End Sub
	<CommandMethod("idShape04", CommandFlags.Session)>
	Public Sub idShape04()
		idMainShape.idShape04()
	End Sub
	<CommandMethod("idShape05", CommandFlags.Session)>
	Public Sub idShape05()
		idMainShape.idShape05()
	End Sub
	<CommandMethod("idShape06", CommandFlags.Session)>
	Public Sub idShape06()
		idMainShape.idShape06()
	End Sub
	<CommandMethod("idShape07", CommandFlags.Session)>
	Public Sub idShape07()
		idMainShape.idShape07()
	End Sub
	<CommandMethod("idShape08", CommandFlags.Session)>
	Public Sub idShape08()
		idMainShape.idShape08()
	End Sub
	<CommandMethod("idShape09", CommandFlags.Session)>
	Public Sub idShape09()
		idMainShape.idShape09()
	End Sub
	<CommandMethod("idShape10", CommandFlags.Session)>
	Public Sub idShape10()
		idMainShape.idShape10()
	End Sub
	<CommandMethod("idShape11", CommandFlags.Session)>
	Public Sub idShape11()
		idMainShape.idShape11()
	End Sub
	<CommandMethod("idShape12", CommandFlags.Session)>
	Public Sub idShape12()
		idMainShape.idShape12()
	End Sub
	<CommandMethod("idShape13", CommandFlags.Session)>
	Public Sub idShape13()
		idMainShape.idShape13()
	End Sub
	<CommandMethod("idShape14", CommandFlags.Session)>
	Public Sub idShape14()
		idMainShape.idShape14()
	End Sub
	<CommandMethod("idShape15", CommandFlags.Session)>
	Public Sub idShape15()
		idMainShape.idShape15()
	End Sub
	<CommandMethod("idShape16", CommandFlags.Session)>
	Public Sub idShape16()
		idMainShape.idShape16()
	End Sub
	<CommandMethod("idShape17", CommandFlags.Session)>
	Public Sub idShape17()
		idMainShape.idShape17()
	End Sub
	<CommandMethod("idShape18", CommandFlags.Session)>
	Public Sub idShape18()
		idMainShape.idShape18()
	End Sub
	<CommandMethod("idShape19", CommandFlags.Session)>
	Public Sub idShape19()
		idMainShape.idShape19()
	End Sub
	<CommandMethod("idShape20", CommandFlags.Session)>
	Public Sub idShape20()
		idMainShape.idShape20()
	End Sub
	<CommandMethod("idShape21", CommandFlags.Session)>
	Public Sub idShape21()
		idMainShape.idShape21()
	End Sub
	<CommandMethod("idShape22", CommandFlags.Session)>
	Public Sub idShape22()
		idMainShape.idShape22()
	End Sub
	<CommandMethod("idShape23", CommandFlags.Session)>
	Public Sub idShape23()
		idMainShape.idShape23()
	End Sub
	<CommandMethod("idShape24", CommandFlags.Session)>
	Public Sub idShape24()
		idMainShape.idShape24()
	End Sub
	<CommandMethod("idShape25", CommandFlags.Session)>
	Public Sub idShape25()
		idMainShape.idShape25()
	End Sub
	<CommandMethod("idShape26", CommandFlags.Session)>
	Public Sub idShape26()
		idMainShape.idShape26()
	End Sub
	<CommandMethod("idShape27", CommandFlags.Session)>
	Public Sub idShape27()
		idMainShape.idShape27()
	End Sub
	<CommandMethod("idShape28", CommandFlags.Session)>
	Public Sub idShape28()
		idMainShape.idShape28()
	End Sub
	<CommandMethod("idShape29", CommandFlags.Session)>
	Public Sub idShape29()
		idMainShape.idShape29()
	End Sub
	<CommandMethod("idShape30", CommandFlags.Session)>
	Public Sub idShape30()
		idMainShape.idShape30()
	End Sub
	''' <summary>
	''' EditName, Rename and NameTxt are separate commands that each forward to their own
	''' idMainShape member. None of them calls the others in this class.
	''' </summary>
	<CommandMethod("idShapeEditName", CommandFlags.Session)>
	Public Sub idShapeEditName()
		idMainShape.idShapeEditName()
	End Sub
	<CommandMethod("idShapeRename", CommandFlags.Session)>
	Public Sub idShapeRename()
		idMainShape.idShapeRename()
	End Sub
	<CommandMethod("idShapeNameTxt", CommandFlags.Session)>
	Public Sub idShapeNameTxt()
		idMainShape.idShapeNameTxt()
	End Sub
	''' <summary>
	''' DrawB is registered before DrawA, but the order of registration within the class does not
	''' decide which command runs; only the attribute string does.
	''' </summary>
	<CommandMethod("idShapeDrawB", CommandFlags.Session)>
	Public Sub idShapeDrawB()
		idMainShape.idShapeDrawB()
	End Sub
	<CommandMethod("idShapeDrawA", CommandFlags.Session)>
	Public Sub idShapeDrawA()
		idMainShape.idShapeDrawA()
	End Sub
	''' <summary>
	''' AreaOn and AreaOff are two entry points rather than one command with an argument, so both
	''' must stay registered for either idMainShape member to be reachable by name.
	''' </summary>
	<CommandMethod("idShapeAreaOn", CommandFlags.Session)>
	Public Sub idShapeAreaOn()
		idMainShape.idShapeAreaOn()
	End Sub
	<CommandMethod("idShapeAreaOff", CommandFlags.Session)>
	Public Sub idShapeAreaOff()
		idMainShape.idShapeAreaOff()
	End Sub
	<CommandMethod("idShapeRefAll", CommandFlags.Session)>
	Public Sub idShapeRefAll()
		idMainShape.idShapeRefAll()
	End Sub
	<CommandMethod("idShapePolyline", CommandFlags.Session)>
	Public Sub idShapePolyline()
		' As with the other handlers, there is no exception handling around the call, so an error
		' raised in idMainShape.idShapePolyline passes up through AutoCAD's command dispatch.
		idMainShape.idShapePolyline()
	End Sub
End Class
End Namespace
