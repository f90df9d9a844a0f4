' Stands in for the DevExpress WinForms library: skins and the look and feel. Skins have nothing
' to render here; the active skin is only a name.
Imports System.ComponentModel
Imports System.Reflection
Imports DevExpress.Skins

Namespace DevExpress.Skins

    Public Class SkinContainer
        Protected Friend Sub New(skinName As String)
            Me.SkinName = skinName
        End Sub

        Public ReadOnly Property SkinName As String
    End Class

    Public Class SkinManager
        Private ReadOnly _skins As New List(Of SkinContainer)

        Private Sub New()
            For Each name In {"Standard", "Office Blau", "Office Grau"}
                Register(New SkinContainer(name))
            Next
        End Sub

        Public Shared ReadOnly Property [Default] As New SkinManager()

        Public ReadOnly Property Skins As IEnumerable(Of SkinContainer)
            Get
                Return _skins.AsReadOnly()
            End Get
        End Property

        ' Registers every public non-abstract SkinContainer the assembly holds.
        Public Sub RegisterAssembly(assembly As Assembly)
            For Each type In assembly.GetExportedTypes()
                If GetType(SkinContainer).IsAssignableFrom(type) AndAlso Not type.IsAbstract Then
                    Register(CType(Activator.CreateInstance(type), SkinContainer))
                End If
            Next
        End Sub

        Public Shared Sub EnableFormSkins()
        End Sub

        Public Shared Sub EnableMdiFormSkins()
        End Sub

        ' A skin name is registered once.
        Friend Sub Register(skin As SkinContainer)
            If FindSkin(skin.SkinName) Is Nothing Then _skins.Add(skin)
        End Sub

        Friend Function FindSkin(skinName As String) As SkinContainer
            Return _skins.Find(Function(skin) skin.SkinName = skinName)
        End Function
    End Class

End Namespace

Namespace DevExpress.UserSkins

    Public NotInheritable Class BonusSkins
        Private Sub New()
        End Sub

        Public Shared Sub Register()
            For Each name In {"Office Schwarz", "Karo", "Sommer"}
                SkinManager.Default.Register(New SkinContainer(name))
            Next
        End Sub
    End Class

End Namespace

Namespace DevExpress.LookAndFeel

    ' All of them share the one look and feel of the program.
    Public Class DefaultLookAndFeel
        Inherits Component

        Private Shared ReadOnly _lookAndFeel As New UserLookAndFeel()

        Public Sub New()
        End Sub

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        Public ReadOnly Property LookAndFeel As UserLookAndFeel
            Get
                Return _lookAndFeel
            End Get
        End Property
    End Class

    Public Class UserLookAndFeel
        Friend Sub New()
        End Sub

        Public Property SkinName As String = ""

        ' The skin of that name once registered, else the first registered skin.
        Public ReadOnly Property ActiveSkinName As String
            Get
                Return If(SkinManager.Default.FindSkin(SkinName), SkinManager.Default.Skins.First()).SkinName
            End Get
        End Property

        Public Sub SetSkinStyle(skinName As String)
            Me.SkinName = skinName
        End Sub
    End Class

    Public NotInheritable Class LookAndFeelHelper
        Private Sub New()
        End Sub

        Public Shared Sub ForceDefaultLookAndFeelChanged()
        End Sub
    End Class

End Namespace
