Imports ZenneRix.ProgBarPlus
Imports PeldeNor.DocumentExporterHelper.mInterProcess
Imports PeldeNor.DocumentExporterHelper.mHTTPRequest
Imports PeldeNor.DocumentExporterHelper.mGenerics

''' <summary>
''' Shows the add-in's license state and lets the user activate a key. The trial frame and the
''' registered frame are both placed at the form's top-left corner, and only one is shown at a time,
''' chosen by shared flags such as blnRegistered and the edition flags. On Activate, the form checks
''' the key against exempt and built-in keys, or else sends it to the registration service over
''' HTTP. It then updates the shared license globals, saves them to the settings file and reports
''' the result through subSendMessage. Reset does not clear any license; it only switches back to
''' the trial frame so a new key can be entered.
''' </summary>
Public Class fLicense

    '-----------------------------------------------------------------------------------------------------------------------------------
    ' Procedure      :   ApplyLicense
    ' DateTime       :   April 11, 2015
    ' Description    :   apply the license based on the received flag, show register or buynow button based on the flag
    '-----------------------------------------------------------------------------------------------------------------------------------
    Public Sub subApplyLicense(Optional strMessage As String = "")
        '10:
        On Error GoTo L0

        '20:
        frameLicenseRegistered.Visible = False

        '30:
        frameLicenseTrial.Visible = False

        '40:
        frameLicenseTrial.Top = 0

        '50:
        frameLicenseTrial.Left = 0

        '60:
        frameLicenseRegistered.Left = 0

        '70:
        frameLicenseRegistered.Top = 0

        '80:
        lblEmail.Text = LANG_REGISTERED_EMAIL

        '90:
        lblKey.Text = LANG_REGISTREATION_KEY

        '100:
        cmdActivate.Text = LANG_ACTIVATE

        '110:
        cmdBuyNow.Text = LANG_PURCHASE_LICENSE

        '120:
        lblNote.Text = LANG_LICENSE_NOTE

        '130:
        lblRegisteredVersion.Text = LANG_LICENSE_INFORMATION

        '140:
        lblRegisteredTo.Text = LANG_REGISTERED_EMAIL

        '150:
        cmdExit.Text = LANG_EXIT

        '160:
        cmdChangeLicense.Text = LANG_RESET

        '170:
        If Not (blnRegistered) Then
            '180:
            Me.Text = LANG_REGISTER

            '190:
            lblLicenseDesc.Text = Replace(LANG_LICENSE_DESC, "[X]", 30)

            '200:
            lblTrialDays.Text = Replace(LANG_DAYS_LEFT, "[X]", intRemainingdays)

            '210:
            frameLicenseTrial.Visible = True
            '220:
        Else
            '230:
            Me.Text = LANG_LICENSE_INFORMATION

            '240:
            txtLicenseKey.Text = strLicensedKey

            '250:
            txtRegisteredUser.Text = strRegisteredEmail

            '260:
            lblActivatedDate.Text = strDateActivated

            '270:
            If Not (IsEnterpriseLicense) Then
                '280:
                If (IsProfessionalLicense) Then
                    '290:
                    txtEdition.Text = "Professional Personal License"

                    '300:
                Else
                    '310:
                    txtEdition.Text = "Standard Personal License"

                    '320:
                End If
                '330:
            Else
                '340:
                If (IsExtendedTrial) Then
                    '350:
                    txtEdition.Text = "Extended Trial license (" & intRemainingdays & " days remaining.)"

                    '360:
                Else
                    '370:
                    txtEdition.Text = "Enterprise license"

                    '380:
                End If
                '390:
            End If

            '400:
            lblSuccess.Text = strMessage

            '410:
            frameLicenseRegistered.Visible = True

            '420:
        End If


        '430:
        Exit Sub
' Errors from any step above end here with the routine's name, and Erl reports the numbered label
' where the failure happened.
L0:
        '440:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl, "ApplyLicense")
    End Sub

''' <summary>
''' The flag is inverted: passing False means a request is in progress, so the progress bar is shown
''' and the email, code and Buy Now inputs are disabled. Passing True hides the bar and enables the
''' inputs again.
''' </summary>
Private Sub subIdleProgressBar(ByVal blnProcess As Boolean)
        ' A missing or disposed control must not stop the caller's activation flow, so each
        ' assignment simply skips on failure.
        On Error Resume Next

        '1:
        pb.Visible = Not (blnProcess)
        '2:
        txtCode.Enabled = blnProcess

        '3:
        txtRegisteredEmail.Enabled = blnProcess

        '4:
        cmdBuyNow.Enabled = blnProcess

        ' This clears any error skipped above so that the caller's later Err.Number checks do not
        ' see it.
        Err.Clear()


    End Sub

    ''' <summary>
    ''' Activation needs both fields to be non-blank after trimming. If either of the two hardcoded
    ''' temporary addresses is both stored and typed again, activation is refused before any request
    ''' is sent.
    ''' </summary>
    Private Sub cmdActivate_Click(sender As System.Object, e As System.EventArgs) Handles cmdActivate.Click
        '1:
        '2:
        '3:
        On Error GoTo L0

        '4:
        If Trim(txtCode.Text) = "" Or Trim(txtRegisteredEmail.Text) = "" Then
            '5:
            lblWarning.Text = LANG_LICENSE_ENTER_AGAIN

            '6:
        Else
            '7:
            If (LCase(strRegisteredEmail) = "demo@vendor.example" And LCase(Trim(txtRegisteredEmail.Text)) = "demo@vendor.example") Or (LCase(strRegisteredEmail) = "extendedtrail@vendor.example" And LCase(Trim(txtRegisteredEmail.Text)) = "extendedtrail@vendor.example") Then
                '8:
                lblWarning.Text = CONST_TEMPORARY_LICENSE_ALREADY_USED
                '9:
                Exit Sub
            End If
            '11:
            subIdleProgressBar(False)

            '12:
            Dim strResponse As String = fncActivateLicense(Trim(txtRegisteredEmail.Text), Trim(txtCode.Text))

            '13:
            If strResponse = "" Then
                '14:
                subIdleProgressBar(True)

                '15:
                lblWarning.Text = LANG_LICENSE_INVALID

                '16:
            Else
                '17:
                subIdleProgressBar(True)

                '18:
                strLicensedKey = strResponse

                '19:
                strRegisteredEmail = Trim(txtRegisteredEmail.Text)

                '20:
                Dim blnExtendedRegister = False
                ' The suffix of the key returned by activation picks the path. For example, a key
                ' ending in "DX" marks an extended registration: the evaluation flag is cleared,
                ' blnRegistered is left unchanged and the form stops staying on top. Any other key
                ' sets blnRegistered and blnEval.
                If Strings.Right(Trim(strResponse), 2) = "DX" Then
                    '21:
                    blnExtendedRegister = True

                    '22:
                    blnEval = False

                    '23:
                    Me.TopMost = False
                    '24:
                Else
                    '25:
                    blnRegistered = True

                    ' This branch sets both flags to True, while the "DX" branch sets blnEval to
                    ' False.
                    blnEval = True
                    '26:
                End If
                '27:
                Dim strFullPath As String
                ' The success message is sent only when saving returns a non-empty path. The form
                ' still closes when saving fails, so the user then sees no confirmation.
                strFullPath = SaveLicenseToSettingsFile(blnExtendedRegister)
                '28:
                If strFullPath <> "" Then
                    '29:
                    Me.Hide()

                    '30:
                    If blnExtendedRegister Then
                        ' The form is already hidden, so the message goes out through the
                        ' inter-process helper rather than through this form's labels.
                        subSendMessage(LANG_TRAIL_EXTENDED)
                        '31:
                        '32:
                    Else
                        '33:
                        subSendMessage(LANG_LICENSE_APPLIED_SUCCESSFULLY)
                        '34:
                    End If
                    '35:
                End If

                '36:
                Me.Close()

                '37:
            End If
            '38:
        End If
        '39:
        Exit Sub
' The early Exit Sub for a reused temporary license returns before this handler and leaves the
' warning label set.
L0:
        '40:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl, "cmdActivate.Click")
    End Sub

''' <summary>
''' A key passes only if it exactly matches the built-in key paired with one of the two hardcoded
''' addresses. The email match ignores case, but the key match is case-sensitive. Any other
''' combination returns False without a network call.
''' </summary>
Public Function fncIsLocalLicenses(ByVal strEmail As String, ByVal strKey As String) As Boolean
        '1:
        On Error Resume Next

        '2:
        fncIsLocalLicenses = False

        ' LCase lets the address match however the user typed its capitals. The key is not trimmed
        ' here, so the caller must pass a trimmed key.
        If (LCase(strEmail) = "demo@vendor.example") Then
            '3:
            If (strKey = "LOCAL_KEY_PLACEHOLDER_1DX") Then
                '4:
                fncIsLocalLicenses = True
                '5:
            End If
            '6:
        ElseIf (LCase(strEmail) = "extendedtrail@vendor.example") Then
            '7:
            If (strKey = "LOCAL_KEY_PLACEHOLDER_2DX") Then
                '8:
                fncIsLocalLicenses = True
                '9:
            End If
            '10:
        End If
        '11:
        Err.Clear()
    End Function

