' Sets up the main ribbon form when it loads, keeps status-bar indicators for user, database,
' date, time and lock keys current, and saves and restores the ribbon's menu state in an XML file.
' Load restores the toolbar and manager layouts from XML files when they exist and builds a skin
' menu of Office-family skins plus Dorrinex. Any other active skin is forced back to Dorrinex, and
' the result is copied into AppObj.Skin and _ALLSkin. WriteMenuXML and SetzeMenueEintraege share
' one file format: an Item element per ribbon item keyed by ID, followed by Toolbar, Ribbon and
' App elements, all inside MenuItems. The reader applies each item's attributes through FindById.
' The remaining handlers send ribbon clicks to popup menus, MDI child arrangement and the
' printer-assignment screen.
Imports System.Data.SqlClient
Imports System.IO
Imports System.Xml
Imports System.Runtime.InteropServices.Marshal
Imports System.Runtime.InteropServices
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen
Imports DorrinexLVM
Imports DorrinexAHI


Partial Public Class Listenassistent
    Inherits DevExpress.XtraBars.Ribbon.RibbonForm

#Region "Load Form"

    ''' <summary>
    ''' Runs once when the form loads. An exception at any step skips every later step and is passed
    ''' to FehlerAuswertung with the current user.
    ''' </summary>
    Private Sub Listenassistent_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' Lets pending window messages run before the ribbon is forced to initialize.
            System.Windows.Forms.Application.DoEvents()

            'Force creation of the ribbon and statusbar component
            rbcMain.ForceInitialize()

            _StandardMenuWiederHerstellen = False

            'set skins form
            DevExpress.Skins.SkinManager.EnableMdiFormSkins()
            DevExpress.LookAndFeel.LookAndFeelHelper.ForceDefaultLookAndFeelChanged()

            stiUser.Caption = AppObj.User.ToString
            ' The database caption is server, a dot, then the database name. When
            ' MitArtikelstammHW is set, "/HW" is appended, so server "SRV1" with database "Lager"
            ' shows "SRV1.Lager/HW".
            If AppObj.HW.FirmendatenHW.MitArtikelstammHW Then
                stiDatenbank.Caption = AppObj.ServernameHW & "." & AppObj.DBName.ToString & "/HW"
            Else
                stiDatenbank.Caption = AppObj.ServernameHW & "." & AppObj.DBName.ToString
            End If
            rbcMain.SelectedPage = rbcMain.Pages(0)

            ' Each saved layout is restored only when its file exists. Otherwise the designer
            ' layout stays in place.
            If File.Exists(xmlToolBarFile) Then
                rbcMain.Toolbar.RestoreLayoutFromXml(xmlToolBarFile)
            End If

            If File.Exists(xmlManagerFile) Then
                rbcMain.Manager.RestoreLayoutFromXml(xmlManagerFile)
            End If

            ' skin zuweisen
            AppObj.Skin = defaultLookAndFeel1.LookAndFeel.ActiveSkinName

            ' liste aufbauan paint styles
            For Each skin As DevExpress.Skins.SkinContainer In DevExpress.Skins.SkinManager.Default.Skins
                ' A check item is created for every installed skin. Only skins whose name contains
                ' "Office", or equals "Dorrinex" in any letter case, get a Tag and a click handler
                ' and are linked into misPaintStyle. For example, "Office 2019 Colorful" is listed
                ' and "Black" is not.
                Dim item As DevExpress.XtraBars.BarCheckItem = Me.rbcMain.Items.CreateCheckItem(skin.SkinName, False)
                If InStr(skin.SkinName, "Office") <> 0 Or UCase(skin.SkinName) = "DORRINEX" Then
                    ' The Tag carries the skin name that OnPaintStyleClick applies.
                    item.Tag = skin.SkinName
                    AddHandler item.ItemClick, AddressOf Me.OnPaintStyleClick
                    Me.misPaintStyle.ItemLinks.Add(item)
                End If

            Next

            ' The date is set only here, as day.month.four-digit year, while the time is refreshed
            ' by TimerUhrzeit_Tick.
            stiDatum.Caption = Format(Now, "dd.MM.yyyy")


            ' Brings the Caps Lock, Num Lock and Insert indicators in line with the keyboard state
            ' at startup.
            Call CheckCapsLock()

            ' Sammelkorbmodus
            AppObj.HW.OptionenObjektNET.MitSammelkorb = AppObj.HW.OptionenObjektNET.Allg_ismitSammelkorb

            ' itemcollection rausbauen, sonst magst ned!
            Call GetItemCollection()

            ' Höchste Menuereferenz erzeugen
            AppObj.RibbonMenue = rbcMain

            ' globale Skin besorgen
            AppObj.Skin = defaultLookAndFeel1.LookAndFeel.ActiveSkinName

            ' This runs after the layout restore, so any restored or default skin outside the
            ' Office family is replaced by Dorrinex.
            If AppObj.Skin.Trim = "" Or AppObj.Skin.Trim.ToUpper.IndexOf("OFFICE") < 0 Then
                defaultLookAndFeel1.LookAndFeel.SetSkinStyle("Dorrinex")
                AppObj.Skin = "Dorrinex"
            End If

            Me.HeuteBildschirm.Visibility = DevExpress.XtraBars.Docking.DockVisibility.Hidden

            ' Skin sichern
            _ALLSkin = AppObj.Skin

            ' Any exception while reading AppObjekte.Printmanager is ignored, so loading continues
            ' and ThePrintmanager keeps whatever value it already held.
            Try
                ThePrintmanager = AppObjekte.Printmanager
            Catch ex As Exception

            End Try

            PdfHelpProvider1.HelpNamespaceXml = "dorrinex_listenassistent.xml"
            PdfHelpProvider1.SetShowHelp(Me, True)

            ' Gradierung der Festplatte einblenden
            Try
                ' The button starts hidden and is shown only when a file named SAB.AHI is in the
                ' application's startup folder. An error after hiding it leaves it hidden.
                Me.BarButtonItemSichGrafik.Visibility = DevExpress.XtraBars.BarItemVisibility.Never

                If File.Exists(Path.Combine(Application.StartupPath, "SAB.AHI")) Then
                    Me.BarButtonItemSichGrafik.Visibility = DevExpress.XtraBars.BarItemVisibility.Always
                End If

            Catch ex As Exception

            End Try
        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try
    End Sub

    ''' <summary>
    ''' Applies the skin named in the clicked item's Tag, then stores the skin that is actually
    ''' active in AppObj.Skin. Any exception, such as an item with no Tag, is swallowed and the skin
    ''' stays as it was.
    ''' </summary>
    Private Sub OnPaintStyleClick(ByVal sender As Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs)
        Try
            defaultLookAndFeel1.LookAndFeel.SetSkinStyle(e.Item.Tag.ToString())
            AppObj.Skin = defaultLookAndFeel1.LookAndFeel.ActiveSkinName
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Before the skin menu opens, each item is checked only if its caption equals the active skin
    ''' name. This matches because CreateCheckItem used the skin name as the caption. Every link in
    ''' misPaintStyle must be a BarCheckItem, otherwise CType throws.
    ''' </summary>
    Private Sub misPaintStyle_Popup(ByVal sender As Object, ByVal e As System.EventArgs) _
                                        Handles misPaintStyle.Popup
        ' Paint-Style, mit häkchen versehen
        For Each itemLink As DevExpress.XtraBars.BarItemLink In Me.misPaintStyle.ItemLinks
            CType(itemLink.Item, DevExpress.XtraBars.BarCheckItem).Checked = (itemLink.Item.Caption = _
              defaultLookAndFeel1.LookAndFeel.ActiveSkinName)

        Next

    End Sub

    Private Sub GetItemCollection()

    End Sub

    Private Sub Listenassistent_Resize(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Resize

    End Sub

    Private Sub rpgStartOffice_CaptionButtonClick(ByVal sender As System.Object, _
        ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs)
        ' Opens the popup menu at the current mouse position, using the ribbon's bar manager.
        pmOffice.ShowPopup(Me.rbcMain.Manager, Control.MousePosition)

    End Sub

    Private Sub rbgStammdaten_CaptionButtonClick(ByVal sender As System.Object, _
       ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) _
       Handles rpgStammdaten.CaptionButtonClick
        pmStammdaten.ShowPopup(Me.rbcMain.Manager, Control.MousePosition)

    End Sub

    Private Sub rpgStartSchnittstellen_CaptionButtonClick(ByVal sender As System.Object, _
      ByVal e As DevExpress.XtraBars.Ribbon.RibbonPageGroupEventArgs) _
      Handles rpgAuswertungen.CaptionButtonClick
        ' Handles the caption button of rpgAuswertungen and opens pmSchnittstellen.
        pmSchnittstellen.ShowPopup(Me.rbcMain.Manager, Control.MousePosition)

    End Sub

    Private Sub TimerUhrzeit_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) _
        Handles TimerUhrzeit.Tick
        ' Runs on every timer tick and uses dots between hours, minutes and seconds, for example
        ' 14.05.09.
        stiUhrzeit.Caption = Format(Now, "HH.mm.ss")
    End Sub

