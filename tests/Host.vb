Imports System.IO
Imports System.Reflection
Imports System.Windows.Forms
Imports Autodesk.AutoCAD.Host
Imports Autodesk.AutoCAD.Interop
Imports Xunit

''' <summary>
''' Loads the plug-in into the host stand-in once, as NETLOAD does, in a working folder whose C:
''' folder holds a fresh copy of data/. Every test class of the collection shares that session.
''' </summary>
Public Class HostFixture
    Public ReadOnly WorkFolder As String

    Public Sub New()
        Dim root = AppContext.BaseDirectory
        Do Until Directory.Exists(Path.Combine(root, "data", "C:"))
            root = Path.GetDirectoryName(root)
        Loop
        WorkFolder = Path.Combine(Path.GetTempPath(), "draleLia-tests-" & Guid.NewGuid().ToString("N"))
        CopyTree(Path.Combine(root, "data"), WorkFolder)
        Directory.SetCurrentDirectory(WorkFolder)
        ' The Excel stand-in is loaded as if registered on the machine, so CreateObject finds it.
        Reflection.Assembly.Load(GetType(Excel.Application).Assembly.FullName)
        CommandLine.Load(GetType(Global.draleLia.draleLia.draleLiaClass).Assembly)
    End Sub

    Private Shared Sub CopyTree(source As String, target As String)
        Directory.CreateDirectory(target)
        For Each f In Directory.GetFiles(source)
            File.Copy(f, Path.Combine(target, Path.GetFileName(f)))
        Next
        For Each d In Directory.GetDirectories(source)
            CopyTree(d, Path.Combine(target, Path.GetFileName(d)))
        Next
    End Sub

    Public ReadOnly Property Drawing As AcadDocument
        Get
            Return AcadApplication.Instance.ActiveDocument
        End Get
    End Property

    ''' <summary>Types the lines on the command line and runs them, as a user would.</summary>
    Public Sub Type(ParamArray lines As String())
        CommandLine.Feed(lines)
        CommandLine.RunQueued()
    End Sub

    ''' <summary>The names of the menus on the menu bar, in order.</summary>
    Public Function MenuBarNames() As List(Of String)
        Return AcadApplication.Instance.MenuBar.Cast(Of AcadPopupMenu)().Select(Function(m) m.Name).ToList()
    End Function

    Public Function Toolbar(name As String) As AcadToolbar
        Return AcadApplication.Instance.MenuGroups.Item(0).Toolbars.Find(name)
    End Function

    ''' <summary>
    ''' Runs the typed lines while the handler answers each modal window that opens (message boxes
    ''' and dialogs), once per window; gives the texts of the message boxes that were shown.
    ''' </summary>
    Public Function TypeAnswering(handler As Action(Of Form), ParamArray lines As String()) As List(Of String)
        Return Answering(handler, Sub() Type(lines))
    End Function

    ''' <summary>The same for any action, such as a click in a modeless dialog.</summary>
    Public Shared Function Answering(handler As Action(Of Form), action As Action) As List(Of String)
        Dim seen As New HashSet(Of Form)
        Dim messages As New List(Of String)
        Using timer As New Timer With {.Interval = 50}
            AddHandler timer.Tick,
                Sub()
                    For Each f In Application.OpenForms.Cast(Of Form)().ToList()
                        If f.Visible AndAlso f.Modal AndAlso seen.Add(f) Then
                            Dim text = MessageText(f)
                            If text IsNot Nothing Then messages.Add(text)
                            handler(f)
                        End If
                    Next
                End Sub
            timer.Start()
            action()
        End Using
        Return messages
    End Function

    ''' <summary>Closes every modal window, as Esc would.</summary>
    Public Shared Sub CloseIt(f As Form)
        f.DialogResult = DialogResult.Cancel
        f.Close()
    End Sub

    ''' <summary>The text of a message box, or Nothing for another window.</summary>
    Public Shared Function MessageText(f As Form) As String
        Dim field = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(field Is Nothing, Nothing, CStr(field.GetValue(f)))
    End Function

    ''' <summary>A path under the working folder's C:\室內設計中心.</summary>
    Public Function DataPath(relative As String) As String
        Return Path.Combine(WorkFolder, "C:", "室內設計中心", relative.Replace("\", "/"))
    End Function
End Class

<CollectionDefinition("host")>
Public Class HostCollection
    Implements ICollectionFixture(Of HostFixture)
End Class
