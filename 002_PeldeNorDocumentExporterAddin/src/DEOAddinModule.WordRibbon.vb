Imports AddinExpress.MSO
Imports Outlook = Microsoft.Office.Interop.Outlook
Imports Microsoft.Office

Imports PeldeNor.DocumentExporterAddin.CommonVariables
Imports PeldeNor.DocumentExporterAddin.CommonFunctions
Imports AddinExpress.WordControl
Imports AddinExpress.WordToolbar
Imports Word = Microsoft.Office.Interop.Word
Imports AddinExpress.OLKToolbar
Imports AddinExpress
Imports AddinExpress.Reporting.XI

Partial Public Class DEOAddinModule


    Inherits ADXAddinModule


#Region " Word Ribbon "


#Region "Word Ribbon Part A"



#End Region

#Region "Word Ribbon Part C"

    'FORWARD

    'XPS

    'DOCX

    'DOC

    'MHT

    'RTF

    'ODT


#End Region



#End Region

End Class
