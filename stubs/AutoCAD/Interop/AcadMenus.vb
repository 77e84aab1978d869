' Stand-in for the CAD host: menu groups, their popup menus and the menu bar (COM view).
Imports Autodesk.AutoCAD.Host
Namespace Autodesk.AutoCAD.Interop

    Public Class AcadMenuGroups
        Implements IEnumerable
        Private ReadOnly list As New List(Of AcadMenuGroup)

        ''' <summary>The host's own group, ACAD, is loaded first with its usual pull-down menus.</summary>
        Public Sub New(bar As AcadMenuBar)
            Dim acad As New AcadMenuGroup("ACAD")
            list.Add(acad)
            For Each pair In {"ID_MnFile|檔案(&F)", "ID_MnEdit|編輯(&E)", "ID_MnView|檢視(&V)", "ID_MnInsert|插入(&I)",
                              "ID_MnFormat|格式(&O)", "ID_MnTools|工具(&T)", "ID_MnDraw|繪圖(&D)", "ID_MnDimensi|標註(&N)",
                              "ID_MnModify|修改(&M)", "ID_MnWindow|視窗(&W)", "ID_MnHelp|說明(&H)"}
                Dim parts = pair.Split("|"c)
                Dim menu = acad.Menus.Add(parts(1))
                menu.TagString = parts(0)
                bar.Insert(menu, bar.Count)
            Next
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Item(index As Object) As AcadMenuGroup
            Return ItemIn(list, index, Function(x) x.Name)
        End Function

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class AcadMenuGroup
        Public ReadOnly Property Name As String
        Public ReadOnly Property Menus As AcadPopupMenus
        Public ReadOnly Property Toolbars As AcadToolbars
        Public Sub New(name As String)
            Me.Name = name
            Menus = New AcadPopupMenus(Me)
            Toolbars = New AcadToolbars(Me)
        End Sub
        ''' <summary>
        ''' Does nothing here, so no menu file is written; in AutoCAD, Save writes the menu group to
        ''' a file of the given type.
        ''' </summary>
        Public Sub Save(menuFileType As Integer)
        End Sub
    End Class

    Public Class AcadPopupMenus
        Implements IEnumerable
        Private ReadOnly list As New List(Of AcadPopupMenu)
        Public ReadOnly Property Parent As AcadMenuGroup

        Public Sub New(parent As AcadMenuGroup)
            Me.Parent = parent
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Find(name As String) As AcadPopupMenu
            Return FindIn(list, name, Function(m) m.Name)
        End Function

        ''' <summary>A new, empty popup menu of that name; the host allows several of one name.</summary>
        Public Function Add(menuName As String) As AcadPopupMenu
            Dim menu As New AcadPopupMenu(menuName, Parent)
            list.Add(menu)
            Return menu
        End Function

        Public Function Item(index As Object) As AcadPopupMenu
            Return ItemIn(list, index, Function(x) x.Name)
        End Function

        Public Sub InsertMenuInMenuBar(menuName As String, index As Object)
            Item(menuName).InsertInMenuBar(index)
        End Sub

        Public Sub RemoveMenuFromMenuBar(index As Object)
            If TypeOf index Is String Then
                Item(CStr(index)).RemoveFromMenuBar()
            Else
                AcadApplication.Instance.MenuBar.Item(index).RemoveFromMenuBar()
            End If
        End Sub

        Friend Sub Remove(menu As AcadPopupMenu)
            list.Remove(menu)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class AcadPopupMenu
        Implements IEnumerable
        Private ReadOnly items As New List(Of AcadPopupMenuItem)
        Public Property Name As String
        ''' <summary>
        ''' Never derived from Name here, so it stays Nothing unless assigned; in AutoCAD it is
        ''' read-only and gives Name without the mnemonic ampersand.
        ''' </summary>
        Public Property NameNoMnemonic As String
        Public Property TagString As String = ""
        Public ReadOnly Property Parent As AcadMenuGroup
        ''' <summary>
        ''' Never set, so it is always False here, even for a context menu; AutoCAD reports True for
        ''' a shortcut menu.
        ''' </summary>
        Public ReadOnly Property ShortcutMenu As Boolean

        Public Sub New(name As String, parent As AcadMenuGroup)
            Me.Name = name
            Me.Parent = parent
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return items.Count
            End Get
        End Property

        Public ReadOnly Property OnMenuBar As Boolean
            Get
                Return AcadApplication.Instance.MenuBar.Contains(Me)
            End Get
        End Property

        Public Function Item(index As Object) As AcadPopupMenuItem
            If TypeOf index Is String Then
                Return items.Find(Function(i) i.Label = CStr(index))
            End If
            Return items(CInt(index))
        End Function

        ''' <summary>Position as the host takes it: a number past the end appends.</summary>
        Private Function Insert(index As Object, item As AcadPopupMenuItem) As AcadPopupMenuItem
            items.Insert(PositionIn(items.Count, index), item)
            Return item
        End Function

        Public Function AddMenuItem(index As Object, label As String, macro As String) As AcadPopupMenuItem
            Return Insert(index, New AcadPopupMenuItem(Me) With {.Label = label, .Macro = macro, .Type = 0})
        End Function

        Public Function AddSeparator(index As Object) As AcadPopupMenuItem
            Return Insert(index, New AcadPopupMenuItem(Me) With {.Label = "--", .Type = 1})
        End Function

        Public Function AddSubMenu(index As Object, label As String) As AcadPopupMenu
            Dim sub1 As New AcadPopupMenu(label, Parent)
            Insert(index, New AcadPopupMenuItem(Me) With {.Label = label, .Type = 2, .SubMenu = sub1})
            Return sub1
        End Function

        Public Sub InsertInMenuBar(index As Object)
            AcadApplication.Instance.MenuBar.Insert(Me, index)
        End Sub

        Public Sub RemoveFromMenuBar()
            AcadApplication.Instance.MenuBar.Remove(Me)
        End Sub

        Friend Sub RemoveItem(item As AcadPopupMenuItem)
            items.Remove(item)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return items.ToArray().GetEnumerator()
        End Function
    End Class

    Public Class AcadPopupMenuItem
        Public ReadOnly Property Parent As AcadPopupMenu
        Public Property Label As String
        Public Property Macro As String = ""
        Public Property HelpString As String = ""
        Public Property TagString As String = ""
        Public Property Enable As Boolean = True
        Public Property Check As Boolean
        ''' <summary>0 an item, 1 a separator, 2 a submenu.</summary>
        Public Property Type As Integer
        Public Property SubMenu As AcadPopupMenu

        Public Sub New(parent As AcadPopupMenu)
            Me.Parent = parent
        End Sub

        Public ReadOnly Property Caption As String
            Get
                Return Label
            End Get
        End Property

        Public Sub Delete()
            Parent.RemoveItem(Me)
        End Sub
    End Class

    Public Class AcadMenuBar
        Implements IEnumerable
        Private ReadOnly list As New List(Of AcadPopupMenu)

        Public ReadOnly Property Count As Integer
            Get
                Return list.Count
            End Get
        End Property

        Public Function Item(index As Object) As AcadPopupMenu
            Return ItemIn(list, index, Function(x) x.Name)
        End Function

        Friend Function Contains(menu As AcadPopupMenu) As Boolean
            Return list.Contains(menu)
        End Function

        ''' <summary>A menu already on the bar stays where it is; a position past the end, or an
        ''' empty one, appends.</summary>
        Friend Sub Insert(menu As AcadPopupMenu, index As Object)
            If list.Contains(menu) Then Return
            list.Insert(PositionIn(list.Count, index), menu)
        End Sub

        Friend Sub Remove(menu As AcadPopupMenu)
            list.Remove(menu)
        End Sub

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return list.ToArray().GetEnumerator()
        End Function
    End Class

End Namespace
