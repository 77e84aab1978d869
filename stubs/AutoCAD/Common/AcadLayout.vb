' Stand-in for the CAD host: layouts and their plot settings.
Imports Autodesk.AutoCAD.Host
Namespace Autodesk.AutoCAD.Interop.Common

    Public Class AcadLayout
        Inherits AcadObject
        Public Property Name As String
        Public Property Block As AcadBlock
        Public Property TabOrder As Integer
        Public Property ConfigName As String = "None"
        Public Property CanonicalMediaName As String = ""
        Public Property StyleSheet As String = ""
        Public Property PlotType As AcPlotType = AcPlotType.acLayout
        Public Property PlotRotation As AcPlotRotation = AcPlotRotation.ac0degrees
        Public Property PaperUnits As AcPlotPaperUnits = AcPlotPaperUnits.acMillimeters
        Public Property StandardScale As AcPlotScale = AcPlotScale.ac1_1
        Public Property UseStandardScale As Boolean = True
        Public Property PlotOrigin As Object = New Double() {0, 0}
        Public Property CenterPlot As Boolean
        Public Property PlotWithPlotStyles As Boolean = True
        Public Property ShowPlotStyles As Boolean
        Public Property PaperWidth As Double = 297
        Public Property PaperHeight As Double = 210

        Public ReadOnly Property ModelType As Boolean
            Get
                Return String.Equals(Name, "Model", StringComparison.OrdinalIgnoreCase)
            End Get
        End Property

        ''' <summary>The media's size as its name gives it, e.g. ISO_full_bleed_A0_(841.00_x_1189.00_MM).</summary>
        Public Sub GetPaperSize(ByRef width As Double, ByRef height As Double)
            ' The size comes only from the numbers in the media name, falling back to the stored
            ' size (297 by 210 at first); the host asks the plot device for the media.
            Dim m = Text.RegularExpressions.Regex.Match(If(CanonicalMediaName, ""), "([\d.]+)_x_([\d.]+)_MM")
            If m.Success Then
                PaperWidth = Double.Parse(m.Groups(1).Value, Globalization.CultureInfo.InvariantCulture)
                PaperHeight = Double.Parse(m.Groups(2).Value, Globalization.CultureInfo.InvariantCulture)
            End If
            width = PaperWidth
            height = PaperHeight
        End Sub

        ''' <summary>
        ''' The host rereads the plot device's settings; this stub does nothing.
        ''' </summary>
        Public Sub RefreshPlotDeviceInfo()
        End Sub

        Public Overrides Sub Delete()
            If Document IsNot Nothing Then Document.Layouts.Remove(Me)
            MyBase.Delete()
        End Sub
    End Class

    Public Class AcadLayouts
        Inherits AcadObject
        Implements IEnumerable

        Private ReadOnly list As New List(Of AcadLayout)

        Public Sub New(doc As Autodesk.AutoCAD.Interop.AcadDocument)
            Document = doc
        End Sub

        Public Function Find(name As String) As AcadLayout
            Return FindIn(list, name, Function(l) l.Name)
        End Function

        Public Function Item(index As Object) As AcadLayout
            Return ItemIn(list, index, Function(x) x.Name)
        End Function

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Add(name As String) As AcadLayout
            Dim found = Find(name)
            If found IsNot Nothing Then Return found
            Dim block As AcadBlock = If(list.Count = 0, CType(New AcadModelSpace(), AcadBlock), New AcadPaperSpace())
            block.Name = If(list.Count = 0, "*Model_Space", "*Paper_Space" & (list.Count - 1))
            Dim layout As New AcadLayout With {.Name = name, .Document = Document, .Block = block, .TabOrder = list.Count}
            block.Layout = layout
            Document.Blocks.AddBlock(block)
            list.Add(layout)
            Return layout
        End Function

        Friend Sub Remove(layout As AcadLayout)
            If layout.ModelType Then Throw New InvalidOperationException("The Model layout can't be deleted")
            list.Remove(layout)
            Document.Blocks.RemoveBlock(layout.Block)
            If Document.ActiveLayout Is layout Then Document.ActiveLayout = list(If(list.Count > 1, 1, 0))
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

    ''' <summary>Plotting is the host's: the stand-in records and prints what it was asked to plot.</summary>
    Public Class AcadPlot
        Inherits AcadObject
        Public Sub New(doc As Autodesk.AutoCAD.Interop.AcadDocument)
            Document = doc
        End Sub
        Public Property NumberOfCopies As Integer = 1
        Public Property QuietErrorMode As Boolean

        Private Function Request(kind As String, Optional device As String = Nothing) As String
            Dim l = Document.ActiveLayout
            Dim text = kind & ": layout " & l.Name & ", device " & If(device, l.ConfigName) & ", media " & l.CanonicalMediaName & ", style " & l.StyleSheet
            Autodesk.AutoCAD.Host.CommandLine.Record(text)
            Return text
        End Function

        ''' <summary>
        ''' Nothing is sent to a device: the request is only recorded and True is returned, with
        ''' NumberOfCopies having no effect.
        ''' </summary>
        Public Function PlotToDevice(Optional plotConfig As Object = Nothing) As Boolean
            Request("plot", If(plotConfig Is Nothing, Nothing, CStr(plotConfig)))
            Return True
        End Function

        Public Sub DisplayPlotPreview(Optional preview As Integer = 0)
            Request("preview")
        End Sub
    End Class

End Namespace
