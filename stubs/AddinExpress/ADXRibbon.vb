' Stand-in for Add-in Express (namespace AddinExpress.MSO), written for this project: the ribbon
' tab, group, button, split button, menu, separators and context menu that the module's designer
' files create, with plain properties and the OnClick event. The host reads the tree from the
' module's container (tabs and the context menu) down through each item's Controls, and calls
' DoClick on a button or split button to raise its OnClick.

Namespace AddinExpress.MSO

    ''' <summary>What a ribbon OnClick handler receives about the clicked control.</summary>
    Public Interface IRibbonControl
        ReadOnly Property Id As String
        ''' <summary>The host window the click came from (explorer or inspector), as the host passed it.</summary>
        ReadOnly Property Context As Object
    End Interface

    Public Class ADXRibbonControlInfo
        Implements IRibbonControl

        Private ReadOnly _id As String
        Private ReadOnly _context As Object

        Public Sub New(id As String, context As Object)
            _id = id
            _context = context
        End Sub

        Public ReadOnly Property Id As String Implements IRibbonControl.Id
            Get
                Return _id
            End Get
        End Property

        Public ReadOnly Property Context As Object Implements IRibbonControl.Context
            Get
                Return _context
            End Get
        End Property
    End Class

    ''' <summary>What every ribbon item has; created by the designer into the module's container.</summary>
    Public MustInherit Class ADXRibbonItem
        Inherits System.ComponentModel.Component

        Friend OwnerControls As ADXRibbonControls

        Protected Sub New(container As System.ComponentModel.IContainer)
            MyBase.New()
            container.Add(Me)
        End Sub

        Public Property Id As String = ""
        Public Property Caption As String = ""
        Public Property Ribbons As ADXRibbons
        Public Property Visible As Boolean = True
        Public Property Enabled As Boolean = True
        Public Property ImageTransparentColor As System.Drawing.Color

        ''' <summary>A disposed item leaves its container and the Controls it was added to.</summary>
        Protected Overrides Sub Dispose(disposing As Boolean)
            If disposing AndAlso OwnerControls IsNot Nothing Then OwnerControls.Remove(Me)
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>The child items of a tab, group, menu, split button or context menu, in order.</summary>
    Public Class ADXRibbonControls
        Inherits System.Collections.ObjectModel.Collection(Of ADXRibbonItem)

        Protected Overrides Sub InsertItem(index As Integer, item As ADXRibbonItem)
            MyBase.InsertItem(index, item)
            item.OwnerControls = Me
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            Me(index).OwnerControls = Nothing
            MyBase.RemoveItem(index)
        End Sub
    End Class

    Public Class ADXRibbonTab
        Inherits ADXRibbonItem

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Public ReadOnly Property Controls As New ADXRibbonControls()
        ''' <summary>The contextual tab set this tab belongs to ("" for a plain tab).</summary>
        Public Property Context As String = ""
        ''' <summary>The built-in tab to add the groups to ("" for a tab of its own).</summary>
        Public Property IdMso As String = ""
        Public Property InsertBeforeIdMso As String = ""

        ''' <summary>
        ''' Asks the host to show the tab anew. Nothing is cached here: the host reads the
        ''' properties each time it draws, so there is nothing to refresh.
        ''' </summary>
        Public Sub Invalidate()
        End Sub
    End Class

    Public Class ADXRibbonGroup
        Inherits ADXRibbonItem

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Public ReadOnly Property Controls As New ADXRibbonControls()
        Public Property InsertAfterIdMso As String = ""
        Public Property InsertBeforeIdMso As String = ""
    End Class

    Public Class ADXRibbonButton
        Inherits ADXRibbonItem

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        ''' <summary>Index into ImageList; -1 for none.</summary>
        Public Property Image As Integer = -1
        Public Property ImageList As System.Windows.Forms.ImageList
        Public Property ImageMso As String = ""
        Public Property ScreenTip As String = ""
        Public Property SuperTip As String = ""
        Public Property Size As ADXRibbonXControlSize

        Public Event OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)

        ''' <summary>Raises OnClick as a click in the host window context would.</summary>
        Public Sub DoClick(Optional context As Object = Nothing)
            RaiseEvent OnClick(Me, New ADXRibbonControlInfo(Id, context), False)
        End Sub
    End Class

    ''' <summary>A button with a drop-down part: its own OnClick plus a menu in Controls.</summary>
    Public Class ADXRibbonSplitButton
        Inherits ADXRibbonItem

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Public ReadOnly Property Controls As New ADXRibbonControls()
        Public Property Image As Integer = -1
        Public Property ImageList As System.Windows.Forms.ImageList
        Public Property ScreenTip As String = ""
        Public Property SuperTip As String = ""
        Public Property Size As ADXRibbonXControlSize

        Public Event OnClick(sender As Object, control As IRibbonControl, pressed As Boolean)

        Public Sub DoClick(Optional context As Object = Nothing)
            RaiseEvent OnClick(Me, New ADXRibbonControlInfo(Id, context), False)
        End Sub
    End Class

    Public Class ADXRibbonMenu
        Inherits ADXRibbonItem

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Public ReadOnly Property Controls As New ADXRibbonControls()
        Public Property Image As Integer = -1
        Public Property ImageList As System.Windows.Forms.ImageList
        Public Property ImageMso As String = ""
        Public Property Size As ADXRibbonXControlSize
    End Class

    ''' <summary>A line between controls of a group.</summary>
    Public Class ADXRibbonSeparator
        Inherits ADXRibbonItem

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub
    End Class

    ''' <summary>A line between entries of a menu (or context menu).</summary>
    Public Class ADXRibbonMenuSeparator
        Inherits ADXRibbonItem

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub
    End Class

    ''' <summary>Entries added to the host's right-click menus named in ContextMenuNames.</summary>
    Public Class ADXRibbonContextMenu
        Inherits ADXRibbonItem

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New(container)
        End Sub

        Public ReadOnly Property ContextMenuNames As New List(Of String)()
        Public ReadOnly Property Controls As New ADXRibbonControls()
    End Class

End Namespace
