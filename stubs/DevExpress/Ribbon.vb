' Stands in for the DevExpress WinForms library: the ribbon, shown as the form's main menu. The
' application menu comes first, then one top-level menu per page (its visible groups' links,
' groups parted by separators), then the quick toolbar's and the page header's links. The status
' bar is a StatusStrip of its links.
Imports System.ComponentModel
Imports System.Xml.Linq

Namespace DevExpress.XtraBars.Ribbon

    ''' <summary>
    ''' Only Default and SmallWithText here; the DevExpress RibbonItemStyles is a flags enum that
    ''' also has All, Large and SmallWithoutText.
    ''' </summary>
    Public Enum RibbonItemStyles
        [Default]
        SmallWithText
    End Enum

    Public Enum RibbonToolbarLocation
        [Default]
    End Enum

    Public Class RibbonPageGroupEventArgs
        Inherits EventArgs
    End Class

    Public Class RibbonMergeEventArgs
        Inherits EventArgs
    End Class

    Public Class RibbonForm
        Inherits Form

        Private _ribbon As RibbonControl

        ' The ribbon becomes the form's main menu.
        Public Property Ribbon As RibbonControl
            Get
                Return _ribbon
            End Get
            Set(value As RibbonControl)
                _ribbon = value
                MainMenuStrip = value
            End Set
        End Property

        Public Property StatusBar As RibbonStatusBar
        Public Property AllowFormGlass As Utils.DefaultBoolean
    End Class

    Public Class RibbonControl
        Inherits MenuStrip
        Implements ISupportInitialize

        ' The top-level menu entries this ribbon made.
        Private ReadOnly _menus As New List(Of ToolStripItem)
        Private _built As Boolean

        ''' <summary>
        ''' Never raised here; DevExpress raises Merge when a child form's ribbon is merged into
        ''' this one.
        ''' </summary>
        Public Event Merge As EventHandler(Of RibbonMergeEventArgs)

        Public Sub New()
            Toolbar = New RibbonQuickToolbar(Me)
            Manager = New RibbonBarManager(Me)
            PageHeaderItemLinks = New BarItemLinkCollection(AddressOf Changed)
        End Sub

        Public Shadows ReadOnly Property Items As New BarItems()
        Public ReadOnly Property Pages As New List(Of RibbonPage)
        Public ReadOnly Property ExpandCollapseItem As New BarButtonItem()
        Public ReadOnly Property Toolbar As RibbonQuickToolbar
        Public ReadOnly Property Manager As RibbonBarManager
        Public ReadOnly Property PageHeaderItemLinks As BarItemLinkCollection
        Public ReadOnly Property Categories As New List(Of BarManagerCategory)
        Public ReadOnly Property MiniToolbars As New List(Of RibbonMiniToolbar)
        Public ReadOnly Property ApplicationButtonImageOptions As New BarItemImageOptions()
        Public Property ApplicationButtonDropDownControl As ApplicationMenu
        Public Property ApplicationButtonText As String
        Public Property ApplicationIcon As Bitmap
        Public Property AutoSizeItems As Boolean
        Public Property Images As Utils.ImageCollection
        Public Property LargeImages As Utils.ImageCollection
        Public Property MaxItemId As Integer
        Public Property StatusBar As RibbonStatusBar
        Public Property SelectedPage As RibbonPage
        Public Property Minimized As Boolean
        Public Property ToolbarLocation As RibbonToolbarLocation

        ' The designer's size of the ribbon, only kept: the menu keeps its own height.
        Public Shadows Property Size As Size

        Public ReadOnly Property QuickToolbarItemLinks As BarItemLinkCollection
            Get
                Return Toolbar.ItemLinks
            End Get
        End Property

        ' Builds the menus.
        Public Sub ForceInitialize()
            Build()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            Build()
        End Sub

        ' Links came or went: once built, the menus are built anew.
        Friend Sub Changed()
            If _built Then Build()
        End Sub

        Private Sub Build()
            _built = True
            For Each menu In _menus
                RemoveView(menu)
            Next
            _menus.Clear()
            If ApplicationButtonDropDownControl IsNot Nothing Then
                _menus.Add(ApplicationButtonDropDownControl.CreateMenu(ApplicationButtonText))
            End If
            For Each page In Pages
                ' A page's Text shows as written ("Listen & Aufkleber").
                Dim menu As New ToolStripMenuItem(page.Text?.Replace("&", "&&")) With {.Name = page.Name, .Tag = page}
                For Each group In page.Groups
                    If group.Visible Then AddLinks(menu.DropDownItems, group.ItemLinks, False, True)
                Next
                _menus.Add(menu)
            Next
            For Each link In Toolbar.ItemLinks.Concat(PageHeaderItemLinks)
                _menus.Add(link.Item.CreateView(False))
            Next
            MyBase.Items.AddRange(_menus.ToArray())
        End Sub
    End Class

    Public Class RibbonPage
        Public ReadOnly Property Groups As New List(Of RibbonPageGroup)
        Public Property Name As String
        Public Property Text As String
    End Class

    Public Class RibbonPageGroup
        ''' <summary>
        ''' Never raised here, and ShowCaptionButton changes nothing, since Build draws no group
        ''' captions; in DevExpress a click on a group's caption button raises this event.
        ''' </summary>
        Public Event CaptionButtonClick As EventHandler(Of RibbonPageGroupEventArgs)

        Public ReadOnly Property ItemLinks As New BarItemLinkCollection()
        Public Property Name As String
        ''' <summary>
        ''' Build reads only Visible and ItemLinks of a group, so this text is never shown, whereas
        ''' DevExpress shows it as the group's caption.
        ''' </summary>
        Public Property Text As String
        Public Property ShowCaptionButton As Boolean = True
        Public Property Visible As Boolean = True
    End Class

    ' Shows its links; its Far or Right links stay in order.
    Public Class RibbonStatusBar
        Inherits StatusStrip

        Public Sub New()
            ItemLinks = New BarItemLinkCollection(AddressOf Build)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection
        Public Property Ribbon As RibbonControl

        Private Sub Build()
            RemoveViews(Items)
            AddLinks(Items, ItemLinks, True)
        End Sub
    End Class

    ' The ribbon's first menu: its links, then the buttons of its bottom pane.
    Public Class ApplicationMenu
        Inherits PopupMenu

        Public Sub New(container As IContainer)
            MyBase.New(container)
        End Sub

        Public Property BottomPaneControlContainer As PopupControlContainer
        Public Property RightPaneControlContainer As PopupControlContainer
        ''' <summary>
        ''' CreateMenu ignores this and RightPaneControlContainer; in DevExpress, True shows that
        ''' container as a pane beside the menu's items.
        ''' </summary>
        Public Property ShowRightPane As Boolean

        Friend Function CreateMenu(text As String) As ToolStripMenuItem
            Dim menu As New ToolStripMenuItem(If(String.IsNullOrEmpty(text), "Datei", text)) With {.Name = Name, .Tag = Me}
            AddLinks(menu.DropDownItems, ItemLinks, False)
            If BottomPaneControlContainer IsNot Nothing Then
                Dim startsGroup As Boolean = menu.DropDownItems.Count > 0
                For Each button In BottomPaneControlContainer.Controls.OfType(Of XtraEditors.SimpleButton)()
                    If startsGroup Then menu.DropDownItems.Add(New ToolStripSeparator())
                    startsGroup = False
                    Dim entry As New ToolStripMenuItem(button.Text) With {.Name = button.Name, .Tag = button}
                    AddHandler entry.Click, Sub(sender, e) button.RaiseClick()
                    menu.DropDownItems.Add(entry)
                Next
            End If
            Return menu
        End Function
    End Class

    Public Class RibbonMiniToolbar
        Inherits Component

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub
    End Class

    ' The quick toolbar. Its layout file lists its links by item Id.
    Public Class RibbonQuickToolbar
        Private ReadOnly _ribbon As RibbonControl

        Friend Sub New(ribbon As RibbonControl)
            _ribbon = ribbon
            ItemLinks = New BarItemLinkCollection(AddressOf ribbon.Changed)
        End Sub

        Public ReadOnly Property ItemLinks As BarItemLinkCollection

        ''' <summary>
        ''' Writes this code's own Toolbar element of Link entries with Id and BeginGroup, not the
        ''' layout format DevExpress writes.
        ''' </summary>
        Public Sub SaveLayoutToXml(xmlFile As String)
            LinksToXml("Toolbar", ItemLinks).Save(xmlFile)
        End Sub

        Public Sub RestoreLayoutFromXml(xmlFile As String)
            LinksFromXml(XElement.Load(xmlFile), ItemLinks, _ribbon.Items)
        End Sub
    End Class

    ' The ribbon's manager. Its layout file lists the links of every page group (by group Name)
    ' by item Id.
    Public Class RibbonBarManager
        Private ReadOnly _ribbon As RibbonControl

        Friend Sub New(ribbon As RibbonControl)
            _ribbon = ribbon
        End Sub

        Public Sub SaveLayoutToXml(xmlFile As String)
            Dim layout As New XElement("Manager")
            For Each group In _ribbon.Pages.SelectMany(Function(page) page.Groups)
                Dim element As XElement = LinksToXml("Group", group.ItemLinks)
                element.SetAttributeValue("Name", group.Name)
                layout.Add(element)
            Next
            layout.Save(xmlFile)
        End Sub

        Public Sub RestoreLayoutFromXml(xmlFile As String)
            Dim groups As List(Of RibbonPageGroup) = _ribbon.Pages.SelectMany(Function(page) page.Groups).ToList()
            For Each element In XElement.Load(xmlFile).Elements("Group")
                Dim group As RibbonPageGroup = groups.Find(Function(g) g.Name = element.@Name)
                If group IsNot Nothing Then LinksFromXml(element, group.ItemLinks, _ribbon.Items)
            Next
            _ribbon.Changed()
        End Sub
    End Class

    Friend Module Layouts

        Function LinksToXml(name As String, links As BarItemLinkCollection) As XElement
            Return New XElement(name, From link In links Select <Link Id=<%= link.Item.Id %> BeginGroup=<%= link.BeginGroup %>/>)
        End Function

        ' Links whose item Id the ribbon lacks are left out.
        Sub LinksFromXml(element As XElement, links As BarItemLinkCollection, items As BarItems)
            links.Clear()
            For Each link In element.Elements("Link")
                Dim item As BarItem = items.FindById(CInt(link.@Id))
                If item IsNot Nothing Then links.Add(item, CBool(link.@BeginGroup))
            Next
        End Sub
    End Module

End Namespace
