' Lets the user edit the list of Outlook folders watched for automatic sticky-PDF embedding,
' working on a form-local list until Save. On load, subGetSettings sets the captions, fills
' objMonitoredFoldersStickyPDF from the global list's values and shows them in lvFolders. Picking
' a folder expands the settings frame with the folder's full path, confirming adds that path, and
' removing deletes the selected path. Save works out which folders are new, hands the local list
' to the global settings, writes them, may offer to process existing items in the new folders, and
' refreshes monitoring.
Option Explicit On

Imports PeldeNor.DocumentExporterHelper
Imports Outlook = Microsoft.Office.Interop.Outlook

Public Class fAutoStickyPDF
    ''' <summary>
    ''' Form-local list of monitored paths, each stored with the path as both key and value, so a
    ''' path read back from the list box can be used directly as the dictionary key.
    ''' </summary>
    Public objMonitoredFoldersStickyPDF As cSingleList
    ''' <summary>
    ''' Clears lvFolders and refills it from the dictionary values, skipping empty strings; if the
    ''' list is Nothing the list box keeps whatever it showed before.
    ''' </summary>
    Sub subPopulateFoldersListView()
        '10:
        On Error GoTo L0

        '20:
        If objMonitoredFoldersStickyPDF IsNot Nothing Then
            '30:
            lvFolders.Items.Clear()

            '40:
            If objMonitoredFoldersStickyPDF.dicList.Count > 0 Then
                '50:

                Dim objItem As String = ""
                ' Items appear in the order the dictionary enumerates them, which is the order of
                ' the strings the list box shows.
                For Each objItem In objMonitoredFoldersStickyPDF.dicList.Values
                    '80:
                    If objItem <> "" Then
                        '90:

                        '100:

                        '110:

                        '120:

                        '130:

                        '140:
                        lvFolders.Items.Add(objItem)
                        '150:
                    End If
                    '160:
                Next objItem
                '170:
            End If
            '180:
        End If

        '190:
        Exit Sub
