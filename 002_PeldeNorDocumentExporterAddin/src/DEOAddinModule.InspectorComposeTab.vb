' Contributes to the partial add-in module class a single ribbon tab field whose events methods
' elsewhere in the class can handle; this part holds no logic of its own.
Imports Microsoft.Office.Interop
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports AddinExpress.MSO
Imports System.ComponentModel
Imports System.Drawing
Imports PeldeNor.DocumentExporterHelper
Imports PeldeNor.DocumentExporterHelper.DEOConstants
Imports PeldeNor.DocumentExporterHelper.DEOGeneralFunctions
Imports PeldeNor.DocumentExporterHelper.frmOXPS
Imports Outlook_Tools = PeldeNor.DocumentExporterAddin.OutlookTools.Functions
Imports Microsoft.VisualBasic.FileIO

Partial Public Class DEOAddinModule
    Inherits AddinExpress.MSO.ADXAddinModule

#Region " AddinExpress MSO Designer generated code "

    ''' <summary>
    ''' WithEvents lets methods of this class bind to the tab's events with Handles clauses, and
    ''' assigning a different tab object moves those handlers to it.
    ''' </summary>
    Private WithEvents objInspectorCompose As AddinExpress.MSO.ADXRibbonTab

#End Region
End Class
