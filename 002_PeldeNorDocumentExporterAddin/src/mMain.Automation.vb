Imports Outlook = Microsoft.Office.Interop.Outlook

Partial Module mMain

    Public Sub AutomationDocuments()
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub AutomationStickyPDF()
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub RefreshMonitorMailFolders()
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub RefreshMonitorMailFoldersStickyPDF()
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub ProcessItemToDocument(ByVal objItem As Object)
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Function GetDocumentFormat(ByVal intFormatIndex As Integer) As Integer
        Throw New NotImplementedException() 'TODO helper
    End Function

    Public Function GetAutoDefaultNameForDocument(ByVal objItem As Object, ByVal objFolderSetting As cMonitoredFolder) As String
        Throw New NotImplementedException() 'TODO helper
    End Function

    Public Sub MergeItemsInOnePDF(ByVal olItems As Object, ByVal blnA As Boolean, ByVal blnB As Boolean, ByVal strC As String, ByVal objFolderSetting As cMonitoredFolder)
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub subKillAllTITProcesses()
        Throw New NotImplementedException() 'TODO helper
    End Sub

End Module
