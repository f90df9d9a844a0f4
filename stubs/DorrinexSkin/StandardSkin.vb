' Stands in for the maker's "Dorrinex" skin of the DevExpress WinForms library. SkinManager's
' RegisterAssembly registers it when it gets this assembly.

Namespace DevExpress.UserSkins.Dorrinex

    Public Class StandardSkin
        Inherits Global.DevExpress.Skins.SkinContainer

        Public Sub New()
            MyBase.New("Dorrinex")
        End Sub
    End Class

End Namespace
