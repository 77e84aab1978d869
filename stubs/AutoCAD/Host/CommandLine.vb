' Stand-in for the CAD host: its command line. It loads a plug-in the way NETLOAD does, runs typed
' commands, answers prompts from the next input lines, takes SendCommand text, and prints the drawing.
Imports System.Reflection
Imports Autodesk.AutoCAD.Interop
Imports Autodesk.AutoCAD.Interop.Common
Imports Autodesk.AutoCAD.Runtime

Namespace Autodesk.AutoCAD.Host

    Public Module CommandLine
        Private ReadOnly commands As New Dictionary(Of String, MethodInfo)(StringComparer.OrdinalIgnoreCase)
        Private ReadOnly instances As New Dictionary(Of Type, Object)
        Private ReadOnly pending As New Queue(Of String)
        Private ReadOnly output As New Text.StringBuilder()

        ''' <summary>Where input lines come from once the queue is empty (standard input for acad.exe);
        ''' Nothing means no more input.</summary>
        Public Property InputSource As Func(Of String)
        ''' <summary>What the host's own commands and the plot device were asked, in order.</summary>
        Public ReadOnly Property HostLog As New List(Of String)
        ''' <summary>Extension applications created on load.</summary>
        Public ReadOnly Property Extensions As New List(Of IExtensionApplication)

        ''' <summary>The host always has an active drawing before any command runs.</summary>
        Public Sub EnsureDocument()
            If AcadApplication.Instance.ActiveDocument Is Nothing Then
                AcadApplication.Instance.Documents.ActiveDocument = New AcadDocument("Drawing1.dwg")
            End If
        End Sub

        ''' <summary>NETLOAD: registers every CommandMethod, then creates the IExtensionApplication
        ''' classes and calls Initialize.</summary>
        Public Sub Load(asm As Assembly)
            EnsureDocument()
            For Each t In asm.GetTypes()
                For Each m In t.GetMethods(BindingFlags.Public Or BindingFlags.Instance Or BindingFlags.Static)
                    For Each a As CommandMethodAttribute In m.GetCustomAttributes(GetType(CommandMethodAttribute), False)
                        commands(a.GlobalName) = m
                    Next
                Next
            Next
            For Each t In asm.GetTypes()
                If GetType(IExtensionApplication).IsAssignableFrom(t) AndAlso Not t.IsAbstract AndAlso Not t.IsInterface Then
                    Dim app = CType(Activator.CreateInstance(t), IExtensionApplication)
                    Extensions.Add(app)
                    app.Initialize()
                End If
            Next
        End Sub

        Public Function IsCommand(name As String) As Boolean
            Return name IsNot Nothing AndAlso commands.ContainsKey(name.Trim())
        End Function

        Public ReadOnly Property CommandNames As ICollection(Of String)
            Get
                Return commands.Keys
            End Get
        End Property

        ''' <summary>Runs one registered command; an exception that escapes it is printed, as the host does.</summary>
        Public Sub RunCommand(name As String)
            Dim m = commands(name.Trim())
            Dim target As Object = Nothing
            If Not m.IsStatic AndAlso Not instances.TryGetValue(m.DeclaringType, target) Then
                target = Activator.CreateInstance(m.DeclaringType)
                instances(m.DeclaringType) = target
            End If
            Try
                m.Invoke(target, Nothing)
            Catch ex As TargetInvocationException
                Write(vbLf & "Exception in " & name & ": " & ex.InnerException.Message)
            End Try
        End Sub

        ''' <summary>One typed line: a plug-in command runs; anything else is the host's and is echoed.</summary>
        Public Sub Execute(line As String)
            If line Is Nothing Then Return
            Write(vbLf & "Command: " & line)
            If IsCommand(line) Then
                RunCommand(line)
            ElseIf line.Trim() <> "" Then
                Record(line.Trim())
                If HostCommands.Runs(line) Then HostCommands.Run(line)
            End If
        End Sub

        ''' <summary>Text for the command line, as SendCommand gives it: Enter (CR or LF) ends each
        ''' input. A plug-in command runs and the inputs after it answer its prompts; the host's own
        ''' commands, with the inputs that follow them, are echoed as received.</summary>
        Public Sub Send(text As String)
            text = text.Replace(ChrW(3), "")
            Dim parts = text.Split({vbCr, vbLf}, StringSplitOptions.None)
            Dim last = parts.Length - 1
            If last > 0 AndAlso parts(last) = "" Then last -= 1
            Dim i = 0
            While i <= last
                Dim word = parts(i).Trim()
                If IsCommand(word) Then
                    Dim answers As New List(Of String)
                    Dim j = i + 1
                    While j <= last AndAlso Not IsCommand(parts(j).Trim())
                        answers.Add(parts(j)) : j += 1
                    End While
                    Push(answers)
                    Write(vbLf & "Command: " & word)
                    RunCommand(word)
                    i = j
                Else
                    Dim hostText As New List(Of String)
                    While i <= last AndAlso Not IsCommand(parts(i).Trim())
                        hostText.Add(parts(i)) : i += 1
                    End While
                    Dim joined = String.Join(" | ", hostText).Trim()
                    If joined <> "" AndAlso joined <> "|" Then Record(joined)
                    If HostCommands.Runs(hostText(0)) Then
                        Push(hostText.Skip(1).ToList())
                        HostCommands.Run(hostText(0))
                    End If
                End If
            End While
        End Sub

        Private Sub Push(answers As List(Of String))
            If answers.Count = 0 Then Return
            Dim rest = pending.ToArray()
            pending.Clear()
            For Each a In answers
                pending.Enqueue(a)
            Next
            For Each r In rest
                pending.Enqueue(r)
            Next
        End Sub

        ''' <summary>Queues lines as if typed; Ask takes them before the input source.</summary>
        Public Sub Feed(ParamArray lines As String())
            For Each l In lines
                pending.Enqueue(l)
            Next
        End Sub

        ''' <summary>Runs the queued lines, one command after another, until none is left.</summary>
        Public Sub RunQueued()
            While pending.Count > 0
                Execute(pending.Dequeue())
            End While
        End Sub

        ''' <summary>The next line of input, as the answer to a prompt; Nothing at the end of input.</summary>
        Public Function Ask(prompt As String) As String
            Write(vbLf & prompt & " ")
            Dim answer = NextLine()
            If answer IsNot Nothing Then Write(answer)
            Return answer
        End Function

        Public Function NextLine() As String
            If pending.Count > 0 Then Return pending.Dequeue()
            If InputSource Is Nothing Then Return Nothing
            Return InputSource.Invoke()
        End Function

        ''' <summary>A host command or plot request: kept in HostLog and echoed.</summary>
        Public Sub Record(text As String)
            HostLog.Add(text)
            Write(vbLf & "[host] " & text)
        End Sub

        Public Sub Write(text As String)
            output.Append(text)
            Console.Out.Write(text)
        End Sub

        ''' <summary>All that was printed so far; tests read it.</summary>
        Public ReadOnly Property Printed As String
            Get
                Return output.ToString()
            End Get
        End Property

        Public Function ParsePoint(text As String) As Double()
            If String.IsNullOrWhiteSpace(text) Then Return Nothing
            Dim parts = text.Split(","c)
            If parts.Length < 2 OrElse parts.Length > 3 Then Return Nothing
            Dim p(2) As Double
            For i = 0 To parts.Length - 1
                If Not Double.TryParse(parts(i).Trim(), Globalization.NumberStyles.Float, Globalization.CultureInfo.InvariantCulture, p(i)) Then Return Nothing
            Next
            Return p
        End Function

        ''' <summary>An entity of the drawing by the handle that the listing prints.</summary>
        Public Function FindByHandle(doc As AcadDocument, handle As String) As AcadEntity
            If String.IsNullOrWhiteSpace(handle) Then Return Nothing
            For Each l As AcadLayout In doc.Layouts
                For Each e As AcadEntity In l.Block
                    If String.Equals(e.Handle, handle.Trim(), StringComparison.OrdinalIgnoreCase) Then Return e
                Next
            Next
            Return Nothing
        End Function

        ''' <summary>The drawing as plain text: layers, entities, layouts, menu bar, visible toolbars.</summary>
        Public Function Listing(doc As AcadDocument) As String
            Dim sb As New Text.StringBuilder()
            sb.AppendLine("== Drawing " & doc.FullName)
            sb.AppendLine("Layers (current " & doc.ActiveLayer.Name & "):")
            For Each l As AcadLayer In doc.Layers
                sb.AppendLine("  " & l.Name & "  colour " & CInt(l.color) & "  linetype " & l.Linetype & "  " &
                              If(l.LayerOn, "on", "off") & If(l.Freeze, " frozen", "") & If(l.Lock, " locked", "") & If(l.Plottable, "", " noplot"))
            Next
            sb.AppendLine("Linetypes: " & String.Join(", ", doc.Linetypes.Cast(Of AcadLineType)().Select(Function(t) t.Name)))
            sb.AppendLine("Layouts (current " & doc.ActiveLayout.Name & "):")
            For Each lo As AcadLayout In doc.Layouts
                sb.AppendLine("  " & lo.Name & If(lo.ModelType, "", "  device " & lo.ConfigName & "  media " & lo.CanonicalMediaName & "  rotation " & lo.PlotRotation.ToString() & "  units " & lo.PaperUnits.ToString() & "  scale " & lo.StandardScale.ToString() & "  style " & lo.StyleSheet))
                For Each e As AcadEntity In lo.Block
                    sb.AppendLine("    " & e.Handle & "  " & EditorInput.SelectionFilter.DxfName(e) & "  layer " & e.Layer & "  " & e.Describe())
                Next
            Next
            sb.AppendLine("Blocks: " & String.Join(", ", doc.Blocks.Cast(Of AcadBlock)().Where(Function(b) b.Layout Is Nothing).Select(Function(b) b.Name)))
            sb.AppendLine("Menu bar:")
            For Each m As AcadPopupMenu In AcadApplication.Instance.MenuBar
                sb.AppendLine("  " & m.Name)
                AppendMenu(sb, m, "    ")
            Next
            sb.AppendLine("Toolbars shown:")
            For Each g As AcadMenuGroup In AcadApplication.Instance.MenuGroups
                For Each t As AcadToolbar In g.Toolbars
                    If t.Visible Then sb.AppendLine("  " & t.Name & ": " & String.Join(" | ", t.Cast(Of AcadToolbarItem)().Select(Function(i) i.Name)))
                Next
            Next
            Return sb.ToString()
        End Function

        Private Sub AppendMenu(sb As Text.StringBuilder, m As AcadPopupMenu, indent As String)
            For Each i As AcadPopupMenuItem In m
                If i.Type = 1 Then Continue For
                sb.AppendLine(indent & i.Label & If(i.Type = 0, "  -> " & i.Macro.Replace(vbCr, "⏎").Replace(ChrW(3), "^C"), ""))
                If i.SubMenu IsNot Nothing Then AppendMenu(sb, i.SubMenu, indent & "  ")
            Next
        End Sub
    End Module

    ''' <summary>Files named by the plug-in, found as the host finds them.</summary>
    Public Module HostFiles
        Public Function Resolve(fileName As String, doc As AcadDocument) As String
            If String.IsNullOrEmpty(fileName) Then Return Nothing
            If IO.File.Exists(fileName) Then Return fileName
            If doc IsNot Nothing AndAlso doc.Path <> "" AndAlso Not IO.Path.IsPathRooted(fileName) Then
                Dim p = IO.Path.Combine(doc.Path, fileName)
                If IO.File.Exists(p) Then Return p
            End If
            Return Nothing
        End Function
    End Module

End Namespace
