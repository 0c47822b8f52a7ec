' Stand-in for Add-in Express (namespace AddinExpress.MSO), written for this project: the
' component that passes Outlook's application and explorer events to the module. The host calls
' the Raise... methods when the same thing happens in its window.

Namespace AddinExpress.MSO

    Public Class ADXOutlookAppEvents
        Inherits System.ComponentModel.Component

        Public Sub New(container As System.ComponentModel.IContainer)
            MyBase.New()
            container.Add(Me)
        End Sub

        Public Event ExplorerSelectionChange(sender As Object, explorer As Object)
        Public Event ExplorerFolderSwitch(sender As Object, explorer As Object)
        Public Event ExplorerInlineResponse(sender As Object, itemObject As Object)
        Public Event ExplorerInlineResponseEx(sender As Object, itemObject As Object, sourceObject As Object)
        Public Event ExplorerInlineResponseClose(sender As Object, e As EventArgs)
        Public Event ExplorerInlineResponseCloseEx(sender As Object, sourceObject As Object)
        Public Event Quit(sender As Object, e As EventArgs)

        ''' <summary>The selection in the explorer changed.</summary>
        Public Sub RaiseExplorerSelectionChange(explorer As Object)
            RaiseEvent ExplorerSelectionChange(Me, explorer)
        End Sub

        ''' <summary>The explorer shows another folder.</summary>
        Public Sub RaiseExplorerFolderSwitch(explorer As Object)
            RaiseEvent ExplorerFolderSwitch(Me, explorer)
        End Sub

        ''' <summary>An inline reply (itemObject) opened in the explorer: raises both forms of the event.</summary>
        Public Sub RaiseExplorerInlineResponse(itemObject As Object, explorer As Object)
            RaiseEvent ExplorerInlineResponse(Me, itemObject)
            RaiseEvent ExplorerInlineResponseEx(Me, itemObject, explorer)
        End Sub

        ''' <summary>The inline reply in the explorer closed: raises both forms of the event.</summary>
        Public Sub RaiseExplorerInlineResponseClose(explorer As Object)
            RaiseEvent ExplorerInlineResponseClose(Me, EventArgs.Empty)
            RaiseEvent ExplorerInlineResponseCloseEx(Me, explorer)
        End Sub

        ''' <summary>The host is closing.</summary>
        Public Sub RaiseQuit()
            RaiseEvent Quit(Me, EventArgs.Empty)
        End Sub

    End Class

End Namespace
