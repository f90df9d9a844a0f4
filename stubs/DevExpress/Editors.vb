' Stands in for the DevExpress WinForms library: forms and editors, as their Windows Forms kin.

Namespace DevExpress.XtraEditors

    Public Class XtraForm
        Inherits Form
    End Class

    Public Class SimpleButton
        Inherits Button

        Public Property AllowFocus As Boolean = True

        ' A click from a menu entry (the application menu's bottom pane), also while the button
        ' itself is hidden.
        Friend Sub RaiseClick()
            OnClick(EventArgs.Empty)
        End Sub
    End Class

    Public Class LabelControl
        Inherits Label

        Public ReadOnly Property Appearance As New Utils.AppearanceObject()
    End Class

    Public Class TextEdit
        Inherits TextBox
    End Class

End Namespace

Namespace DevExpress.XtraEditors.Controls

    Public Enum BorderStyles
        [Default]
    End Enum

End Namespace
