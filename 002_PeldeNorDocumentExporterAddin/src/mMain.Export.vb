Imports Outlook = Microsoft.Office.Interop.Outlook

Partial Module mMain

    Public Sub ExportSelectedItemsSingleMode(Optional ByVal intFormat As enExportTypes = enExportTypes.enPDF, Optional ByVal intPDFType As enPDFExportMode = enPDFExportMode.None)
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub ExportSelectedItemsMergeMode(Optional ByVal intFormat As enExportTypes = enExportTypes.enPDF)
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub AttachAndForwardSelectedItemsSingleMode(Optional ByVal intFormat As enExportTypes = enExportTypes.enPDF, Optional ByVal intPDFType As enPDFExportMode = enPDFExportMode.None)
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub AttachAndForwardSelectedItemsMergeMode(Optional ByVal intFormat As enExportTypes = enExportTypes.enPDF)
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub subSaveToFile(Optional ByVal intFormat As enExportTypes = enExportTypes.enPDF, Optional ByVal intPDFType As enPDFExportMode = enPDFExportMode.None)
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub subAttachAndForward(Optional ByVal intFormat As enExportTypes = enExportTypes.enPDF, Optional ByVal intPDFType As enPDFExportMode = enPDFExportMode.None)
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Function AskForFilePathToSave(ByVal intFormatIndex As Integer, ByVal strDefaultName As String) As String
        Throw New NotImplementedException() 'TODO helper
    End Function

    Public Sub AttachPDFBackToEmail(Optional ByVal intPDFType As enPDFExportMode = enPDFExportMode.Unknown, Optional ByVal strEntryID As String = "", Optional ByVal strStoreID As String = "")
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub ProcessItemsStickyPDF(ByVal olItems As Object, ByVal strStoreID As String, ByVal pb As Object, ByVal ePDFStickyType As enPDFExportMode)
        Throw New NotImplementedException() 'TODO helper
    End Sub

    Public Sub AddItemsToExistingPDF()
        Throw New NotImplementedException() 'TODO helper
    End Sub

End Module