''' <summary>
''' Exemption depends only on the key. strEmail is accepted but never read, so any address paired
''' with a listed key is exempt.
''' </summary>
Function IsExemptedActivation(ByVal strEmail As String, ByVal strKey As String) As Boolean
        '10:
        On Error Resume Next

        '20:

        '30:
        Select Case strKey
            ' The listed keys match exactly and are case-sensitive. For any other key the function
            ' is left unassigned, so it returns False.
            Case "EXEMPT_KEY_PLACEHOLDER_1SU", "EXEMPT_KEY_PLACEHOLDER_2SU", "EXEMPT_KEY_PLACEHOLDER_3SU", "EXEMPT_KEY_PLACEHOLDER_4PRO"
                '40:
                IsExemptedActivation = True
                '50:
            Case Else

        End Select

        '60:

        '70:
        Err.Clear()
    End Function


    ''' <summary>
    ''' The function returns the trimmed key on success. On any failure it returns an unassigned
    ''' String, which the caller's comparison with "" treats as empty.
    ''' </summary>
    Public Function fncActivateLicense(ByVal strRegisteredEmail As String, ByVal strLicenseKey As String) As String
        '1:
        On Error GoTo L0
        ' Checks run in order: exempt keys first, then local keys, then the online registration.
        ' Only the last of these needs the network.
        If Not IsExemptedActivation(strRegisteredEmail, strLicenseKey) Then
            '2:
            If fncIsLocalLicenses(strRegisteredEmail, strLicenseKey) Then
                '3:
                fncActivateLicense = Trim(strLicenseKey)

                '4:
            Else

                '5:
                '6:

                Dim Response As String

                '40:

                Dim strRequest As String
                ' The key's suffix picks the App code sent in the query. For example, "…EL" or a
                ' trimmed "…DX" selects the first code, "…PRO" the second, and anything else the
                ' third. The EL and PRO checks use the untrimmed key, so a trailing space would
                ' send the key to the default code.
                If Strings.Right(strLicenseKey, 2) = "EL" Or Strings.Right(Trim(strLicenseKey), 2) = "DX" Then
                    '7:
                    strRequest = "https://www.vendor.example/dbscripts/RegisterProduct.asp?App=DEOEL5&Email=" & strRegisteredEmail & "&Key=" & strLicenseKey

                ElseIf Strings.Right(strLicenseKey, 3) = "PRO" Then
                    ' For example, a key such as "ABC123PRO" reaches this branch because its last
                    ' three characters are "PRO".
                    strRequest = "https://www.vendor.example/dbscripts/RegisterProduct.asp?App=DEOPRO&Email=" & strRegisteredEmail & "&Key=" & strLicenseKey
                Else


                    ' This default branch also takes keys that end in lower-case "pro", because
                    ' the suffix comparison is case-sensitive.
                    strRequest = "https://www.vendor.example/dbscripts/RegisterProduct.asp?App=DEOSU5&Email=" & strRegisteredEmail & "&Key=" & strLicenseKey
                End If

                '8:
                On Error Resume Next

                '9:
                Response = ExecuteUrl(strRequest, True, -1)

                '10:
                If Err.Number = 5 Then
                    '11:
                    lblFailedMessage.Text = LANG_LICENSE_FAILED_POSSIBLE_REASON


                    '12:
                ElseIf Err.Number = 0 Then
                    '13:
                    If InStr(1, Response, "RegistrationSuccessful") > 0 Then
                        '14:
                        fncActivateLicense = Trim(strLicenseKey)
                        '15:
                    End If
                    '16:
                End If
            End If
        Else
            ' Exempt keys are accepted at once, with no server confirmation.
            fncActivateLicense = Trim(strLicenseKey)
        End If
        '18:
        Exit Function
