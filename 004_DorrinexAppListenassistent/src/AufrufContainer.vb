' Hosts a MainWorkspace control in a maximized form and forwards record navigation,
' initialization, activation and key events to controls inside that workspace through late-bound
' calls. The constructor only stores names, the number and the caption, and Load creates the
' workspace, so Init, which navigates the workspace to a link, needs Load to have run first. On
' closing, the workspace can veto the close, the window state is saved, and once closed the
' control for the stored link is removed. Most forwarded calls swallow their exceptions.
Option Explicit On

Imports Dorrinex.Base.Com.Allgemein
Imports Dorrinex.Base.Com.Allgemein.DragDropVerwaltung
Imports Dorrinex.Framework.Windows.MFCUIBase
Imports Dorrinex.Base.com.Manager.BenutzerManager
Imports Dorrinex.Base.HW.Allgemein.Fehlerverwaltung.FehlerFunktionen
Imports Dorrinex.Base.HW.Allgemein.Funktionen.Functions

Public Class AufrufContainer
    Private _mainWorkspace As MainWorkspace
    Private _Linkname As String
    Private _DialogName As String
    Private _DialogNameFenster As String
    Private _windowsNumber As Integer
    Private _dialogNameCaption As String

#Region "Form Loader"

    Private Sub AufrufContainer_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        Try
            Me.WindowState = System.Windows.Forms.FormWindowState.Maximized
            ' The title joins the caption and the window number; for example, caption "Liste" with
            ' number 2 gives "Liste - 2".
            Me.Text = _dialogNameCaption & " - " & _windowsNumber
            Me.Tag = _DialogNameFenster
            Me._mainWorkspace = New MainWorkspace
            Me._mainWorkspace.Dock = DockStyle.Fill
            Me.Controls.Add(Me._mainWorkspace)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex, ADErrorType.Funktion, "AufrufContainer_Load")
        End Try
    End Sub
#End Region 'form loader

