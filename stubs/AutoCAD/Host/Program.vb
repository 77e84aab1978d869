' Stand-in for the CAD host: acad.exe, its command line. Usage: acad.exe PLUGIN.dll [DRAWING.dwg]
' Opens the drawing named (in the stand-in's plain drawing form) as the active drawing, then loads
' the plug-in like NETLOAD, then runs standard input line by line; at the end of input it
' prints the active drawing as plain text and exits.
Imports System.Collections.Concurrent
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Interop

Namespace Autodesk.AutoCAD.Host

    Public Module Program
        Private ReadOnly lines As New BlockingCollection(Of String)()

        <STAThread>
        Public Function Main(args As String()) As Integer
            If args.Length < 1 Then
                Console.Error.WriteLine("usage: acad.exe PLUGIN.dll")
                Return 2
            End If
            Console.OutputEncoding = Text.Encoding.UTF8
            Application.EnableVisualStyles()
            Dim reader As New Threading.Thread(
                Sub()
                    Dim stdin As New IO.StreamReader(Console.OpenStandardInput(), Text.Encoding.UTF8)
                    Do
                        Dim l = stdin.ReadLine()
                        If l Is Nothing Then Exit Do
                        lines.Add(l)
                    Loop
                    lines.CompleteAdding()
                End Sub) With {.IsBackground = True}
            reader.Start()
            ' While a prompt waits, the message loop goes on, so the plug-in's modeless dialogs work.
            CommandLine.InputSource =
                Function()
                    Dim l As String = Nothing
                    Do
                        If lines.TryTake(l, 20) Then Return l
                        If lines.IsCompleted Then Return Nothing
                        Application.DoEvents()
                    Loop
                End Function
            CommandLine.EnsureDocument()
            For Each drawingFileName In args.Skip(1)
                Dim doc = AcadApplication.Instance.ActiveDocument
                DrawingFile.ReadInto(drawingFileName, doc.ModelSpace)
                doc.Name = IO.Path.GetFileName(drawingFileName)
            Next
            CommandLine.Load(Reflection.Assembly.LoadFrom(IO.Path.GetFullPath(args(0))))
            Do
                Dim l = CommandLine.NextLine()
                If l Is Nothing Then Exit Do
                CommandLine.Execute(l)
                Application.DoEvents()
            Loop
            Console.Out.WriteLine()
            Console.Out.Write(CommandLine.Listing(AcadApplication.Instance.ActiveDocument))
            Console.Out.Flush()
            Return 0
        End Function
    End Module

End Namespace
