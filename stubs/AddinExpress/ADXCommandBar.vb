' Stand-in for Add-in Express (namespace AddinExpress.MSO), written for this project: the Outlook
' explorer toolbar (used up to Outlook 2007) with its buttons and popups. The host reads the bar
' from the module's container, walks Controls, and calls DoClick on a button to raise its Click.

Namespace AddinExpress.MSO

    ''' <summary>The toolbar shown in the explorer for folders of the item types in ItemTypes.</summary>
    Public Class ADXOlExplorerCommandBar
        Inherits System.ComponentModel.Component

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New()
            container.Add(Me)
        End Sub

        Public Property CommandBarName As String = ""
        Public Property CommandBarTag As String = ""
        Public ReadOnly Property Controls As New List(Of ADXCommandBarControl)()
        Public Property ItemTypes As ADXOlExplorerItemTypes
        Public Property Temporary As Boolean
        Public Property UpdateCounter As Integer
        Public Property Visible As Boolean = True
    End Class

    ''' <summary>What buttons and popups of a command bar have.</summary>
    Public MustInherit Class ADXCommandBarControl
        Inherits System.ComponentModel.Component

        Protected Sub New(container As System.ComponentModel.IContainer)
            MyBase.New()
            container.Add(Me)
        End Sub

        ''' <summary>True when a separator line comes before this control.</summary>
        Public Property BeginGroup As Boolean
        Public Property Caption As String = ""
        Public Property ControlTag As String = ""
        Public Property Temporary As Boolean
        Public Property UpdateCounter As Integer
        Public Property Visible As Boolean = True
    End Class

    Public Class ADXCommandBarButton
        Inherits ADXCommandBarControl

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Public Property Enabled As Boolean = True
        ''' <summary>A built-in icon number (0 for none).</summary>
        Public Property FaceID As Integer
        ''' <summary>Index into ImageList; -1 for none.</summary>
        Public Property Image As Integer = -1
        Public Property ImageList As System.Windows.Forms.ImageList
        Public Property ImageTransparentColor As System.Drawing.Color
        Public Property Style As ADXMsoButtonStyle

        Public Event Click(sender As Object)

        Public Sub DoClick()
            RaiseEvent Click(Me)
        End Sub
    End Class

    ''' <summary>A drop-down entry of a command bar holding further controls.</summary>
    Public Class ADXCommandBarPopup
        Inherits ADXCommandBarControl

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Public ReadOnly Property Controls As New List(Of ADXCommandBarControl)()
    End Class

End Namespace
