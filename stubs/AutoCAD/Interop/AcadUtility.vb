' Stand-in for the CAD host: the COM utility object whose prompts read the user's answers from the
' stand-in's command line.
Imports Autodesk.AutoCAD.Host
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.Interop

    Public Class AcadUtility
        Private ReadOnly doc As AcadDocument

        Public Sub New(doc As AcadDocument)
            Me.doc = doc
        End Sub

        ''' <summary>A point typed as x,y or x,y,z; Enter or a cancelled input raises, as the host does.</summary>
        Public Function GetPoint(Optional point As Object = Nothing, Optional prompt As Object = Nothing) As Object
            Dim answer = CommandLine.Ask(If(prompt, "Specify point:"))
            Dim p = CommandLine.ParsePoint(answer)
            If p Is Nothing Then Throw New System.Runtime.InteropServices.COMException("User input is a keyword or cancelled")
            Return p
        End Function

        Public Function GetCorner(point As Object, Optional prompt As Object = Nothing) As Object
            Return GetPoint(point, prompt)
        End Function

        Public Function GetString(hasSpaces As Integer, Optional prompt As Object = Nothing) As String
            Return CommandLine.Ask(If(prompt, ""))
        End Function

        Public Function GetReal(Optional prompt As Object = Nothing) As Double
            Dim answer = CommandLine.Ask(If(prompt, ""))
            If Not IsNumeric(answer) Then Throw New System.Runtime.InteropServices.COMException("User input is a keyword or cancelled")
            Return CDbl(answer)
        End Function

        Public Function GetInteger(Optional prompt As Object = Nothing) As Integer
            Return CInt(GetReal(prompt))
        End Function

        Public Function GetDistance(Optional point As Object = Nothing, Optional prompt As Object = Nothing) As Double
            Return GetReal(prompt)
        End Function

        Public Function GetKeyword(Optional prompt As Object = Nothing) As String
            Return CommandLine.Ask(If(prompt, ""))
        End Function

        ''' <summary>
        ''' Empty here, so input bits and keywords are never applied; in AutoCAD they govern what
        ''' the following Get call accepts.
        ''' </summary>
        Public Sub InitializeUserInput(bits As Integer, Optional keyWordList As Object = Nothing)
        End Sub

        ''' <summary>An object picked by the handle that the listing prints.</summary>
        Public Sub GetEntity(ByRef pickedObject As Object, ByRef pickedPoint As Object, Optional prompt As Object = Nothing)
            Dim answer = CommandLine.Ask(If(prompt, "Select object:"))
            Dim e = CommandLine.FindByHandle(doc, answer)
            If e Is Nothing Then Throw New System.Runtime.InteropServices.COMException("No object picked")
            pickedObject = e
            pickedPoint = New Double() {0, 0, 0}
        End Sub

        Public Function PolarPoint(point As Object, angle As Double, distance As Double) As Object
            Dim a = CType(point, Array)
            Return New Double() {CDbl(a.GetValue(0)) + distance * Math.Cos(angle), CDbl(a.GetValue(1)) + distance * Math.Sin(angle), If(a.Length > 2, CDbl(a.GetValue(2)), 0)}
        End Function

        ''' <summary>
        ''' The unit argument is ignored and the text is read as a plain number; AutoCAD converts it
        ''' from the given angle unit to radians.
        ''' </summary>
        Public Function AngleToReal(angle As String, unit As Integer) As Double
            Return CDbl(angle)
        End Function

        Public Sub Prompt(message As String)
            CommandLine.Write(message)
        End Sub
    End Class


End Namespace