L0:
        '200:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl, "subPopulateFoldersListView")
    End Sub

    ''' <summary>
    ''' Sets the localized captions, then builds a new cSingleList from the global values joined by
    ''' vbNewLine and split back on vbNewLine. The form therefore never holds the global object
    ''' while editing, and Cancel leaves the global list untouched.
    ''' </summary>
    Sub subGetSettings()

        '10:
        On Error GoTo L0

        '20:
        Me.Text = LANG_AUTOMATIC_EMBED

        '30:
        FrameNewFolder.Text = LANG_SPECIFY_FOLDER_FOR_AUTO_EMBED

        '40:

        '50:

        '60:

        '70:
        cmdPickFolder.Text = LANG_SELECT_FOLDER

        '80:
        cmdSave.Text = LANG_SAVE

        '90:
        cmdCancel.Text = LANG_CANCEL

        '100:
        frameNew.Text = LANG_EXPORT_SETTINGS


        '110:
        lblSelectedFolderMailbox.Text = LANG_SELECTED_FOLDER_MAILBOX

        '120:
        lblConfirm.Text = LANG_CONFIRM_TO_ADD_FOLDER

        '130:
        cmdAddFolder.Text = LANG_CONFIRM_AND_ADD

        '140:
        frameFolders.Text = LANG_lblMonitoredFoldersList

        '150:
        objMonitoredFoldersStickyPDF = New cSingleList
        '160:
        If objGlobalSettings IsNot Nothing Then

            '170:
            If objGlobalSettings.objMonitoredFoldersStickyPDF IsNot Nothing Then

                '180:
                objMonitoredFoldersStickyPDF.FromString(objGlobalSettings.objMonitoredFoldersStickyPDF.ToStringValues(vbNewLine), vbNewLine)

                '190:
            End If
            '200:
        End If
        '210:
        subPopulateFoldersListView()

        '220:
        Exit Sub

L0:
        '230:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl, "subGetSettings")
    End Sub

    ''' <summary>
    ''' Adds the typed or picked path unless it is empty or already present in the general
    ''' objMonitoredFolders list, in which case the warning text has [X] replaced by the path.
    ''' </summary>
    Private Sub cmdAddFolder_Click(sender As System.Object, e As System.EventArgs) Handles cmdAddFolder.Click
        '10:
        On Error GoTo L0

        '20:
        If txtSelectedFolder.Text = "" Then Exit Sub

        '50:
        Dim strSuggestedFolderDescription As String = txtSelectedFolder.Text

        '60:
        If objGlobalSettings.objMonitoredFolders.dicList.ContainsKey(strSuggestedFolderDescription) = True Then
            '70:
            lblWarning.Text = Replace(LANG_FOLDER_ALREADY_MONITORED, "[X]", strSuggestedFolderDescription)
            '80:
            Exit Sub
        End If

        '100:
        If objMonitoredFoldersStickyPDF.dicList.ContainsKey(strSuggestedFolderDescription) = True Then
            '110:
            objMonitoredFoldersStickyPDF.dicList.Remove(strSuggestedFolderDescription)
            '120:
        End If

        '130:
        objMonitoredFoldersStickyPDF.dicList.Add(strSuggestedFolderDescription, strSuggestedFolderDescription)

        '140:
        subPopulateFoldersListView()

        '150:
        subResize()

        '160:
        Exit Sub

L0:
        '170:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl, "frmAutoStickyPDF.cmdAddFolder.Click")
    End Sub
    ''' <summary>
    ''' Clears only the path text; callers set txtSelectedFolder.Tag themselves afterwards.
    ''' </summary>
    Private Sub ResetFields()
        '10:
        On Error Resume Next
        '20:
        txtSelectedFolder.Text = ""

        '30:
        Err.Clear()
    End Sub
    ''' <summary>
    ''' Stacks frameFolders 8 pixels below whichever top frame is in use and sizes the form to fit.
    ''' For example, FrameNewFolder.Top 10 and Height 50 give frameFolders.Top 68, and with
    ''' frameFolders.Height 200 the form height becomes 68 + 200 + 60 = 328.
    ''' </summary>
    Sub subResize(Optional ByVal blnShowSettings As Boolean = False)
        If Not blnShowSettings Then
            frameFolders.Left = FrameNewFolder.Left
            frameFolders.Top = FrameNewFolder.Top + FrameNewFolder.Height + 8
            frameNew.Visible = False
        Else
            frameNew.Visible = True
            frameFolders.Left = frameNew.Left
            frameFolders.Top = frameNew.Top + frameNew.Height + 8
        End If
        Me.Height = frameFolders.Top + frameFolders.Height + 60

    End Sub
    ''' <summary>
    ''' Returns the name, or the SMTP address when blnSMTP is True, of the first entry chosen in the
    ''' Redemption address book, but only for entries of type "EX". Any other type, a cancelled
    ''' dialog or any error leaves the result unset, which callers compare equal to "". On Error
    ''' Resume Next means a failed step does not stop the Redemption shutdown that follows.
    ''' </summary>
    Function PickExchangeMailboxUser(strMessage As String, Optional blnSMTP As Boolean = False) As String
        '10:
        On Error Resume Next
        '20:
        If funcStartRedemption() = False Then
            '30:
            subEnd()
            '40:
        End If
        '50:
        With objRedemption
            ' Declared without types, so the Redemption calls on these objects are late-bound.
            Dim objSession, objUser
            objSession = .AddressBook(, LANG_SELECT_A_MAILBOX, True, True, 1, "Add", "", "")

            '60:
            objUser = objSession.Item(1).AddressEntry


            '70:
            If Not objUser Is Nothing Then

                '80:
                If objUser.Type = "EX" Then
                    '90:
                    If blnSMTP = False Then
                        '100:
                        PickExchangeMailboxUser = objUser.Name
                        '110:
                    Else
                        '120:
                        PickExchangeMailboxUser = objUser.SmtpAddress
                        '130:
                    End If
                    '140:
                End If
                '150:
            End If
            '160:
            objSession = Nothing
            '170:
            objUser = Nothing
        End With
        '180:
        subShutdownRedemption()

        '190:
        Err.Clear()

    End Function
    ''' <summary>
    ''' A chosen mailbox fills the path box, tags it "mailbox" and expands the settings frame. An
    ''' empty result clears the field and collapses the layout.
    ''' </summary>
    Private Sub cmdPickMailbox_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        '10:
        On Error GoTo L0
        '60:
        Dim PickedMailbox As String = PickExchangeMailboxUser(LANG_SELECT_A_MAILBOX)

        '70:
        If PickedMailbox <> "" Then
            '80:
            ResetFields()

            '90:
            txtSelectedFolder.Text = PickedMailbox

            '100:
            txtSelectedFolder.Tag = "mailbox"

            '110:
            subResize(True)
            '120:
        Else
            '130:
            ResetFields()
            '140:
            txtSelectedFolder.Text = ""
            '150:
            txtSelectedFolder.Tag = ""
            '160:
            subResize(False)
            '170:
        End If
        '180:
        Exit Sub
L0:
        '190:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl, "ucFolderMonitoring.cmdPickMailbox.Click")
    End Sub
    ''' <summary>
    ''' A cancelled picker returns Nothing, which clears the selection and collapses the form. A
    ''' folder refused by the license check exits early, leaving the earlier selection and layout as
    ''' they were. An accepted folder shows its full path, is tagged "publicfolder" and expands the
    ''' settings frame.
    ''' </summary>
    Private Sub cmdPickFolder_Click(sender As System.Object, e As System.EventArgs) Handles cmdPickFolder.Click
        '10:
        On Error GoTo L0

        '20:
        Dim objFolder As Outlook.MAPIFolder = funcPickOutlookFolder(Me)

        '30:
        If objFolder Is Nothing Then
            '40:
            ResetFields()

            '50:
            txtSelectedFolder.Text = ""

            '60:
            txtSelectedFolder.Tag = ""

            '70:
            subResize(False)
            '80:
        Else

            '90:
            If Not mLicense.IsEnterpriseFeatureAllowed(objFolder, False) Then
                '100:
                '110:
                Exit Sub
            End If
            '130:
            ResetFields()

            '140:
            txtSelectedFolder.Text = funcGetFullFolderPath(objFolder, ounCurrNameSpace)

            '150:
            txtSelectedFolder.Tag = "publicfolder"

            '160:
            subResize(True)

            lblConfirm.Text = LANG_CONFIRM_TO_ADD_FOLDER
            cmdAddFolder.Text = LANG_CONFIRM_AND_ADD

            '170:

            '180:

            '190:
        End If

        '200:
        objFolder = Nothing

        '210:
        Exit Sub

L0:
        '220:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl, "ucFolderMonitoring.cmdPickFolder.Click")
    End Sub
    ''' <summary>
    ''' Error handling switches to Resume Next once the list has items. With nothing selected,
    ''' reading index -1 fails, strFolderPath keeps its default value, which compares equal to "",
    ''' and nothing is removed.
    ''' </summary>
    Private Sub cmdRemoveFolder_Click(sender As System.Object, e As System.EventArgs) Handles cmdRemoveFolder.Click
        '10:
        On Error GoTo L0

        '20:
        If lvFolders.Items.Count > 0 Then
            '30:
            On Error Resume Next
            '40:
            Dim strFolderPath As String = lvFolders.Items.Item(lvFolders.SelectedIndex)
            ' The list box text is removed from the dictionary as a key, which matches because
            ' each entry's key and value are the same path.
            If strFolderPath <> "" Then
                '50:
                lvFolders.Items.RemoveAt(lvFolders.SelectedIndex)
                '60:
                objMonitoredFoldersStickyPDF.dicList.Remove(strFolderPath)

            End If
            '70:

            '80:
        End If
        '90:
        Exit Sub


