''' <summary>
''' State and enumerations shared by the add-in, the Process and this library. The Outlook session
''' itself (oua, intOutlookVersion) lives in mOutlookCode.
''' </summary>
Public Module mGlobal

    ''' <summary>
    ''' The settings of the running program. The add-in and the Process create it with New and call
    ''' ReadSettings once at start.
    ''' </summary>
    Public objGlobalSettings As cSettings

    ''' <summary>
    ''' True while running inside Outlook (the add-in), False in the Process program.
    ''' </summary>
    Public blnAddinMode As Boolean = False

    ''' <summary>
    ''' How attachments are turned into PDF. Several names stand for the same value because the
    ''' settings form, the ribbon buttons and the Process each use their own; -1 means "use the
    ''' setting" (intAttachmentsPDF or intPDFReAttachBack).
    ''' </summary>
    Public Enum enPDFExportMode
        UseGlobal = -1
        Unknown = -1
        eNotSpecified = -1
        None = 0
        INDIVIDUAL_PDF = 0
        LINK_BODY_SEPARATE_PDF = 0
        eDoNotAttachAsPDFToEmail = 0
        MERGED_ATTACHMENTS_PDF = 1
        LINK_BODY_MERGE_PDF = 1
        enMergedAttachment = 1
        ExportMergeAttachmentsOnly = 1
        MERGED_ALL_PDF = 2
        LINK_BODY_STICKY_PDF = 2
        enMergedEmailAndAttachment = 2
        ExportMergeEmailAndAttachments = 2
    End Enum

    ''' <summary>
    ''' Document formats, valued as the Word save-format codes of mWordAutomation.typExportToFile,
    ''' so a value can be handed to the Word conversion as it is.
    ''' </summary>
    Public Enum enExportTypes
        enDOC = mWordAutomation.typExportToFile.wdFormatDocument
        enRTF = mWordAutomation.typExportToFile.wdFormatRTF
        enMHT = mWordAutomation.typExportToFile.wdFormatMHT
        enHTML = mWordAutomation.typExportToFile.wdFormatFilteredHTML
        enDOCX = mWordAutomation.typExportToFile.wdFormatDocumentDefault
        enPDF = mWordAutomation.typExportToFile.wdFormatPDF
        enXPS = mWordAutomation.typExportToFile.wdFormatXPS
        enODT = mWordAutomation.typExportToFile.wdFormatOpenDocumentText
    End Enum

    ''' <summary>
    ''' Flag set on an item after it was processed (intStickyMailFlag, intAutoFlag).
    ''' </summary>
    Public Enum enFlag
        NONE = 0
        COMPLETED = 1
        MARKED = 2
    End Enum

    ''' <summary>
    ''' What "add to an existing PDF" does with the file: append to it, or write a new file beside it.
    ''' </summary>
    Public Enum enAppendPDF
        APPEND_EXISTING = 0
        APPEND_NEWFILE = 1
    End Enum

    Public Enum enPaperOrientation
        PORTRAIT = 0
        LANDSCAPE = 1
    End Enum

    ''' <summary>
    ''' Valued as Word's ExportAsFixedFormat OptimizeFor: 0 for print quality, 1 for a small file.
    ''' </summary>
    Public Enum enPDFOptimizedFor
        QUALITY = 0
        PUBLISHING = 1
    End Enum

    Public Enum enInspectorRibbonPlacement
        INSPECTOR_FIRST_PLACEMENT = 0
        INSPECTOR_LAST_PLACEMENT = 1
    End Enum

    Public Enum enExplorerRibbonPlacement
        EXPLORER_FIRST_PLACEMENT = 0
        EXPLORER_LAST_PLACEMENT = 1
    End Enum

End Module

''' <summary>
''' The ribbon's names for the document formats; each is the same value as its enExportTypes twin.
''' </summary>
Public Module mEnumerations
    Public Enum enDocumentExportFormat
        Doc = enExportTypes.enDOC
        RTF = enExportTypes.enRTF
        MHT = enExportTypes.enMHT
        HTML = enExportTypes.enHTML
        DOCX = enExportTypes.enDOCX
        PDF = enExportTypes.enPDF
        XPS = enExportTypes.enXPS
        ODT = enExportTypes.enODT
    End Enum
End Module
