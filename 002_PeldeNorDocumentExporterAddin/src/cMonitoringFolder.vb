' Watches an Outlook items collection and sends each newly added item to one of two export
' routines, chosen by blnStickyPDF, with failures reported to the shared error handler.
Imports PeldeNor.DocumentExporterHelper
Imports outlook = Microsoft.Office.Interop.Outlook

Public Class cMonitoringFolder
    Public WithEvents ouiMailItems As Outlook.Items
    Public blnStickyPDF As Boolean

    Private Sub ouiMailItems_ItemAdd(ByVal Item As Object) Handles ouiMailItems.ItemAdd
10:     On Error GoTo errhandler
        If blnStickyPDF = False Then
20:         Call mMain.ProcessItemToDocument(Item)
        Else
            Call mExportToWordDocuments.SaveToStickyPDF(Item, True)
        End If
30:     Exit Sub
' Erl returns the numbered label (10 to 40) last reached, so the handler can tell which step
' failed.
errhandler:
40:     Call subGlobalErrorHandler(Err.Description, Err.Number, Erl, "MonitorOpenFolder.Items.Add")
    End Sub

End Class