#Region "Eigenschaften"

    ''' <summary>
    ''' Returns Nothing until Load has created the workspace, and otherwise the workspace's
    ''' currently active control. Late-bound calls on either result throw when the member is
    ''' missing, and the callers below ignore that exception.
    ''' </summary>
    Private ReadOnly Property GetUserControl() As Object
        Get
            Try
                If _mainWorkspace Is Nothing Then Return Nothing

                Return _mainWorkspace.ActiveControl

            Catch EX As Exception
                FehlerAuswertung(AppObj.User, EX, ADErrorType.Funktion, "GetUserControl")
                Return Nothing
            End Try
        End Get
    End Property

#End Region

#Region "Funktionen"

    Public Sub NächsterDatensatz()
        Try
            ' This is a late-bound call, so an active control without this method raises an
            ' exception that is ignored here.
            Call GetUserControl.NächsterDatensatz()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub ErsterDatensatz()
        Try
            Call GetUserControl.ErsterDatensatz()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub VorhergehenderDatensatz()
        Try
            Call GetUserControl.VorhergehenderDatensatz()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub LetzterDatensatz()
        Try
            Call GetUserControl.LetzterDatensatz()
        Catch ex As Exception

        End Try
    End Sub

    Public Sub InitFunction(ParameterWert As Object)

        Try

            Call GetUserControl.InitFunction(ParameterWert)

        Catch ex As Exception

        End Try
    End Sub

    Public Sub Init(linkName As String, Optional OhneDragDrop As Boolean = False)
        Try
            ' Pending window messages are processed before navigation starts.
            Application.DoEvents()

            Me._mainWorkspace.NavigateTo(linkName)
            ' The link is stored only after navigation succeeds, so FormClosed only tries to
            ' remove a control that was actually navigated to.
            _Linkname = linkName

            If Not OhneDragDrop Then DragDropObject.CreateDragDropEntries(Me)

        Catch ex As Exception
            FehlerAuswertung(AppObj.User, ex, ADErrorType.Funktion, "Init")
        End Try
    End Sub

    Public Sub New(dialogName As String, ByVal dialogNameFenster As String, ByVal windowsNumber As Integer, dialogNameCaption As String)

        InitializeComponent()
        _DialogName = dialogName
        _windowsNumber = windowsNumber
        _DialogNameFenster = dialogNameFenster
        ' An empty caption falls back to the dialog name for the title.
        If dialogNameCaption = "" Then
            _dialogNameCaption = dialogName
        Else
            _dialogNameCaption = dialogNameCaption
        End If
    End Sub

    Public Sub MenueAufrufInitContainer(AuskunftCont As AuskunftContainer.ContainerAuskunft)

        Try

            ' Treats the form's active control as the MainWorkspace and calls Initcontainer on its
            ' first child; a failed cast or a missing method is ignored.
            CType(CType(Me.ActiveControl, MainWorkspace).Controls(0), Object).Initcontainer(AuskunftCont)

        Catch ex As Exception

        End Try

    End Sub

#End Region

#Region "Events"

    Private Sub AufrufContainer_Activated(sender As Object, e As EventArgs) Handles Me.Activated
        Try
            Call GetUserControl.DorrinexActivated
        Catch EX As Exception

        End Try
    End Sub

    Private Sub AufrufContainer_Deactivate(sender As Object, e As EventArgs) Handles Me.Deactivate
        Try

            Try
                Call GetUserControl.DorrinexDeactivate
            Catch ex As Exception

            End Try

            ' Runs only when the option is enabled, and it targets the workspace's first child,
            ' not the active control.
            If AufrufListenAssistent.AppObj.HW.OptionenObjektNET.MitSammelkorb Then
                CType(_mainWorkspace.Controls(0), Object).RegistrierungSammelkorb()
            End If


        Catch MyErr As OutOfMemoryException
            ' Out-of-memory errors are passed on, and every other error is dropped.
            Throw
        Catch MyErr As Exception

        End Try
    End Sub

    Private Sub AufrufContainer_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' If OnBeforeClose returns False, the close is cancelled, and the window state is
            ' saved only when closing goes ahead.
            e.Cancel = Not _mainWorkspace.OnBeforeClose(False)
            If Not e.Cancel Then
                ' The save key uses the window name rather than the caption, for example "Fenster
                ' - 2".
                Call ADSaveWindowState(AufrufListenAssistent.AppObj.Name, _DialogNameFenster & " - " & _windowsNumber, Me)
            End If

        Catch EX As Exception
            FehlerAuswertung(AppObj.User, EX, ADErrorType.Funktion, "AufrufContainer_FormClosing")
        End Try
    End Sub

    Private Sub AufrufContainer_FormClosed(sender As Object, e As FormClosedEventArgs) Handles Me.FormClosed
        Try
            If _Linkname IsNot Nothing Then
                _mainWorkspace.RemoveControl(_Linkname)
            End If
        Catch EX As Exception
            FehlerAuswertung(AppObj.User, EX, ADErrorType.Funktion, "AufrufContainer_FormClosed")
        End Try
    End Sub

    Private Sub AufrufContainer_KeyUp(sender As Object, e As KeyEventArgs) Handles Me.KeyUp
        ' This static variable caches whether the first child has PruefeTagHandler: "" means not
        ' yet checked, "0" means absent, "1" means present. Reflection therefore runs on the first
        ' key release only.
        Static HatSubroutine As String = ""
        Dim uobj As Object
        Try
            uobj = _mainWorkspace.Controls(0)
            If HatSubroutine = "" Then

                If uobj.GetType.GetMethod("PruefeTagHandler") Is Nothing Then
                    HatSubroutine = "0"
                Else
                    HatSubroutine = "1"
                End If

            End If

            If HatSubroutine = "1" Then

                Call uobj.PruefeTagHandler(e)

            End If
        Catch myerr As OutOfMemoryException
            Throw
        Catch myErr As Exception

        End Try
    End Sub


#End Region

End Class