L0:
        '100:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl, "ucFolderMonitoring.cmdRemoveFolder.Click")
    End Sub

    ''' <summary>
    ''' Gathers the paths absent from the global list before replacing it. For example, global {A,
    ''' B} and local {B, C} give new {C}, and the global list becomes the local object {B, C}
    ''' itself; the field is then set to Nothing, so the form stops referring to that object.
    ''' </summary>
    Private Sub cmdSave_Click(sender As System.Object, e As System.EventArgs) Handles cmdSave.Click
        '10:
        On Error GoTo L0

        Dim objItem As String

        Dim objNewFolderListStickyPDF As New cSingleList

        '20:
        For Each objItem In objMonitoredFoldersStickyPDF.dicList.Values
            '40:
            If objGlobalSettings.objMonitoredFoldersStickyPDF.dicList.ContainsKey(objItem) = False Then
                '50:
                objNewFolderListStickyPDF.dicList.Add(objItem, objItem)
                '60:
            End If
            '70:
        Next objItem
        '80:
        objGlobalSettings.objMonitoredFoldersStickyPDF = objMonitoredFoldersStickyPDF

        '90:
        objGlobalSettings.WriteSettings()
        '100:
        Me.Hide()
        '110:
        If objNewFolderListStickyPDF.dicList.Count > 0 Then
            ' Only the newly added folders are passed on, so folders that were already monitored
            ' are not offered for reprocessing.
            Dim frmPrompt As New fProcessAllItems
            '120:
            frmPrompt.objNewFolderListStickyPDF = objNewFolderListStickyPDF
            ' The prompt is shown as a modal dialog only when PromptToProcessStickyPDF returns
            ' True; otherwise the form is dropped unshown.
            frmPrompt.blnStickyPDF = True
            '130:
            If frmPrompt.PromptToProcessStickyPDF = True Then
                '140:
                frmPrompt.ShowDialog()
                '150:
            Else
                '160:
                frmPrompt = Nothing
                '170:
            End If
            '180:
        End If
        '190:
        blnStopProcessing = False
        '200:
        RefreshMonitorMailFoldersStickyPDF()

        '210:
        objMonitoredFoldersStickyPDF = Nothing

        '220:
        Me.Close()

        '230:
        Exit Sub

L0:
        '240:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl, "frmAutoStickyPDF.cmdSave.Click")
    End Sub

    ''' <summary>
    ''' Loads the captions and the local list, opens with the settings frame hidden and the compact
    ''' layout, and clears blnStopProcessing.
    ''' </summary>
    Private Sub fAutoStickyPDF_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '10:
        On Error GoTo L0

        '20:
        subGetSettings()

        '30:
        frameNew.Visible = False

        '40:
        subResize(False)

        '50:
        blnStopProcessing = False

        '60:
        Exit Sub
L0:
        '70:
        subGlobalErrorHandler(Err.Description, Err.Number, Erl, "frmAutoStickyPDF.Form_Load")
    End Sub

    ''' <summary>
    ''' Closes without writing settings; edits made only to the form-local list are discarded.
    ''' </summary>
    Private Sub cmdCancel_Click(sender As System.Object, e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub
End Class
