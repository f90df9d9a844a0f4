' Stands in for the DevExpress WinForms library: dock panels, docked to the manager's form.
Imports System.ComponentModel

Namespace DevExpress.XtraBars.Docking

    ''' <summary>
    ''' Holds only Left, mapped onto DockStyle.Left; the DevExpress DockingStyle also has Float,
    ''' Top, Bottom, Right and Fill.
    ''' </summary>
    Public Enum DockingStyle
        Left = DockStyle.Left
    End Enum

    ''' <summary>
    ''' Has no AutoHide member, which the DevExpress DockVisibility also offers.
    ''' </summary>
    Public Enum DockVisibility
        Visible
        Hidden
    End Enum

    ' Docks its panels to its Form when its initialization ends.
    Public Class DockManager
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public Property Form As Form
        Public ReadOnly Property HiddenPanels As New List(Of DockPanel)
        Public ReadOnly Property TopZIndexControls As New List(Of String)

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            For Each panel In HiddenPanels
                If Form IsNot Nothing AndAlso panel.Parent Is Nothing Then Form.Controls.Add(panel)
            Next
        End Sub
    End Class

    ' Visibility Hidden hides the panel.
    Public Class DockPanel
        Inherits Panel

        Private _visibility As DockVisibility

        Public Property ID As Guid
        Public Property OriginalSize As Size
        Public Property SavedDock As DockingStyle
        Public Property SavedIndex As Integer
        Public ReadOnly Property Options As New DockPanelOptions()
        Public ReadOnly Property Appearance As New Utils.AppearanceObject()

        Public Shadows Property Dock As DockingStyle
            Get
                Return CType(MyBase.Dock, DockingStyle)
            End Get
            Set(value As DockingStyle)
                MyBase.Dock = CType(value, DockStyle)
            End Set
        End Property

        Public Property Visibility As DockVisibility
            Get
                Return _visibility
            End Get
            Set(value As DockVisibility)
                _visibility = value
                Visible = (value = DockVisibility.Visible)
            End Set
        End Property
    End Class

    Public Class DockPanelOptions
        Public Property ShowCloseButton As Boolean = True
    End Class

    Public Class ControlContainer
        Inherits Panel
    End Class

End Namespace
