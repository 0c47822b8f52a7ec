' Stand-in for Add-in Express (namespace AddinExpress.MSO), written for this project: the enums
' that DEOAddinModule and its designer files name. Values are this stand-in's own; where the
' designer files give numbers (CType(n, ADXRibbons)) the named members are bits of those numbers.

Namespace AddinExpress.MSO

    ''' <summary>
    ''' Which host windows a ribbon item belongs to. The designer files use 16777216 for the
    ''' explorer, 32913 for the reading inspectors (mail, appointment, task), 65538 for the compose
    ''' inspector and 98451 for both inspector kinds. The host tests bits: msrOutlookExplorer for
    ''' the explorer window, msrOutlookMailRead/Appointment/Task for an opened item.
    ''' </summary>
    <Flags()>
    Public Enum ADXRibbons
        msrOutlookMailRead = 1
        msrOutlookAppointment = 16
        msrOutlookTask = 128
        ''' <summary>Named for the host; the designer files write it as 16777216.</summary>
        msrOutlookExplorer = 16777216
    End Enum

    ''' <summary>The host applications a module is for; the designer sets 4 (Outlook).</summary>
    Public Enum ADXOfficeHostApp
        Outlook = 4
    End Enum

    ''' <summary>Ribbon control size. The files spell the large size three ways (two differ only in case).</summary>
    Public Enum ADXRibbonXControlSize
        Large = 1
        ADXRibbonXControlSizeLarge = 1
    End Enum

    ''' <summary>How a command bar button shows itself.</summary>
    Public Enum ADXMsoButtonStyle
        msoButtonIconAndCaption = 1
    End Enum

    ''' <summary>The folder item types for which the explorer command bar is shown.</summary>
    <Flags()>
    Public Enum ADXOlExplorerItemTypes
        olMailItem = 1
        olAppointmentItem = 2
        olTaskItem = 4
        olPostItem = 8
    End Enum

End Namespace
