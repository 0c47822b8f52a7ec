' Works out a language number from 1 to 16 and reads phrase text into a shared table.
' InitializeLanguagePhrases reads the "AppliedLanguage" registry setting and turns it into
' intLangIndex through GetLangIndex. A name that GetLangIndex does not recognise falls back to
' GetLocalLang, which uses the installed UI culture. The resulting index goes to
' mLanguages.LoadLanguages. subReadPhrases parses tab-separated resource text into objPhrases,
' keyed by each row's first column.
Imports PeldeNor.DocumentExporterHelper

Public Module mGenericLang
#Region "Variables"
    Private strPreviousLanguage As String
    Private strLanguage As String
    Public Const LOCALE_USER_DEFAULT = &H400
    Public Const LOCALE_SENGLANGUAGE = &H1001
    Public Const LOCALE_ILANGUAGE = &H1L
    Public Const LOCALE_IDEFAULTLANGUAGE = &H9L

    ''' <summary>
    ''' Holds the index most recently computed by InitializeLanguagePhrases. If that computation
    ''' fails, the earlier value stays.
    ''' </summary>
    Public intLangIndex As Integer
    Public Declare Function GetLocaleInfo Lib "kernel32" Alias "GetLocaleInfoA" (ByVal Locale As Long, ByVal LCType As Long, ByVal lpLCData As String, ByVal cchData As Long) As Long
    Public Declare Function GetSystemDefaultLCID Lib "kernel32" () As Long
#End Region

#Region "Lang Functions"
    ''' <summary>
    ''' Keyed by LangConstant. Entries are added, never replaced, so a repeated key raises an error.
    ''' </summary>
    Public objPhrases As Dictionary(Of String, cPhrase) = New Dictionary(Of String, cPhrase)
    Public Sub InitializeLanguagePhrases()
        ' Any failure here is ignored so that startup carries on, and Err.Clear leaves no pending
        ' error behind.
        On Error Resume Next
        Dim strLang As String
        strLang = ReadSettingFromRegistry("", "AppliedLanguage", "")
        intLangIndex = GetLangIndex(strLang)
        mLanguages.LoadLanguages(intLangIndex)
        Err.Clear()
    End Sub
#Region "GetLangIndex"
    ''' <summary>Get the corresponding language index</summary>
    Public Function GetLangIndex(ByVal strLang As String) As Integer
        Dim intLocalLang As Integer
        ' UCase makes the match case-insensitive, so "french" gives 6. An empty or unknown name
        ' takes the culture-based fallback instead.
        Select Case UCase(strLang)
            Case "ENGLISH" : intLocalLang = 1
            Case "CHINESE" : intLocalLang = 2
            Case "DANISH" : intLocalLang = 3
            Case "DUTCH" : intLocalLang = 4
            Case "FINNISH" : intLocalLang = 5
            Case "FRENCH" : intLocalLang = 6
            Case "GERMAN" : intLocalLang = 7
            Case "GREEK" : intLocalLang = 8
            Case "ITALIAN" : intLocalLang = 9
            Case "JAPANESE" : intLocalLang = 10
            Case "KOREAN" : intLocalLang = 11
            Case "MALAY" : intLocalLang = 12
            Case "PORTUGUESE" : intLocalLang = 13
            Case "SPANISH" : intLocalLang = 14
            Case "SWEDISH" : intLocalLang = 15
            Case "TURKISH" : intLocalLang = 16
            Case Else : intLocalLang = GetLocalLang()
        End Select
        Return intLocalLang
    End Function
#End Region
    ''' <summary>
    ''' intCol picks the column used as the phrase text. Column 0 always supplies the key, and
    ''' column 1 is the fallback.
    ''' </summary>
    Public Sub subReadPhrases(intCol) 'intCol = 0-default phrases 1-user phrases
70:     On Error GoTo L1
        Dim strTmp As String
80:     strTmp = ExtractResourceTextContent("LANG")
90:     If Asc(Left(strTmp, 1)) = 63 Then  'BOM?
100:        strTmp = Mid(strTmp, 2)
110:    End If
        ' After a leading character with code 63 is dropped, the text is split on CRLF. The loop
        ' stops one row short of UBound, so the final segment, which is empty when the text ends
        ' with CRLF, is never read.
        Dim varPhrases As Object
120:    varPhrases = Split(strTmp, vbCrLf)
        Dim varColumns As Object, intLoop As Integer, strPhrase As String
130:    For intLoop = 0 To UBound(varPhrases) - 1
140:        varColumns = Split(varPhrases(intLoop), vbTab)
150:        strPhrase = varColumns(intCol)

            ' An empty cell falls back to column 1. Every "&" is doubled so it displays literally
            ' instead of marking an access key.
            Dim objPhrase As cPhrase
160:        objPhrase = New cPhrase
170:        If strPhrase = "" Then strPhrase = varColumns(1) 'if not localized we will use the original phrase
200:        With objPhrase
210:            .LangConstant = varColumns(0)
220:            .LangPhrase = Replace(strPhrase, "&", "&&")
230:        End With
            ' A duplicate key, or a row with too few columns, raises an error. Control then goes
            ' to L1, which reports it and exits, so the remaining rows are not loaded.
            objPhrases.Add(objPhrase.LangConstant, objPhrase)
240:    Next
        Err.Clear()
L0:
250:    Exit Sub
L1:
        ' Erl reports the numbered line that failed, and strPhrase identifies the row being
        ' processed.
        subGlobalErrorHandler(Err.Description & vbCrLf & "strPhrase=" & strPhrase, Err.Number, Erl, "subReadPhrases")
260:    Resume L0
    End Sub

#Region "GetLocalLang"
    Public Function GetLocalLang() As Integer
10:     On Error GoTo L0
        Dim intLocalLang As Integer
20:     intLocalLang = 0

        ' For example, LCID 2058 is in the Spanish list and gives 14, while any unlisted LCID
        ' gives 1.
        Dim LCID
40:     LCID = System.Globalization.CultureInfo.InstalledUICulture.LCID
50:     Select Case LCID
            Case 3076, 5124, 2052, 4100, 1028  'chinese
                intLocalLang = 2
            Case 1030 : intLocalLang = 3  'danish
            Case 1043, 2067 : intLocalLang = 4
            Case 1035 : intLocalLang = 5  'finnish
            Case 1036, 2060, 3084, 5132, 4108
                intLocalLang = 6
            Case 1031, 2055, 3079, 5127, 4103
                intLocalLang = 7
            Case 1032 : intLocalLang = 8
            Case 1040, 2064 : intLocalLang = 9
            Case 1041 : intLocalLang = 10
            Case 1042 : intLocalLang = 11
            Case 1086, 2110  'malay
                intLocalLang = 12
            Case 1046, 2070 : intLocalLang = 13
            Case 3082, 1034, 11274, 16394, 13322, 9226, 5130, 7178, 12298, 4106, 18442, 2058, 19466, 6154, 10250, 20490, 15370, 17418, 14346, 8202
                intLocalLang = 14  'spanish
            Case 1053, 2077 : intLocalLang = 15  'swedish
            Case 1055 : intLocalLang = 16
            Case Else : intLocalLang = 1
        End Select

380:    Return intLocalLang
' After the error is reported, the function ends without setting a value, so it returns 0.
L0:
400:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "GetLocalLang")
    End Function


#End Region
#End Region

End Module
