' Stand-in for the CAD host: Autodesk.AutoCAD.Runtime (command registration and load hooks).
Namespace Autodesk.AutoCAD.Runtime

    <Flags>
    Public Enum CommandFlags
        Modal = 0
        Transparent = 1
        UsePickSet = 2
        Redraw = 4
        NoPerspective = 8
        NoMultiple = 16
        NoTileMode = 32
        NoPaperSpace = 64
        NoOem = 256
        Undefined = 512
        InProgress = 1024
        Defun = 2048
        NoNewStack = 65536
        NoInternalLock = 131072
        DocReadLock = 524288
        DocExclusiveLock = 1048576
        Session = 2097152
        Interruptible = 4194304
        NoHistory = 8388608
        NoUndoMarker = 16777216
        NoBlockEditor = 33554432
    End Enum

    ''' <summary>Marks a method as a typed command; the host registers it by GlobalName.</summary>
    <AttributeUsage(AttributeTargets.Method, AllowMultiple:=True)>
    Public Class CommandMethodAttribute
        Inherits Attribute
        Public ReadOnly Property GlobalName As String
        Public ReadOnly Property Flags As CommandFlags
        Public Sub New(globalName As String)
            Me.GlobalName = globalName
        End Sub
        Public Sub New(globalName As String, flags As CommandFlags)
            Me.GlobalName = globalName
            Me.Flags = flags
        End Sub
        ''' <summary>
        ''' groupName is dropped here; AutoCAD's attribute keeps it as GroupName.
        ''' </summary>
        Public Sub New(groupName As String, globalName As String, flags As CommandFlags)
            Me.GlobalName = globalName
            Me.Flags = flags
        End Sub
    End Class

    ''' <summary>The class of a plug-in that the host creates on load (NETLOAD).</summary>
    Public Interface IExtensionApplication
        Sub Initialize()
        Sub Terminate()
    End Interface

    Public Enum ErrorStatus
        OK = 0
        KeyNotFound = 1
        DuplicateKey = 2
        InvalidInput = 3
        NotApplicable = 4
    End Enum

    Public Class Exception
        Inherits System.Exception
        Public ReadOnly Property ErrorStatus As ErrorStatus
        Public Sub New(status As ErrorStatus, Optional message As String = Nothing)
            MyBase.New(If(message, status.ToString()))
            ErrorStatus = status
        End Sub
    End Class

End Namespace
