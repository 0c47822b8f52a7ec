#Region "Imports"
Imports System.Drawing
Imports System.Drawing.Imaging
Imports PeldeNor.DocumentExporterHelper
Imports PeldeNor.DocumentExporterHelper.mGlobal
Imports PeldeNor.DocumentExporterHelper.mErrorHandling
Imports PeldeNor.DocumentExporterHelper.mFileHandling
#End Region

''' <summary>
''' Prepares an image for the one-image HTML pages of fncConvertImageToPDF and SaveMultiTIFFToPdf,
''' which Word then turns into PDF.
''' </summary>
Public Module mImageFit

    ''' <summary>
    ''' The room an image may take on a page, in pixels at 96 per inch: the portrait page less its
    ''' margins and the caption line, 6.25 by 8.5 inches, which fits Letter and A4 alike. Landscape
    ''' pages swap the two.
    ''' </summary>
    Private Const PAGE_IMAGE_WIDTH As Integer = 600
    Private Const PAGE_IMAGE_HEIGHT As Integer = 816

    ''' <summary>
    ''' Returns the src for the image page: the image itself when a browser shows it as it is (bmp,
    ''' gif, jpg, jpeg, png), otherwise a PNG copy in the temp folder (a TIFF frame, an icon, any
    ''' other kind System.Drawing reads). intWidth and intHeight get a size that keeps the aspect
    ''' ratio and fits the page, or 0 and 0 when the image fits as it is. Returns "" (and 0, 0)
    ''' when the image cannot be read.
    ''' </summary>
    Public Function GetBestFitSize(ByVal strImagePath As String, ByRef intWidth As Integer, ByRef intHeight As Integer) As String

10:     On Error GoTo ErrHandler
        Dim objImage As Image = Nothing
20:     Dim strSource As String = strImagePath
30:     Dim intMaxWidth As Integer = PAGE_IMAGE_WIDTH
40:     Dim intMaxHeight As Integer = PAGE_IMAGE_HEIGHT
50:     Dim dblScale As Double = 1

60:     intWidth = 0
70:     intHeight = 0

80:     If Not My.Computer.FileSystem.FileExists(strImagePath) Then Return ""

        ' An unreadable or unknown image is no error for the caller: it leaves the file out.
90:     On Error Resume Next
100:    objImage = Image.FromStream(New IO.MemoryStream(IO.File.ReadAllBytes(strImagePath)))
110:    If objImage Is Nothing Or Err.Number <> 0 Then
120:        Err.Clear()
130:        Return ""
140:    End If
150:    On Error GoTo ErrHandler

160:    If Not IsWebImages(strImagePath) Then
170:        strSource = fncClearEndSlash(fncGetTempPath()) & "\" & GenerateGUID() & ".png"
        ' Written through a managed stream, so the backslashed path is mapped as every other file
        ' access of the Process is (a file name handed to System.Drawing is not).
180:        Using objStream As New IO.FileStream(strSource, IO.FileMode.Create)
185:            objImage.Save(objStream, ImageFormat.Png)
        End Using
190:    End If

200:    If objGlobalSettings IsNot Nothing Then
210:        If objGlobalSettings.intPaperOrientation = enPaperOrientation.LANDSCAPE Then
220:            intMaxWidth = PAGE_IMAGE_HEIGHT
230:            intMaxHeight = PAGE_IMAGE_WIDTH
240:        End If
250:    End If

260:    If objImage.Width > intMaxWidth Or objImage.Height > intMaxHeight Then
270:        dblScale = Math.Min(intMaxWidth / objImage.Width, intMaxHeight / objImage.Height)
280:        intWidth = Math.Max(1, CInt(Math.Floor(objImage.Width * dblScale)))
290:        intHeight = Math.Max(1, CInt(Math.Floor(objImage.Height * dblScale)))
300:    End If

310:    objImage.Dispose()
320:    Return strSource

330:    Exit Function

' After the handler the function returns Nothing, which the callers treat as "".
ErrHandler:
340:    subGlobalErrorHandler(Err.Description, Err.Number, Erl, "DocumentProcess.GetBestFitSize")
350:    intWidth = 0
360:    intHeight = 0
    End Function

End Module
