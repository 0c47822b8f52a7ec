''' <summary>
''' Holds shared application-wide state: the toolbar title, processing and deployment flags,
''' folder-monitor collections and the available document naming choices.
''' </summary>
Public Module mVariables
    Public Const TOOLBARNAME As String = "Email to PDF for Outlook"

    Public blnStopProcessing As Boolean
    Public blnDomainDeployMode As Boolean


    Public blnMultipleItemsModeExplorer As Boolean


    Public colFolderMonitors As Collection
    Public colFolderMonitorsStickyPDF As Collection

    ''' <summary>
    ''' Each option pairs the subject with one extra part, except the last.
    ''' </summary>
    Public Enum DocumentNamingOptions
        Subject_ReceivedDateTime
        Subject_SenderName
        Subject_CurrentDateTime
        Subject_SenderEmailAddress
        Subject
    End Enum
    
End Module
