' Stands in for the DevExpress WinForms library: bar items and their links. Each link that is shown
' becomes a Windows Forms menu entry (a "view") whose Name is the item's Name, whose Tag is the item
' and whose Text is its Caption; clicking the view raises the item's ItemClick.
Imports System.ComponentModel

Namespace DevExpress.XtraBars

    Public Enum BarItemVisibility
        Always
        Never
        OnlyInCustomizing
    End Enum

    Public Enum BarItemLinkAlignment
        Left
        Right
        Far
    End Enum

    Public Enum BarButtonStyle
        [Default]
        Check
        DropDown
    End Enum

    Public Class ItemClickEventArgs
        Inherits EventArgs

        Friend Sub New(item As BarItem)
            Me.Item = item
        End Sub

        Public ReadOnly Property Item As BarItem
    End Class

    Public MustInherit Class BarItem
        Private _name As String = ""
        Private _caption As String = ""
        Private _visibility As BarItemVisibility
        Private _enabled As Boolean = True

        ' The menu entries that show links of this item at the moment.
        Friend ReadOnly Views As New List(Of ToolStripItem)

        Public Event ItemClick As EventHandler(Of ItemClickEventArgs)

        ' Items made at run time (CreateCheckItem) keep -1.
        Public Property Id As Integer = -1
        Public Property Description As String = ""
        Public Property Hint As String = ""
        Public Property LargeImageIndex As Integer = -1
        Public Property ItemShortcut As New BarShortcut()
        Public Property Tag As Object
        Public Property Alignment As BarItemLinkAlignment
        Public Property SuperTip As Utils.SuperToolTip
        Public Property RibbonStyle As Ribbon.RibbonItemStyles
        Public ReadOnly Property ImageOptions As New BarItemImageOptions()
        Public ReadOnly Property ItemAppearance As New BarItemAppearances()

        Public Property Name As String
            Get
                Return _name
            End Get
            Set(value As String)
                _name = value
                RefreshViews()
            End Set
        End Property

        Public Property Caption As String
            Get
                Return _caption
            End Get
            Set(value As String)
                _caption = value
                RefreshViews()
            End Set
        End Property

        Public Property Visibility As BarItemVisibility
            Get
                Return _visibility
            End Get
            Set(value As BarItemVisibility)
                _visibility = value
                RefreshViews()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return _enabled
            End Get
            Set(value As Boolean)
                _enabled = value
                RefreshViews()
            End Set
        End Property

        Public Property ImageIndex As Integer
            Get
                Return ImageOptions.ImageIndex
            End Get
            Set(value As Integer)
                ImageOptions.ImageIndex = value
            End Set
        End Property

        Public Property Glyph As Image
            Get
                Return ImageOptions.Image
            End Get
            Set(value As Image)
                ImageOptions.Image = value
            End Set
        End Property

        ' A new menu entry for a link of this item; in a status bar a button.
        Friend Overridable Function CreateView(inStatusBar As Boolean) As ToolStripItem
            Dim view As ToolStripItem
            If inStatusBar Then
                view = New ToolStripButton()
            Else
                view = New ToolStripMenuItem()
            End If
            AddHandler view.Click, Sub(sender, e) PerformClick()
            Return Attach(view)
        End Function

        Protected Function Attach(view As ToolStripItem) As ToolStripItem
            view.Tag = Me
            Views.Add(view)
            UpdateView(view)
            Return view
        End Function

        Protected Overridable Sub UpdateView(view As ToolStripItem)
            view.Name = Name
            view.Text = Caption
            view.Available = (Visibility = BarItemVisibility.Always)
            view.Enabled = Enabled
        End Sub

        Protected Sub RefreshViews()
            For Each view In Views
                UpdateView(view)
            Next
        End Sub

        Protected Overridable Sub PerformClick()
            RaiseEvent ItemClick(Me, New ItemClickEventArgs(Me))
        End Sub

        Protected Shared Sub ShowChecked(view As ToolStripItem, value As Boolean)
            If TypeOf view Is ToolStripMenuItem Then DirectCast(view, ToolStripMenuItem).Checked = value
            If TypeOf view Is ToolStripButton Then DirectCast(view, ToolStripButton).Checked = value
        End Sub
    End Class

    Public Class BarButtonItem
        Inherits BarItem

        Private _down As Boolean

        Public Property ButtonStyle As BarButtonStyle
        Public Property DropDownControl As PopupMenu

        Public Property Down As Boolean
            Get
                Return _down
            End Get
            Set(value As Boolean)
                _down = value
                RefreshViews()
            End Set
        End Property

        Protected Overrides Sub UpdateView(view As ToolStripItem)
            MyBase.UpdateView(view)
            ShowChecked(view, ButtonStyle = BarButtonStyle.Check AndAlso Down)
        End Sub

        ' A check-style button goes down or up with each click.
        Protected Overrides Sub PerformClick()
            If ButtonStyle = BarButtonStyle.Check Then Down = Not Down
            MyBase.PerformClick()
        End Sub
    End Class

    Public Class BarCheckItem
        Inherits BarItem

        Private _checked As Boolean

        Public Property Checked As Boolean
            Get
                Return _checked
            End Get
            Set(value As Boolean)
                _checked = value
                RefreshViews()
            End Set
        End Property

        Protected Overrides Sub UpdateView(view As ToolStripItem)
            MyBase.UpdateView(view)
            ShowChecked(view, Checked)
        End Sub

        Protected Overrides Sub PerformClick()
            Checked = Not Checked
            MyBase.PerformClick()
        End Sub
    End Class

    Public Class BarStaticItem
        Inherits BarItem

        Public Property LeftIndent As Integer
        Public Property RightIndent As Integer
        Public Property TextAlignment As StringAlignment

        ' In a status bar a label.
        Friend Overrides Function CreateView(inStatusBar As Boolean) As ToolStripItem
            If Not inStatusBar Then Return MyBase.CreateView(False)
            Return Attach(New ToolStripStatusLabel())
        End Function
    End Class

    ' A submenu of its links; opening it raises Popup.
    Public Class BarSubItem
        Inherits BarItem

        Public Event Popup As EventHandler

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf RefillViews)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public ReadOnly Property LinksPersistInfo As New List(Of LinkPersistInfo)

        Friend Overrides Function CreateView(inStatusBar As Boolean) As ToolStripItem
            Dim view As New ToolStripMenuItem()
            AddLinks(view.DropDownItems, ItemLinks, False)
            AddHandler view.DropDownOpening, Sub(sender, e) RaiseEvent Popup(Me, EventArgs.Empty)
            Return Attach(view)
        End Function

        Private Sub RefillViews()
            For Each view As ToolStripMenuItem In Views
                RemoveViews(view.DropDownItems)
                AddLinks(view.DropDownItems, ItemLinks, False)
            Next
        End Sub
    End Class

    ' A submenu listing the open MDI children of the form; picking one activates it.
    Public Class BarMdiChildrenListItem
        Inherits BarItem

        Friend Overrides Function CreateView(inStatusBar As Boolean) As ToolStripItem
            Dim view As New ToolStripMenuItem()
            AddHandler view.DropDownOpening, Sub(sender, e) ListChildren(view)
            ' Listed also when the menu holding it opens, so that it opens like any submenu.
            AddHandler view.OwnerChanged,
                Sub(sender, e)
                    Dim menu = TryCast(view.Owner, ToolStripDropDown)
                    If menu IsNot Nothing Then AddHandler menu.Opening, Sub(s, args) ListChildren(view)
                End Sub
            Return Attach(view)
        End Function

        Private Shared Sub ListChildren(view As ToolStripMenuItem)
            RemoveViews(view.DropDownItems)
            Dim top As ToolStripItem = view
            Do While top.OwnerItem IsNot Nothing
                top = top.OwnerItem
            Loop
            Dim form As Form = top.Owner?.FindForm()
            If form Is Nothing Then Return
            For Each child In form.MdiChildren
                Dim entry As New ToolStripMenuItem(child.Text) With {.Name = child.Name, .Tag = child, .Checked = child Is form.ActiveMdiChild}
                AddHandler entry.Click, Sub(sender, e) child.Activate()
                view.DropDownItems.Add(entry)
            Next
        End Sub
    End Class

    ''' <summary>
    ''' This stub's group has no ItemLinks and shows like a plain item, while a DevExpress
    ''' BarButtonGroup holds links to the items it groups.
    ''' </summary>
    Public Class BarButtonGroup
        Inherits BarItem
    End Class

    Public Class BarItemLink
        Friend Sub New(item As BarItem, beginGroup As Boolean)
            Me.Item = item
            Me.BeginGroup = beginGroup
        End Sub

        Public ReadOnly Property Item As BarItem
        Friend ReadOnly Property BeginGroup As Boolean
    End Class

    Public Class BarItemLinkCollection
        Implements IEnumerable(Of BarItemLink)

        Private ReadOnly _links As New List(Of BarItemLink)
        Private ReadOnly _changed As Action

        ' changed: what the owner does when links come or go (show them anew).
        Friend Sub New(Optional changed As Action = Nothing)
            _changed = changed
        End Sub

        Public Function Add(item As BarItem) As BarItemLink
            Return Add(item, False)
        End Function

        ' beginGroup: the link starts a group (a separator before it).
        Public Function Add(item As BarItem, beginGroup As Boolean) As BarItemLink
            Dim link As New BarItemLink(item, beginGroup)
            _links.Add(link)
            _changed?.Invoke()
            Return link
        End Function

        ''' <summary>
        ''' Clear is Friend in this stub, so code outside this assembly cannot call it, while the
        ''' DevExpress link collection offers a public Clear.
        ''' </summary>
        Friend Sub Clear()
            _links.Clear()
            _changed?.Invoke()
        End Sub

        Public Function GetEnumerator() As IEnumerator(Of BarItemLink) Implements IEnumerable(Of BarItemLink).GetEnumerator
            Return _links.GetEnumerator()
        End Function

        Private Function GetEnumeratorUntyped() As IEnumerator Implements IEnumerable.GetEnumerator
            Return GetEnumerator()
        End Function
    End Class

    ' The items of a ribbon.
    Public Class BarItems
        Private ReadOnly _items As New List(Of BarItem)

        Public Sub AddRange(items As BarItem())
            _items.AddRange(items)
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _items.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(index As Integer) As BarItem
            Get
                Return _items(index)
            End Get
        End Property

        ' The first item with that Id, or Nothing.
        Public Function FindById(id As Integer) As BarItem
            Return _items.Find(Function(item) item.Id = id)
        End Function

        Public Function CreateCheckItem(caption As String, checked As Boolean) As BarCheckItem
            Dim item As New BarCheckItem With {.Caption = caption, .Checked = checked}
            _items.Add(item)
            Return item
        End Function
    End Class

    Public Class BarShortcut
        Friend Sub New()
            DisplayString = ""
        End Sub

        Public Sub New(keys As Keys)
            DisplayString = New KeysConverter().ConvertToString(keys)
        End Sub

        Public Property DisplayString As String

        Public Overrides Function ToString() As String
            Return DisplayString
        End Function
    End Class

    Public Class BarItemImageOptions
        Public Property Image As Image
        Public Property LargeImage As Image
        Public Property ImageIndex As Integer = -1
    End Class

    Public Class BarItemAppearances
        Public ReadOnly Property Normal As New Utils.AppearanceObject()
    End Class

    Public Class BarManagerCategory
        Private ReadOnly _name As String
        Private ReadOnly _guid As Guid

        ''' <summary>
        ''' The name and Guid are kept only in private fields in this stub, while the DevExpress
        ''' BarManagerCategory exposes them as public Name and Guid properties.
        ''' </summary>
        Public Sub New(name As String, guid As Guid)
            _name = name
            _guid = guid
        End Sub
    End Class

    Public Class LinkPersistInfo
        Private ReadOnly _item As BarItem

        ''' <summary>
        ''' The item is stored privately in this stub, whereas the DevExpress LinkPersistInfo
        ''' exposes it through a public Item property.
        ''' </summary>
        Public Sub New(item As BarItem)
            _item = item
        End Sub
    End Class

    ' Shows its links as a context menu.
    Public Class PopupMenu
        Inherits Component
        Implements ISupportInitialize

        Private _menu As ContextMenuStrip

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Name As String
        Public Property Ribbon As Global.DevExpress.XtraBars.Ribbon.RibbonControl
        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()

        ' point: in screen coordinates.
        Public Sub ShowPopup(manager As Global.DevExpress.XtraBars.Ribbon.RibbonBarManager, point As Point)
            ' The manager argument is ignored in this stub and the menu is shown as a plain
            ' context menu at the point; DevExpress displays the popup through the BarManager that
            ' is passed in.
            If _menu Is Nothing Then _menu = New ContextMenuStrip() With {.Name = Name}
            RemoveViews(_menu.Items)
            AddLinks(_menu.Items, ItemLinks, False)
            _menu.Show(point)
        End Sub

        ''' <summary>
        ''' BeginInit and EndInit have empty bodies in this stub; in DevExpress this pair brackets
        ''' the component's initialization so that its setup is applied at EndInit.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' A panel whose controls a popup (the application menu) shows.
    Public Class PopupControlContainer
        Inherits Panel
        Implements ISupportInitialize

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Ribbon As Global.DevExpress.XtraBars.Ribbon.RibbonControl
        Public Shadows Property BorderStyle As Global.DevExpress.XtraEditors.Controls.BorderStyles
        Public ReadOnly Property Appearance As New Utils.AppearanceObject()

        ''' <summary>
        ''' BeginInit and EndInit do nothing in this stub, unlike the DevExpress container, which
        ''' uses them to bracket its initialization.
        ''' </summary>
        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ' Puts views of links into menus and takes them out again.
    Friend Module MenuViews

        ' startsGroup: the first link starts a group, as a link added with beginGroup does.
        Sub AddLinks(items As ToolStripItemCollection, links As BarItemLinkCollection, inStatusBar As Boolean, Optional startsGroup As Boolean = False)
            For Each link In links
                If (startsGroup OrElse link.BeginGroup) AndAlso items.Count > 0 AndAlso Not TypeOf items(items.Count - 1) Is ToolStripSeparator Then
                    items.Add(New ToolStripSeparator())
                End If
                startsGroup = False
                items.Add(link.Item.CreateView(inStatusBar))
            Next
        End Sub

        Sub RemoveViews(items As ToolStripItemCollection)
            For Each view In items.Cast(Of ToolStripItem)().ToArray()
                RemoveView(view)
            Next
        End Sub

        Sub RemoveView(view As ToolStripItem)
            If TypeOf view Is ToolStripDropDownItem Then RemoveViews(DirectCast(view, ToolStripDropDownItem).DropDownItems)
            If TypeOf view.Tag Is BarItem Then DirectCast(view.Tag, BarItem).Views.Remove(view)
            view.Owner?.Items.Remove(view)
            view.Dispose()
        End Sub
    End Module

End Namespace
