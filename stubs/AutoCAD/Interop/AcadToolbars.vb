' Stand-in for the CAD host: toolbars of a menu group, their buttons and visibility (COM view).
Imports Autodesk.AutoCAD.Host
Imports Autodesk.AutoCAD.Interop.Common

Namespace Autodesk.AutoCAD.Interop

    Public Class AcadToolbars
        Implements IEnumerable
        Private ReadOnly list As New List(Of AcadToolbar)
        Public ReadOnly Property Parent As AcadMenuGroup
        Public Property LargeButtons As Boolean

        Public Sub New(parent As AcadMenuGroup)
            Me.Parent = parent
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Find(name As String) As AcadToolbar
            Return FindIn(list, name, Function(t) t.Name)
        End Function

        ''' <summary>A new visible toolbar; a name already in the group raises, as the host does.</summary>
        Public Function Add(toolbarName As String) As AcadToolbar
            If Find(toolbarName) IsNot Nothing Then Throw New ArgumentException("Duplicate toolbar name: " & toolbarName)
            Dim bar As New AcadToolbar(toolbarName, Me)
            list.Add(bar)
            Return bar
        End Function

        Public Function Item(index As Object) As AcadToolbar
            Return ItemIn(list, index, Function(x) x.Name)
        End Function

        Friend Sub Remove(bar As AcadToolbar)
            list.Remove(bar)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class AcadToolbar
        Implements IEnumerable
        Private ReadOnly items As New List(Of AcadToolbarItem)
        Public Property Name As String
        Public Property HelpString As String = ""
        Public Property TagString As String = ""
        Public Property Visible As Boolean = True
        Public Property Left As Integer
        Public Property Top As Integer
        Public Property DockStatus As AcToolbarDockStatus = AcToolbarDockStatus.acToolbarFloating
        Public ReadOnly Property Parent As AcadToolbars

        Public Sub New(name As String, parent As AcadToolbars)
            Me.Name = name
            Me.Parent = parent
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public Function Item(index As Object) As AcadToolbarItem
            If TypeOf index Is String Then Return items.Find(Function(i) i.Name = CStr(index))
            Return items(CInt(index))
        End Function

        Private Function Insert(index As Object, item As AcadToolbarItem) As AcadToolbarItem
            items.Insert(PositionIn(items.Count, index), item)
            Return item
        End Function

        ''' <summary>
        ''' The flyoutButton argument is ignored and Type stays 0, so no flyout is ever made;
        ''' AutoCAD makes the button a flyout when that argument is True.
        ''' </summary>
        Public Function AddToolbarButton(index As Object, name As String, helpString As String, macro As String, Optional flyoutButton As Object = Nothing) As AcadToolbarItem
            Return Insert(index, New AcadToolbarItem(Me) With {.Name = name, .HelpString = helpString, .Macro = macro})
        End Function

        Public Function AddSeparator(index As Object) As AcadToolbarItem
            Return Insert(index, New AcadToolbarItem(Me) With {.Name = "--", .Type = 1})
        End Function

        Public Sub Dock(side As AcToolbarDockStatus)
            DockStatus = side
        End Sub

        ''' <summary>
        ''' numberFloatRows is ignored here; AutoCAD lays the floating toolbar out in that many
        ''' rows.
        ''' </summary>
        Public Sub Float(top As Integer, left As Integer, numberFloatRows As Integer)
            DockStatus = AcToolbarDockStatus.acToolbarFloating
            Me.Top = top : Me.Left = left
        End Sub

        Public Sub Delete()
            Parent.Remove(Me)
        End Sub

        Friend Sub RemoveItem(item As AcadToolbarItem)
            items.Remove(item)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class AcadToolbarItem
        Public ReadOnly Property Parent As AcadToolbar
        Public Property Name As String
        Public Property HelpString As String = ""
        Public Property Macro As String = ""
        Public Property TagString As String = ""
        Public Property Type As Integer
        Public Property SmallBitmap As String = ""
        Public Property LargeBitmap As String = ""

        Public Sub New(parent As AcadToolbar)
            Me.Parent = parent
        End Sub

        Public Sub SetBitmaps(smallIconName As String, largeIconName As String)
            SmallBitmap = smallIconName
            LargeBitmap = largeIconName
        End Sub

        Public Sub GetBitmaps(ByRef smallIconName As String, ByRef largeIconName As String)
            smallIconName = SmallBitmap
            largeIconName = LargeBitmap
        End Sub

        Public Sub Delete()
            Parent.RemoveItem(Me)
        End Sub
    End Class

End Namespace
