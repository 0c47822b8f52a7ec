Imports System.Drawing
Imports System.Drawing.Imaging
Imports System.IO

''' <summary>
''' Split output files are named by zero-based page index inside the output folder, e.g. a
''' three-page file gives 0.TIF, 1.TIF and 2.TIF. The outer loop runs once per frame dimension, so a
''' second dimension would write the same names again.
''' </summary>
Public Module mTIFF

''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
'' mTIFF.SplitMultiTIFF
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

'' id="SplitMultiTIFF"
Public Function SplitMultiTIFF(pstrInputFilePath As String, pstrOutputPath As String) As Boolean
    '' Input a multi frame TIFF and repeatedly call the split method until all frames are split
10: On Error GoTo L0

20: Dim objTIFFImage As Bitmap

    ' ******************************************
    ' ** LOAD THE TIFF INTO AN IMAGE object

    ' ** NEED TO COMMENT OUT THIS LINE FOR
    ' ** FILES INCLUDING PDFS
    ' The file is read into a stream, which also takes "\" separators where System.Drawing's own
    ' file access does not (Mono's libgdiplus), and leaves the file closed.
30: objTIFFImage = New Bitmap(New MemoryStream(File.ReadAllBytes(pstrInputFilePath)))

    ' ******************************************
    ' ** RETRIEVE THE NUMBER OF FRAMES FROM
    ' ** THE TIFF
40: Dim iFrames As Integer = objTIFFImage.GetFrameCount(FrameDimension.Page)

    ' ******************************************
    ' ** GET THE TIFF ENCODER FOR SAVING OUT
    ' ** AFTER SPLITTING
50: Dim imageEncoder As ImageCodecInfo = Nothing

    ' ******************************************
    ' ** GET A LIST OF IMAGE ENCODERS
    Dim arrayICI() As ImageCodecInfo
60: arrayICI = ImageCodecInfo.GetImageEncoders()

    ' ******************************************
    ' ** FIND THE TIFF ENCODER IN THE LIST OF
    ' ** ENCODERS AND ASSIGN TO ENCODER
70: For iCtr As Integer = 0 To arrayICI.Length - 1
80:     If (arrayICI(iCtr).MimeType = "image/tiff") Then
90:         imageEncoder = arrayICI(iCtr)
100:        Exit For
        End If
    Next

    ' ******************************************
    ' ** FREE THE ENCODER ARRAY
130: arrayICI = Nothing

    ' ******************************************
    ' ** CREATE THE OUTPUT DIRECTORY IF IT
    ' ** DOESN'T EXIST
140: If Directory.Exists(pstrOutputPath) = False Then
150:    Directory.CreateDirectory(pstrOutputPath)
    End If

    ' ******************************************
    ' ** LOOP THROUGH THE FRAMEDIMENSIONSLIST
    ' ** OF THE IMAGE
170: For Each objFrameDimensionGuid As Guid In objTIFFImage.FrameDimensionsList
        ' ******************************************
        ' ** LOOP THROUGH EACH TIFF PAGE (FRAME)
180:    For intPage As Integer = 0 To iFrames - 1
            ' ******************************************
            ' ** SET THE ACTIVE FRAME IN THE IMAGE
            ' ** OBJECT
190:        Dim objFrameDimension As New FrameDimension(objFrameDimensionGuid)

200:        objTIFFImage.SelectActiveFrame(objFrameDimension, intPage)

            ' The active frame is copied to a bitmap of its own and saved through a stream: Mono's
            ' libgdiplus writes a broken file when the multi-frame image itself is saved.
210:        Using objFrameFile As New FileStream(pstrOutputPath & "\" & intPage & ".TIF", FileMode.Create), objFrame As New Bitmap(objTIFFImage)
                objFrame.Save(objFrameFile, imageEncoder, Nothing)
            End Using

        Next

    Next

    ' ******************************************
    ' ** FREE THE IMAGE ENCODER
240: imageEncoder = Nothing

    ' ******************************************
    ' ** FREE THE TIFF IMAGE OBJECT
250: objTIFFImage.Dispose()
260: objTIFFImage = Nothing

270: Return True

' Any failure returns False. The error is cleared here and is not passed to subGlobalErrorHandler,
' unlike the other functions in this module.
L0:
330: Err.Clear()

300: If Not objTIFFImage Is Nothing Then objTIFFImage.Dispose()
310: objTIFFImage = Nothing

320: Return False
End Function

''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''
'' IsTIFFMultiPage
''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''''

'' id="IsTIFFMultiPage"
Public Function IsTIFFMultiPage(pstrInputFilePath As String) As Boolean
10: On Error GoTo L0

20: Dim objTIFFImage As Bitmap = New Bitmap(New MemoryStream(File.ReadAllBytes(pstrInputFilePath)))

    '** RETRIEVE THE NUMBER OF FRAMES FROM
    '** THE TIFF
30: Dim iFrames As Integer = objTIFFImage.GetFrameCount(FrameDimension.Page)

40: objTIFFImage.Dispose()
50: objTIFFImage = Nothing

70: If iFrames > 1 Then
80:      IsTIFFMultiPage = True
    End If

100: Exit Function

' A single-page file returns False, and so does any error, after the handler has been called.
L0:
120: Call subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "mTIFF.IsTIFFMultiPage")
End Function

'' id="SplitMultiTIFF2"
Private Sub SplitMultiTIFF2(pstrInputFilePath As String, pstrOutputPath As String)
   '' Input a multi frame TIFF and repeatedly call the split method until all frames are split