#End Region

#Region "Keyboard"


    Private Sub miEinfuegeRichtung_ItemClick(ByVal sender As System.Object, _
        ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles miEinfuegeRichtung.ItemClick
        ' Shows image index 109 while the toggle is pressed and 110 while it is released.
        If miEinfuegeRichtung.Down Then
            miEinfuegeRichtung.ImageIndex = 109
        Else
            miEinfuegeRichtung.ImageIndex = 110
        End If
    End Sub

    ''' <summary>
    ''' Both lock buttons resync all three indicators with the real keyboard state, overriding
    ''' whatever Down state the click left.
    ''' </summary>
    Private Sub bbiCapsLock_ItemClick(ByVal sender As System.Object, _
       ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiCapsLock.ItemClick
        Call CheckCapsLock()
    End Sub

    Private Sub bbiNumLock_ItemClick(ByVal sender As System.Object, _
  ByVal e As DevExpress.XtraBars.ItemClickEventArgs) Handles bbiNumLock.ItemClick
        Call CheckCapsLock()
    End Sub

    ''' <summary>
    ''' Mirrors three keys, not only Caps Lock: Caps Lock, Num Lock and Insert each set their
    ''' button's Down state.
    ''' </summary>
    Private Sub CheckCapsLock()
        If My.Computer.Keyboard.CapsLock = True Then
            bbiCapsLock.Down = True
        Else
            bbiCapsLock.Down = False
        End If
        If My.Computer.Keyboard.NumLock = True Then
            bbiNumLock.Down = True
        Else
            bbiNumLock.Down = False
        End If
        ' IsKeyLocked reports the toggle state of Insert, not whether it is held down. A runtime
        ' that cannot tell throws NotSupportedException, and the indicator then stays up.
        Try
            If Control.IsKeyLocked(Keys.Insert) Then
                bbiInsert.Down = True
            Else
                bbiInsert.Down = False
            End If
        Catch ex As NotSupportedException
        End Try
    End Sub

#End Region

#Region "Menuelayout"

    ''' <summary>
    ''' Writes the current ribbon state to xmlMenuFile as UTF-16 with four-space indentation,
    ''' replacing any earlier file. Every exception is swallowed, so a failed save raises no error.
    ''' </summary>
    Private Sub WriteMenuXML()
        Try

            Dim chk As Integer

            Dim uce As New System.Text.UnicodeEncoding
            Using tw As New XmlTextWriter(xmlMenuFile, uce)
                tw.Formatting = Formatting.Indented
                tw.Indentation = 4

                ' Begin document
                tw.WriteStartDocument()
                ' write XML
                ' start with an element
                tw.WriteStartElement("MenuItems")
                '' write menu
                For chk = 0 To rbcMain.Items.Count - 1
                    ' Write a node with attributes
                    tw.WriteStartElement("Item")
                    ' One Item element is written for each entry in rbcMain.Items. Its ID is the
                    ' key that SetzeMenueEintraege passes to FindById. ID is written first so that
                    ' the reader knows the item before it reads the other attributes.
                    tw.WriteAttributeString("ID", rbcMain.Items(chk).Id.ToString)
                    tw.WriteAttributeString("Name", rbcMain.Items(chk).Name.ToString)
                    tw.WriteAttributeString("Caption", rbcMain.Items(chk).Caption.ToString)
                    tw.WriteAttributeString("Description", rbcMain.Items(chk).Description.ToString)
                    tw.WriteAttributeString("ImageIndex", rbcMain.Items(chk).ImageIndex.ToString)
                    tw.WriteAttributeString("LargeImageIndex", rbcMain.Items(chk).LargeImageIndex.ToString)
                    ' The shortcut is stored as its ToString text, which the reader assigns back
                    ' to ItemShortcut.DisplayString.
                    tw.WriteAttributeString("ItemShortcut", rbcMain.Items(chk).ItemShortcut.ToString)
                    tw.WriteAttributeString("Visible", rbcMain.Items(chk).Visibility.ToString)

                    tw.WriteEndElement()
                Next

                ' write toolbar
                tw.WriteStartElement("Toolbar")
                ' CStr turns the enum into its number, which the reader converts back with CInt.
                tw.WriteAttributeString("Pos", CStr(rbcMain.ToolbarLocation))
                tw.WriteEndElement()

                ' write ribbon
                tw.WriteStartElement("Ribbon")
                ' Stored as True or False, which CBool reads back.
                tw.WriteAttributeString("Minimized", rbcMain.Minimized.ToString)

                tw.WriteEndElement()

                ' write app
                tw.WriteStartElement("App")
                ' The skin name stored here is what the reader passes to SetSkinStyle and then
                ' checks against the Office rule.
                tw.WriteAttributeString("Skin", defaultLookAndFeel1.LookAndFeel.SkinName)

                tw.WriteEndElement()

                ' Closes MenuItems, so Toolbar, Ribbon and App sit nested inside it, after all
                ' Item elements.
                tw.WriteEndElement()

                ' close writer
                tw.Close()
            End Using
        Catch ex As Exception

        End Try

    End Sub


    ''' <summary>
    ''' Reads xmlMenuFile node by node and applies each recognized attribute to the ribbon, matching
    ''' element and attribute names without regard to case. Attributes are handled in document
    ''' order, so within one element ID must come before the attributes that use it.
    ''' </summary>
    Private Sub SetzeMenueEintraege()

        Dim MenuID As Integer
        Dim tmpSkin As String = String.Empty

        ' The reader is created outside the Try. Once reading starts, any failure, whether a
        ' missing file, bad XML or a value CInt or CBool rejects, jumps to the Catch below, which
        ' closes the reader and fixes up the skin.
        Dim objReader As XmlReader = New XmlTextReader(xmlMenuFile)

        Try
            While objReader.Read()

                Select Case objReader.NodeType

                    Case XmlNodeType.Element

                        Select Case objReader.Name.ToUpper
                            Case "MENUITEMS", "ITEM"

                                If objReader.AttributeCount > 0 Then
                                    ' Attribute
                                    While objReader.MoveToNextAttribute()

                                        Select Case objReader.Name.ToUpper
                                            Case "ID"
                                                ' MenuID starts at 0 and keeps the last ID read, so
                                                ' the attributes that follow are applied to that
                                                ' item until the next ID appears.
                                                MenuID = CInt(objReader.Value)
                                            Case "NAME"
                                                If MenuID <> -1 Then rbcMain.Items.FindById(MenuID).Name = objReader.Value
                                            Case "CAPTION"
                                                If MenuID <> -1 Then rbcMain.Items.FindById(MenuID).Caption = objReader.Value
                                            Case "DESCRIPTION"
                                                If MenuID <> -1 Then rbcMain.Items.FindById(MenuID).Description = objReader.Value
                                            Case "IMAGEINDEX"
                                                If MenuID <> -1 Then rbcMain.Items.FindById(MenuID).ImageIndex = CInt(objReader.Value)
                                            Case "LARGEIMAGEINDEX"
                                                If MenuID <> -1 Then rbcMain.Items.FindById(MenuID).LargeImageIndex = CInt(objReader.Value)
                                            Case "ITEMSHORTCUT"
                                                ' Only the displayed shortcut text is replaced, from
                                                ' the string WriteMenuXML wrote with ToString.
                                                If MenuID <> -1 Then rbcMain.Items.FindById(MenuID).ItemShortcut.DisplayString = objReader.Value.ToString()
                                            Case "VISIBLE"

                                        End Select

                                    End While
                                End If

                            Case "TOOLBAR"
                                If objReader.AttributeCount > 0 Then
                                    ' Attribute
                                    While objReader.MoveToNextAttribute()

                                        Select Case objReader.Name.ToUpper
                                            Case "POS"
                                                ' The stored number is assigned back to
                                                ' ToolbarLocation.
                                                rbcMain.ToolbarLocation = CInt(objReader.Value)
                                        End Select
                                    End While
                                End If

                            Case "RIBBON"
                                If objReader.AttributeCount > 0 Then
                                    ' Attribute
                                    While objReader.MoveToNextAttribute()
                                        Select Case objReader.Name.ToUpper
                                            Case "MINIMIZED"

                                                ' CBool accepts the True or False text written by
                                                ' WriteMenuXML. Any other text throws and ends the
                                                ' read in the Catch.
                                                rbcMain.Minimized = CBool(objReader.Value)
                                        End Select
                                    End While
                                End If

                            Case "APP"
                                If objReader.AttributeCount > 0 Then
                                    ' Attribute
                                    While objReader.MoveToNextAttribute()
                                        Select Case objReader.Name.ToUpper
                                            Case "SKIN"
                                                ' The skin is applied at once and also kept in
                                                ' tmpSkin, so the Office check after the loop sees
                                                ' what the file held.
                                                defaultLookAndFeel1.LookAndFeel.SetSkinStyle(objReader.Value.ToString())
                                                AppObj.Skin = objReader.Value.ToString
                                                tmpSkin = objReader.Value.ToString
                                            ' A NAME attribute on App sets the form caption.
                                            ' WriteMenuXML never writes this attribute.
                                            Case "NAME"
                                                Me.Text = objReader.Value.ToString
                                        End Select
                                    End While
                                End If

                        End Select


                    Case XmlNodeType.Text
                        ' Text and comment nodes each show a message box with their content. A
                        ' file from WriteMenuXML contains neither, because all of its data is in
                        ' attributes.
                        MessageBox.Show("Es folgt ein Text: " + objReader.Value)
                    Case XmlNodeType.Comment
                        MessageBox.Show("Es folgt ein Kommentar: " + objReader.Value)

                End Select
            End While

            objReader.Close()


            ' The same rule as in Load applies here. A skin name that is empty or lacks "Office"
            ' (case-insensitive) becomes Dorrinex. For example, "Office 2016 Colorful" is kept and
            ' "Black" becomes Dorrinex.
            If tmpSkin.Trim = String.Empty Or tmpSkin.Trim.ToUpper.IndexOf("OFFICE") < 0 Then
                defaultLookAndFeel1.LookAndFeel.SetSkinStyle("Dorrinex")
                AppObj.Skin = "Dorrinex"
            End If

        Catch
            ' tmpSkin holds a skin only if the App element was reached before the failure.
            ' Otherwise it is empty and Dorrinex is set. The inner Try keeps a failure in
            ' SetSkinStyle inside this handler.
            objReader.Close()

            Try
                If tmpSkin = String.Empty Or tmpSkin.Trim.ToUpper.IndexOf("OFFICE") < 0 Then
                    defaultLookAndFeel1.LookAndFeel.SetSkinStyle("Dorrinex")
                    AppObj.Skin = "Dorrinex"
                End If
            Catch

            End Try

        End Try

        objReader = Nothing
    End Sub


    Private Sub HeuteBildschirm_Resize(sender As Object, e As EventArgs) Handles HeuteBildschirm.Resize
        On Error Resume Next

    End Sub

#End Region

#Region "Menüfunktionen"

    Private Sub miDruckerEinstellung_ItemClick( _
        ByVal sender As System.Object, ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles miDruckerEinstellung.ItemClick
        Try
            ' Printer assignment is opened by name through StarteNavAssemblie.
            Call StarteNavAssemblie( _
                       0, _
                       "Druckerzuordnung", _
                      "Druckerzuordnung", True, _
                       String.Empty, False, True, Nothing, "", "Druckerzuordnung", False)
        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex)
        End Try

    End Sub

#End Region

#Region "MDI"

    ''' <summary>
    ''' Returns Nothing when no MDI child is active. CType throws when the active child is a
    ''' different form type.
    ''' </summary>
    Private ReadOnly Property GetActiveMdiChild() As AufrufContainer
        Get
            Return CType(ActiveMdiChild, AufrufContainer)
        End Get
    End Property


    'Sub-routine to reorder child windows as a cascade
    Private Sub miBarMdiChildUeberlappend_ItemClick(ByVal sender As System.Object, _
        ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
        Handles miBarMdiChildUeberlappend.ItemClick

        ' The three arrangement buttons each forward to a handler that calls LayoutMdi.
        ' Ueberlappend cascades the windows, Nebeneinander tiles them vertically and Untereinander
        ' tiles them horizontally.
        CascadeWindows_Click(sender, e)
    End Sub

    Private Sub miBarMdiChildNebeneinander_ItemClick(ByVal sender As System.Object, _
   ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
   Handles miBarMdiChildNebeneinander.ItemClick
        TileVerticalWindows_Click(sender, e)

    End Sub

    Private Sub miBarMdiChildUntereinander_ItemClick(ByVal sender As System.Object, _
 ByVal e As DevExpress.XtraBars.ItemClickEventArgs) _
   Handles miBarMdiChildUntereinander.ItemClick
        TileHorizontalWindows_Click(sender, e)

    End Sub

    Protected Sub CascadeWindows_Click(ByVal sender As Object, ByVal e As EventArgs)
        LayoutMdi(MdiLayout.Cascade)
    End Sub

    Protected Sub TileHorizontalWindows_Click(ByVal sender As Object, ByVal e As EventArgs)
        LayoutMdi(MdiLayout.TileHorizontal)
    End Sub

    Protected Sub TileVerticalWindows_Click(ByVal sender As Object, ByVal e As EventArgs)
        LayoutMdi(MdiLayout.TileVertical)
    End Sub

    ''' <summary>
    ''' Checks that a first child exists at each of five nesting levels, then gives the innermost
    ''' control its parent's width and height. For example, a fourth-level control of 800 by 600
    ''' makes the fifth 800 by 600. DoEvents before and after lets pending layout and paint messages
    ''' run.
    ''' </summary>
    Private Sub NavAssembley_Resize()
        If Me.Controls.Count > 0 AndAlso _
            Me.Controls(0).Controls.Count > 0 AndAlso _
            Me.Controls(0).Controls(0).Controls.Count > 0 AndAlso _
            Me.Controls(0).Controls(0).Controls(0).Controls.Count > 0 AndAlso _
            Me.Controls(0).Controls(0).Controls(0).Controls(0).Controls.Count > 0 _
            Then
            Application.DoEvents()

            Me.Controls(0).Controls(0).Controls(0).Controls(0).Controls(0).Width = Me.Controls(0).Controls(0).Controls(0).Controls(0).Width
            Me.Controls(0).Controls(0).Controls(0).Controls(0).Controls(0).Height = Me.Controls(0).Controls(0).Controls(0).Controls(0).Height

            Application.DoEvents()
        End If
    End Sub

#End Region

End Class
