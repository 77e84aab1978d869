' Declares the empty class idcMainW in draleLia; it registers no commands and holds no members or
' state.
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
Public Class idcMainW
End Class
End Namespace