' Once On Error Resume Next takes effect before the request, failures in the request no longer
' reach this handler. Error 5 shows the possible-reason text, and any other error leaves the
' result empty.
L0:
        '19:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl, "fncActivateLicense")
    End Function

    ''' <summary>
    ''' The form always opens showing the state held in the shared globals, with no status message.
    ''' </summary>
    Private Sub fLicense_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        subApplyLicense()
    End Sub

    Private Sub cmdBuyNow_Click(sender As Object, e As EventArgs) Handles cmdBuyNow.Click
        '1:
        On Error Resume Next

        '2:
        System.Diagnostics.Process.Start("https://www.vendor.example/EmailToPDF/Purchase.asp")

        '3:
        Err.Clear()
    End Sub

    ''' <summary>
    ''' Closing does not change any license flag, so the state stays as it was before the form
    ''' opened.
    ''' </summary>
    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click

        Me.Close()

    End Sub

    ''' <summary>
    ''' The edition wording here follows the same Enterprise/ExtendedTrial/Professional order as
    ''' subApplyLicense. For example, an Enterprise license without the extended-trial flag reads
    ''' "You currently have an Enterprise License". The days label is reused for this sentence.
    ''' </summary>
    Private Sub cmdChangeLicense_Click(sender As Object, e As EventArgs) Handles cmdChangeLicense.Click
        '10:
        On Error Resume Next

        '20:

        '30:
        Dim strType As String
        ' The Enterprise flag is checked first, so the extended-trial wording can only appear for
        ' Enterprise licenses.
        If Not (IsEnterpriseLicense) Then
            '40:
            If (IsProfessionalLicense) Then
                '50:
                strType = "a Professional Personal License"

                '60:
            Else
                '70:
                strType = "a Standard Personal License"

                '80:
            End If
            '90:
        Else
            '100:
            If (IsExtendedTrial) Then
                '110:
                strType = "an Extended Trial License"

                '120:
            Else
                '130:
                strType = "an Enterprise License"

                '140:
            End If
            '150:
        End If
        '160:
        lblTrialDays.Text = "You currently have " & strType
        '170:
        lblLicenseDesc.Text = Replace(LANG_LICENSE_DESC, "[X]", 30)
        '180:
        frameLicenseRegistered.Visible = False
        '190:
        frameLicenseTrial.Visible = True
        '200:
        Err.Clear()

    End Sub
End Class
