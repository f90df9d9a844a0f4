' Stands in for the DevExpress WinForms library: image collections, tooltips and appearances.
Imports System.ComponentModel

Namespace DevExpress.Utils

    ''' <summary>
    ''' Lacks True, which the DevExpress DefaultBoolean has beside False and Default.
    ''' </summary>
    Public Enum DefaultBoolean
        [Default]
        [False]
    End Enum

    Public Class ImageCollection
        Inherits Component
        Implements ISupportInitialize

        Public Sub New(container As IContainer)
            container.Add(Me)
        End Sub

        ''' <summary>
        ''' Setting it loads no images here; DevExpress fills Images from the stream.
        ''' </summary>
        Public Property ImageStream As ImageCollectionStreamer
        Public Property ImageSize As New Size(16, 16)
        Public ReadOnly Property Images As New List(Of Image)

        Public Sub AddImage(image As Image)
            Images.Add(image)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    Public Class ImageCollectionStreamer
    End Class

    Public Class SuperToolTip
        Public ReadOnly Property Items As New List(Of ToolTipItem)
    End Class

    Public Class ToolTipItem
        Public Property Text As String
        Public Property LeftIndent As Integer
    End Class

    Public Class ToolTipTitleItem
        Inherits ToolTipItem
    End Class

    Public Class AppearanceObject
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property BackColor As Color
        Public ReadOnly Property Options As New AppearanceOptions()
    End Class

    Public Class AppearanceOptions
        Public Property UseFont As Boolean
        Public Property UseForeColor As Boolean
        Public Property UseBackColor As Boolean
    End Class

End Namespace