10: On Error GoTo L0

    ' Frames are counted along the first listed frame dimension, not FrameDimension.Page. This Sub
    ' reports errors only through subGlobalErrorHandler and gives the caller no result.
    Dim objTIFFImage As Image

    '** LOAD THE TIFF INTO AN IMAGE OBJECT
    '
    '** NEED TO COMMENT OUT THE FOLLOWING LINE
    '** FILES INCLUDING PDFS
20: objTIFFImage = Image.FromFile(pstrInputFilePath)

    '** GET THE FRAME DIMENSION
30: Dim objFrameDimensionGuid As Guid = objTIFFImage.FrameDimensionsList(0)

    '** CREATE A FRAME DIMENSION OBJECT FOR
    '** THE UNIQUE GUID
40: Dim objFrameDimension As FrameDimension = New FrameDimension(objFrameDimensionGuid)

    '** RETRIEVE THE NUMBER OF FRAMES FROM
    '** THE TIFF
50: Dim iFrames As Integer = objTIFFImage.GetFrameCount(objFrameDimension)

    '** GET THE TIFF ENCODER FOR SAVING OUT
    '** AFTER SPLITTING
60: Dim imageEncoder As ImageCodecInfo = Nothing

    '** GET A LIST OF IMAGE ENCODERS
    Dim arrICI() As ImageCodecInfo
70: arrICI = ImageCodecInfo.GetImageEncoders()

    '** FIND THE TIFF ENCODER IN THE LIST OF
    '** ENCODERS AND ASSIGN TO ENCODER
80: For i As Integer = 0 To arrICI.Length - 1
90:     If (arrICI(i).MimeType = "image/tiff") Then
100:        imageEncoder = arrICI(i)
110:        Exit For
        End If
    Next

    '** CREATE THE OUTPUT DIRECTORY IF IT
    '** DOESN'T EXIST
140: If Directory.Exists(pstrOutputPath) = False Then
150:    Directory.CreateDirectory(pstrOutputPath)
    End If

    '** LOOP THROUGH THE FRAMEDIMENSIONSLIST
    '** OF THE IMAGE
170: For Each objGUIDFrameDimension As Guid In objTIFFImage.FrameDimensionsList

        '** LOOP THROUGH EACH FRAME IN THE TIFF
180:    For iFrame As Integer = 0 To iFrames - 1

            '** SET THE ACTIVE FRAME IN THE IMAGE
            '** OBJECT
190:        objFrameDimension = New FrameDimension(objGUIDFrameDimension)

200:        objTIFFImage.SelectActiveFrame(objFrameDimension, iFrame)

            '** SAVE THE IMAGE TO A NEW MULTIPAGE
            '** TIFF ON DISK
210:        objTIFFImage.Save(pstrOutputPath & "\" & iFrame & ".TIF", imageEncoder, Nothing)

        Next

    Next

    objTIFFImage.Dispose()
240: Exit Sub

L0:
250: Call subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "mTIFF.SplitMultiTIFF2")
End Sub

'' id="IsTIFFMultiPage2"
Private Function IsTIFFMultiPage2(pstrInputFilePath As String) As Boolean
10: On Error GoTo L0

    ' This is the same test as IsTIFFMultiPage, but the count comes from the first listed frame
    ' dimension.
    Dim objTIFFImage As Image

    '** LOAD THE TIFF INTO AN IMAGE OBJECT
    '
    '** NEED TO COMMENT OUT THE FOLLOWING LINE
    '** FOR FILES INCLUDING PDFS
20: objTIFFImage = Image.FromFile(pstrInputFilePath)

    '** GET THE FRAME DIMENSION
30: Dim objFrameDimensionGuid As Guid = objTIFFImage.FrameDimensionsList(0)

    '** CREATE A FRAME DIMENSION OBJECT FOR
    '** THE UNIQUE GUID
40: Dim objFrameDimension As FrameDimension = New FrameDimension(objFrameDimensionGuid)

    '** RETRIEVE THE NUMBER OF FRAMES FROM
    '** THE TIFF
50: Dim iFrames As Integer = objTIFFImage.GetFrameCount(objFrameDimension)

60: objFrameDimension = Nothing
70: objFrameDimensionGuid = Nothing
    ' Image.FromFile keeps the file locked until the image is disposed, so it is released before
    ' the result is set.
    objTIFFImage.Dispose()
80: objTIFFImage = Nothing

100: If (iFrames > 1) Then
110:    IsTIFFMultiPage2 = True
    End If

130: Exit Function

' Errors return False after the handler has been called.
L0:
150: Call subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "mTIFF.IsTIFFMultiPage2")
End Function

''' <summary>
''' Each page is selected, re-encoded as a single TIFF frame into its own MemoryStream and loaded
''' back, so each list item holds one page independent of the source's active frame.
''' Image.FromStream needs its stream open for the image's lifetime, so the streams stay open. The
''' caller owns the returned images.
''' </summary>
Private Function GetAllPages(file As String) As List(Of Image)
10: On Error GoTo L0

20: Dim result As List(Of Image) = New List(Of Image)
30: Dim img As Bitmap = System.Drawing.Image.FromFile(file)
40: Dim count As Integer = img.GetFrameCount(FrameDimension.Page)

50: For i = 0 To count - 1
        '// Select the active frame in the image object
60:     img.SelectActiveFrame(FrameDimension.Page, i)

        '// Copy the selected actice frame into a new stream
70:     Dim realStream As New System.IO.MemoryStream
80:     img.Save(realStream, System.Drawing.Imaging.ImageFormat.Tiff)

        '// Add the new memory stream as a seperate page into the list
90:     result.Add(System.Drawing.Image.FromStream(realStream))
    Next

    img.Dispose()
110: Return result

' On error the function returns Nothing rather than the pages read so far.
L0:
130: Call subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "mTIFF.SplitMultiTIFF")
End Function

End Module
