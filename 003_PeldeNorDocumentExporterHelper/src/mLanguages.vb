Imports PeldeNor.DocumentExporterHelper.mGenericLang

''' <summary>
''' One Public String per caption or message, shared across the add-in. A String field is Nothing
''' until assigned, so anything that reads one of these before the first LoadLanguages call gets
''' Nothing, not text.
''' </summary>
Public Module mLanguages

    ''' <summary>
    ''' LoadLanguages fills each field with a key spelled exactly like the field name, including
    ''' case and spellings as they stand, such as LANG_EXCLUDE_ATTACHMNETS_OUTPUT_AUTO or
    ''' LANG_lblnspectorWindow. Renaming a field means changing its key string in LoadLanguages and
    ''' the entry in the phrase data at the same time. Adding a field also needs a matching
    ''' assignment there, or the field stays Nothing.
    ''' </summary>
    Public LANG_OUTLOOK_FOLDER As String
    ''' <summary>
    ''' Assigned second in LoadLanguages, right after LANG_OUTLOOK_FOLDER. It takes the new language
    ''' as soon as subReadPhrases and that one lookup succeed. If subReadPhrases itself raises an
    ''' error, the handler runs before any assignment, and this field keeps its earlier text.
    ''' </summary>
    Public LANG_EXPORT_SETTINGS As String
    ''' <summary>
    ''' The field is Public and not ReadOnly, so any code in the project can overwrite it between
    ''' loads. The next LoadLanguages call that reaches this field's assignment replaces whatever
    ''' was written there.
    ''' </summary>
    Public LANG_SELECTED_FOLDER_MAILBOX As String
    Public LANG_DESTINATION_FOLDER As String
    ''' <summary>
    ''' LANG_OVERWRITE_EXISTING_DOC and LANG_OVERWRITE_CONFIRMATION look alike but are separate keys
    ''' with separate lookups. Changing the phrase entry for one has no effect on the other.
    ''' </summary>
    Public LANG_OVERWRITE_EXISTING_DOC As String
    ''' <summary>
    ''' LANG_FIRST_PART_NAME, LANG_SECOND_PART_NAME and LANG_THIRD_PART_NAME are not declared or
    ''' loaded next to each other. A load that stops between them can leave the three in different
    ''' languages.
    ''' </summary>
    Public LANG_FIRST_PART_NAME As String
    Public LANG_SEPARATOR As String
    Public LANG_SECOND_PART_NAME As String
    Public LANG_DOCUMENT_NAME As String
    Public LANG_MAINTAIN_SINGLE_PDF_FILE As String
    Public LANG_SPECIFY_NAME_FOR_SINGLE_PDF As String
    Public LANG_USE_FOLDER_NAME As String
    ''' <summary>
    ''' LANG_CONFIRM_TO_ADD_FOLDER, LANG_CONFIRM_AND_ADD and LANG_CONFIRM are three keys read by
    ''' three lookups. The phrase data needs an entry for each, and editing one entry leaves the
    ''' other two unchanged.
    ''' </summary>
    Public LANG_CONFIRM_TO_ADD_FOLDER As String
    ''' <summary>
    ''' LANG_AUTOMATIC_EXPORT and LANG_AUTO_EXPORT_PDF are distinct keys, as are
    ''' LANG_AUTOMATIC_EMBED and LANG_AUTO_EMBED_PDF. Each pair is read far apart in LoadLanguages,
    ''' so each member can end up in its own language after a partial load.
    ''' </summary>
    Public LANG_AUTOMATIC_EXPORT As String
    Public LANG_DOCUMENT_FORMAT As String
    Public LANG_AUTOMATIC_EMBED As String
    Public LANG_SPECIFY_FOLDER_FOR_AUTO_EMBED As String
    ''' <summary>
    ''' LANG_BATCH_EXPORT is read early and LANG_BATCH_INFO_STICKY several lookups later. An error
    ''' between the two leaves this field in the new language and the other in the old one.
    ''' </summary>
    Public LANG_BATCH_EXPORT As String
    Public LANG_SPECIFY_FOLDER_TO_SAVE_DOCS As String
    Public LANG_NAMING_SCHEME As String
    Public LANG_GENERIC_NAME As String
    Public LANG_USE_OUTLOOK_METADATA As String
    Public LANG_THIRD_PART_NAME As String
    Public LANG_BATCH_INFO_STICKY As String
    Public LANG_PROCESS_CONTINUE As String
    ''' <summary>
    ''' LANG_NEW_FOLDERS_FOR_AUTO_DOC and LANG_NEW_FOLDERS_FOR_AUTO_DOC2, declared two fields below,
    ''' are separate phrase entries. Filling one does not fill the other.
    ''' </summary>
    Public LANG_NEW_FOLDERS_FOR_AUTO_DOC As String
    Public LANG_PROCESS_ITEMS_IN_FOLDER As String
    ''' <summary>
    ''' The trailing 2 is part of the key string. The phrase data must contain an entry spelled
    ''' exactly this way. If this lookup raises an error, the run ends here and every field after it
    ''' keeps its previous value.
    ''' </summary>
    Public LANG_NEW_FOLDERS_FOR_AUTO_DOC2 As String
    ''' <summary>
    ''' LANG_ATTACHMENTS_TO_PDF and LANG_EXPORT_ATTACHMENTS_TO_PDF are loaded from different keys.
    ''' The shorter name is not a shared prefix that feeds the longer one.
    ''' </summary>
    Public LANG_ATTACHMENTS_TO_PDF As String
    Public LANG_FILE_NAMING As String
    Public LANG_AUTOMATION As String
    Public LANG_OTHERS As String
    Public LANG_EXPORT_ATTACHMENTS_TO_PDF As String
    Public LANG_OUTPUT_SETTINGS As String
    ''' <summary>
    ''' LANG_EMBED_PDF, LANG_EMBED_PDF_INFO, LANG_EMBED_PDF_VERSION_EMAIL and LANG_EMBED_PDF_VERSION
    ''' are four independent keys. LANG_EMBED_PDF_VERSION is read much later than the other three.
    ''' </summary>
    Public LANG_EMBED_PDF As String
    Public LANG_OUTPUT_INDIVIDUAL_PDF As String
    Public LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF As String
    Public LANG_MERGE_ALL_EMAIL_PDF As String
    Public LANG_PUT_EMAIL_AT_THE_END_PDF As String
    Public LANG_OUTPUT_TO_SUBFOLDER As String
    ''' <summary>
    ''' LANG_EXCLUDE_ATTACHMENTS_WHEN_FORWARDING is spelled correctly, while the similar
    ''' LANG_EXCLUDE_ATTACHMNETS_OUTPUT_AUTO is not. Match each key to its own field exactly rather
    ''' than to the pattern of its neighbours.
    ''' </summary>
    Public LANG_EXCLUDE_ATTACHMENTS_WHEN_FORWARDING As String
    Public LANG_IGNORE_STYLES As String
    Public LANG_EXTENSIONS_ALLOWED As String
    Public LANG_EMBED_PDF_VERSION_EMAIL As String
    Public LANG_EMBED_PDF_INFO As String
    ''' <summary>
    ''' LANG_CONVERT_SEPARATE_PDF_EMBED, LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED and
    ''' LANG_CONVERT_MERGED_ALL_PDF_EMBED are read one after another. An error on the second leaves
    ''' the first in the new language and the last two unchanged.
    ''' </summary>
    Public LANG_CONVERT_SEPARATE_PDF_EMBED As String
    Public LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED As String
    Public LANG_CONVERT_MERGED_ALL_PDF_EMBED As String
    Public LANG_FLAG_EMAIL As String
    ''' <summary>
    ''' LANG_COMPLETED and LANG_MARKED are separate lookups read back to back. An error between them
    ''' can show one new-language label next to one old-language label.
    ''' </summary>
    Public LANG_COMPLETED As String
    Public LANG_MARKED As String
    Public LANG_MAIL As String
    Public LANG_APPOINTMENT As String
    Public LANG_TASK As String
    Public LANG_DATE_FORMAT_TO_USE As String
    Public LANG_FLAG_AUTO_PROCESSED_ITEMS_AS As String
    Public LANG_DISABLE_TOOLBARS_IN As String
    Public LANG_PDF_OPTIMIZATION As String
    ''' <summary>
    ''' The four optimization fields, LANG_OPTIMIZE_QUALITY, LANG_OPTIMIZE_PUBLISHING,
    ''' LANG_LARGER_FILE_SIZE and LANG_SMALLER_FILE_SIZE, are read in this order. A stop partway
    ''' splits them between two languages in the same way.
    ''' </summary>
    Public LANG_OPTIMIZE_QUALITY As String
    Public LANG_OPTIMIZE_PUBLISHING As String
    Public LANG_LARGER_FILE_SIZE As String
    Public LANG_SMALLER_FILE_SIZE As String
    Public LANG_WHEN_APPENDING_TO_EXISTING_PDF As String
    Public LANG_OUTPUT_EXISTING_PDF As String
    Public LANG_OUTPUT_NEW_FILE As String
    Public LANG_ATTACHMENTS_OUTPUT As String
    Public LANG_OUTPUT_ATTACHMENTS_TO_SUBFOLDER As String
    Public LANG_INLINE_IMAGES As String
    Public LANG_EXCLUDE_HIDDEN_ATTACHMENTS As String
    Public LANG_EXCLUDE_ATTACHMNETS_OUTPUT_AUTO As String
    ''' <summary>
    ''' Worked case: if the LANG_PAGE_SETUP lookup raises an error, every field from
    ''' LANG_OUTLOOK_FOLDER through LANG_EXCLUDE_ATTACHMNETS_OUTPUT_AUTO already holds the new
    ''' language. This field and every one after it, down to LANG_MAILBOX, keep their earlier
    ''' values. Erl() reports the label of this assignment.
    ''' </summary>
    Public LANG_PAGE_SETUP As String
    Public LANG_PAPER_SIZE As String
    Public LANG_ORIENTATION As String
    Public LANG_CONFIRM As String
    Public LANG_LIMIT_REACHED As String
    ''' <summary>
    ''' EMBEDED is spelled this way in both the field name and its key string. Correcting the
    ''' spelling on only one side breaks the lookup.
    ''' </summary>
    Public LANG_PDF_VERSION_EMBEDED_SUCCESS As String
    Public LANG_DOCUMENT_GENERATED_SUCCESS As String
    ''' <summary>
    ''' LANG_PLEASE_WAIT_EMBEDDING, LANG_PLEASE_WAIT_REQUEST_PROCESSING, LANG_PLEASE_WAIT_MERGING,
    ''' LANG_PLEASE_WAIT_PROCESSING and LANG_PLEASE_WAIT are five separate keys. The last two are
    ''' read far later than the first three.
    ''' </summary>
    Public LANG_PLEASE_WAIT_EMBEDDING As String
    Public LANG_PLEASE_WAIT_REQUEST_PROCESSING As String
    Public LANG_PLEASE_WAIT_MERGING As String
    ''' <summary>
    ''' LANG_PDF_GENERATED_SUCCESSFULLY_AT and LANG_DOCUMENT_GENERATED_SUCCESS, declared four fields
    ''' above, are loaded from different entries. A phrase placed under one key never reaches the
    ''' other field.
    ''' </summary>
    Public LANG_PDF_GENERATED_SUCCESSFULLY_AT As String
    Public LANG_CLICK_UPDATE_INFO As String
    Public LANG_UPDATE_CHANGES As String
    Public LANG_CHOOSE_VALID_FOLDER As String
    Public LANG_ENTER_A_FILE_NAME As String
    ''' <summary>
    ''' ATLEAST is written as one word in both the field and its key. Keep the two identical when
    ''' editing.
    ''' </summary>
    Public LANG_CHOOSE_ATLEAST_ONE_NAMING_SCHEME As String
    Public LANG_CHOOSE_FOLDER_TO_STORE As String
    Public LANG_INPUT_GENERIC_NAME_INFO As String
    Public LANG_CHOOSE_OPTION_TO_CONTINUE As String
    Public LANG_SUCCESS_PROCESS As String
    Public LANG_APPEND_TO_EXISTING_PDF As String
    Public LANG_EMBED_PDF_VERSION As String
    ''' <summary>
    ''' LANG_EXPORT_AS_PDF and LANG_EXPORT_AS are two keys, and so are LANG_FORWARD_AS_PDF and
    ''' LANG_FORWARD_AS. The shorter key is a separate entry, not text derived from the longer one.
    ''' </summary>
    Public LANG_EXPORT_AS_PDF As String
    Public LANG_FORWARD_AS_PDF As String
    Public LANG_EXPORT_AS As String
    Public LANG_FORWARD_AS As String
    Public LANG_NAME As String
    Public LANG_PREFIX As String
    Public LANG_SUFFIX As String
    Public LANG_EXCLUDE_ZIP As String
    Public LANG_EXCLUDE_MSG As String
    Public LANG_EXCLUDE_EML As String
    Public LANG_PORTRAIT As String
    Public LANG_LANDSCAPE As String
    ''' <summary>
    ''' LANG_EXPORT_TO_FILE through LANG_AUTO_EMBED_PDF are read as an unbroken run of labelled
    ''' lookups. An Erl() value inside this run points directly at the failing assignment.
    ''' </summary>
    Public LANG_EXPORT_TO_FILE As String
    Public LANG_MERGE_TO_SINGLE As String
    Public LANG_ATTACH_AND_FORWARD As String
    Public LANG_APPEND_EMBED_PDF As String
    Public LANG_APPEND_ITEMS_TO_PDF As String
    Public LANG_EMBED_ATTACHMENTS_TO_ITEMS As String
    Public LANG_AUTO_EXPORT_PDF As String
    Public LANG_AUTO_EMBED_PDF As String
    ''' <summary>
    ''' LANG_PURCHASE_NOW and LANG_PURCHASE_LICENSE, declared much lower, are independent keys read
    ''' at different points in the load.
    ''' </summary>
    Public LANG_PURCHASE_NOW As String
    Public LANG_PROCESS As String
    Public LANG_OVERWRITE_CONFIRMATION As String
    Public LANG_ADD As String
    Public LANG_SELECT_A_MAILBOX As String
    ''' <summary>
    ''' LANG_NONE has the last label before the first unlabelled group. An Erl() value naming this
    ''' assignment therefore does not show that this lookup failed: it may have succeeded, with one
    ''' of the following seven lookups raising the error.
    ''' </summary>
    Public LANG_NONE As String
    ''' <summary>
    ''' The CONST_ fields are loaded from the same phrase set as the LANG_ fields. Despite the
    ''' prefix, they change with the chosen language and are not fixed values.
    ''' </summary>
    Public CONST_INVALID_FOLDER As String
    ''' <summary>
    ''' CONST_DIALOG_SELECT_MAILBOX, LANG_SELECT_A_MAILBOX, LANG_lblSelectedMailbox and LANG_MAILBOX
    ''' are four separate keys. They are read at four different points, so after a partial load they
    ''' need not share a language.
    ''' </summary>
    Public CONST_DIALOG_SELECT_MAILBOX As String
    Public CONST_OUTLOOK2003_NEEDED As String
    Public CONST_ERROR_RUNNING_EXE As String
    Public CONST_VIEW_REPORT As String
    Public CONST_HIDE_REPORT As String
    ''' <summary>
    ''' CONST_EXCEPTION_DESCRIPTION is read in the first unlabelled group, and
    ''' CONST_EXCEPTION_DESCRIPTION_2 only in the second. Any failure between the two groups leaves
    ''' the first in the new language and the second in the old one.
    ''' </summary>
    Public CONST_EXCEPTION_DESCRIPTION As String
    ''' <summary>
    ''' Fields named after controls, such as this one and LANG_lblExplorerWindow, keep their mixed
    ''' case inside the key string. Changing the case of either the field or the key alone breaks
    ''' the match.
    ''' </summary>
    Public LANG_gbUIPlacementDesc As String
    Public LANG_lblExplorerWindow As String
    ''' <summary>
    ''' LANG_FIRST_PLACEMENT and LANG_LAST_PLACEMENT are read back to back between the two Explorer
    ''' and Inspector groups. A stop on LANG_LAST_PLACEMENT leaves only the first of the pair
    ''' updated.
    ''' </summary>
    Public LANG_FIRST_PLACEMENT As String
    Public LANG_LAST_PLACEMENT As String
    Public LANG_chkDedicatedRibbonTabExplorer As String
    Public LANG_lblnspectorWindow As String
    Public LANG_chkDedicatedRibbonTabInspector As String
    Public LANG_lblRibbonRestartRequired As String
    Public LANG_CHOOSE As String
    Public LANG_SAVE As String
    Public LANG_GENERAL As String
    Public LANG_USER_INTERFACE As String
    Public LANG_optNothing As String
    Public LANG_PROCEED As String
    Public LANG_WHAT_DO_YOU_WANT_TO_DO As String
    Public LANG_SELECT_FOLDER As String
    Public LANG_lblSelectedMailbox As String
    Public LANG_CONFIRM_AND_ADD As String
    Public LANG_lblMonitoredFoldersList As String
    ''' <summary>
    ''' LANG_EXIT is read in the labelled middle run, while CONST_EXIT is read near the end in an
    ''' unlabelled pair. An error anywhere between them can leave the two exit texts in different
    ''' languages.
    ''' </summary>
    Public LANG_REMOVE As String
    Public LANG_EXIT As String
    Public LANG_AUTO_UPGRADE As String
    Public LANG_LOAD As String
    Public LANG_CLEAR As String
    Public LANG_HELP As String
    Public LANG_HELP_TOPICS As String
    Public LANG_LICENSE_INFORMATION As String
    Public LANG_VIDEO_TOUR As String
    Public LANG_HOME_PAGE As String
    Public LANG_CHECK_UPDATES As String
    Public LANG_ABOUT As String
    ''' <summary>
    ''' TRAIL is the spelling used by both the field and its key. The lookup depends on the two
    ''' matching character for character.
    ''' </summary>
    Public LANG_TRAIL_EXTENDED As String
    Public LANG_LICENSE_APPLIED_SUCCESSFULLY As String
    Public LANG_FOLDER As String
    Public LANG_ACTIVE As String
    Public LANG_FOLDER_ALREADY_MONITORED As String
    ''' <summary>
    ''' The license fields LANG_LICENSE_DESC, LANG_LICENSE_NOTE, LANG_LICENSE_ENTER_AGAIN,
    ''' LANG_LICENSE_INVALID and LANG_LICENSE_FAILED_POSSIBLE_REASON are read in declaration order.
    ''' A stop on one leaves the earlier ones updated and the rest unchanged.
    ''' </summary>
    Public LANG_LICENSE_DESC As String
    Public LANG_DAYS_LEFT As String
    Public LANG_REGISTER As String
    Public LANG_REGISTERED_EMAIL As String
    ''' <summary>
    ''' REGISTREATION is the spelling in both the field and its key. Renaming must change both
    ''' together.
    ''' </summary>
    Public LANG_REGISTREATION_KEY As String
    Public LANG_ACTIVATE As String
    Public LANG_PURCHASE_LICENSE As String
    Public LANG_LICENSE_NOTE As String
    Public LANG_LICENSE_ENTER_AGAIN As String
    Public LANG_LICENSE_INVALID As String
    Public LANG_LICENSE_FAILED_POSSIBLE_REASON As String
    ''' <summary>
    ''' This text is loaded from the set chosen by LangIndex, so it appears in whichever language
    ''' was last loaded, not in a fixed language.
    ''' </summary>
    Public LANG_CHOOSE_A_LANGUAGE As String
    Public CONST_EXCEPTION_DESCRIPTION_2 As String
    Public CONST_EXCEPTION_LEARN As String
    Public CONST_SEND_DIRECTLY As String
    Public CONST_OPEN_EMAIL As String
    ''' <summary>
    ''' The five unlabelled lookups from CONST_EXCEPTION_DESCRIPTION_2 to this field share one Erl()
    ''' value. An error report cannot say which of the five raised the error.
    ''' </summary>
    Public CONST_TEMPORARY_LICENSE_ALREADY_USED As String
    ''' <summary>
    ''' LNGUNREG and LNGTRIALENDED use neither prefix, but they are looked up by their own names in
    ''' the same way.
    ''' </summary>
    Public LNGUNREG As String
    ''' <summary>
    ''' LNGTRIALENDED has the last label before CONST_ATTENDTION_NEEDED and CONST_EXIT. An Erl()
    ''' value naming this assignment can come from any of those three lookups.
    ''' </summary>
    Public LNGTRIALENDED As String
    ''' <summary>
    ''' ATTENDTION is spelled the same way in the field and its key string. Keep them identical when
    ''' editing either one.
    ''' </summary>
    Public CONST_ATTENDTION_NEEDED As String
    ''' <summary>
    ''' CONST_EXIT and LANG_EXIT are unrelated keys. Loading one never fills the other, and the
    ''' phrase data needs both.
    ''' </summary>
    Public CONST_EXIT As String
    Public LANG_RESET As String
    Public LANG_BROWSE As String
    ''' <summary>
    ''' LANG_PLEASE_WAIT_PROCESSING and LANG_PLEASE_WAIT, four fields below, are read well after the
    ''' other please-wait fields. A failure in between splits the family across languages.
    ''' </summary>
    Public LANG_PLEASE_WAIT_PROCESSING As String
    Public LANG_RETRIEVE As String
    Public LANG_CONTINUE As String
    Public LANG_CANCEL As String
    Public LANG_PLEASE_WAIT As String
    Public LANG_DESCRIPTION As String
    Public LANG_CREATE As String
    Public LANG_TITLE As String
    Public LANG_OPTIONAL As String
    ''' <summary>
    ''' LANG_OK, LANG_CANCEL and LANG_CONTINUE are read in the final labelled run. Any error earlier
    ''' in the load leaves all three on their previous values.
    ''' </summary>
    Public LANG_OK As String
    Public LANG_FrameNewFolder As String
    ''' <summary>
    ''' LANG_MAILBOX is read last. It holds the newly chosen language only if subReadPhrases and
    ''' every earlier lookup completed without raising an error.
    ''' </summary>
    Public LANG_MAILBOX As String

    ''' <summary>
    ''' Reads phrase set LangIndex, then copies each phrase into its field in declaration order.
    ''' LangIndex is 1 when the caller passes nothing. subReadPhrases runs inside the error handler,
    ''' so if reading the set fails, the error is reported and no field changes. The first lookup
    ''' that raises an error ends the run. Fields assigned before it hold the new language, and the
    ''' rest keep their previous values, or Nothing on the first call, so captions can come out in
    ''' mixed languages. There is no retry and no fallback language. Calling this again overwrites
    ''' the fields it reaches, but text already copied into controls does not change with them.
    ''' </summary>
    Public Sub LoadLanguages(Optional ByVal LangIndex As Integer = 1)
10:     On Error GoTo ErrorHandler

20:     subReadPhrases(LangIndex)

30:     LANG_OUTLOOK_FOLDER = objPhrases("LANG_OUTLOOK_FOLDER").LangPhrase
40:     LANG_EXPORT_SETTINGS = objPhrases("LANG_EXPORT_SETTINGS").LangPhrase
50:     LANG_SELECTED_FOLDER_MAILBOX = objPhrases("LANG_SELECTED_FOLDER_MAILBOX").LangPhrase
60:     LANG_DESTINATION_FOLDER = objPhrases("LANG_DESTINATION_FOLDER").LangPhrase
70:     LANG_OVERWRITE_EXISTING_DOC = objPhrases("LANG_OVERWRITE_EXISTING_DOC").LangPhrase
80:     LANG_FIRST_PART_NAME = objPhrases("LANG_FIRST_PART_NAME").LangPhrase
90:     LANG_SEPARATOR = objPhrases("LANG_SEPARATOR").LangPhrase
100:    LANG_SECOND_PART_NAME = objPhrases("LANG_SECOND_PART_NAME").LangPhrase
110:    LANG_DOCUMENT_NAME = objPhrases("LANG_DOCUMENT_NAME").LangPhrase
120:    LANG_MAINTAIN_SINGLE_PDF_FILE = objPhrases("LANG_MAINTAIN_SINGLE_PDF_FILE").LangPhrase
130:    LANG_SPECIFY_NAME_FOR_SINGLE_PDF = objPhrases("LANG_SPECIFY_NAME_FOR_SINGLE_PDF").LangPhrase
140:    LANG_USE_FOLDER_NAME = objPhrases("LANG_USE_FOLDER_NAME").LangPhrase
150:    LANG_CONFIRM_TO_ADD_FOLDER = objPhrases("LANG_CONFIRM_TO_ADD_FOLDER").LangPhrase
160:    LANG_AUTOMATIC_EXPORT = objPhrases("LANG_AUTOMATIC_EXPORT").LangPhrase
170:    LANG_DOCUMENT_FORMAT = objPhrases("LANG_DOCUMENT_FORMAT").LangPhrase
180:    LANG_AUTOMATIC_EMBED = objPhrases("LANG_AUTOMATIC_EMBED").LangPhrase
190:    LANG_SPECIFY_FOLDER_FOR_AUTO_EMBED = objPhrases("LANG_SPECIFY_FOLDER_FOR_AUTO_EMBED").LangPhrase
200:    LANG_BATCH_EXPORT = objPhrases("LANG_BATCH_EXPORT").LangPhrase
210:    LANG_SPECIFY_FOLDER_TO_SAVE_DOCS = objPhrases("LANG_SPECIFY_FOLDER_TO_SAVE_DOCS").LangPhrase
220:    LANG_NAMING_SCHEME = objPhrases("LANG_NAMING_SCHEME").LangPhrase
230:    LANG_GENERIC_NAME = objPhrases("LANG_GENERIC_NAME").LangPhrase
240:    LANG_USE_OUTLOOK_METADATA = objPhrases("LANG_USE_OUTLOOK_METADATA").LangPhrase
250:    LANG_THIRD_PART_NAME = objPhrases("LANG_THIRD_PART_NAME").LangPhrase
260:    LANG_BATCH_INFO_STICKY = objPhrases("LANG_BATCH_INFO_STICKY").LangPhrase
270:    LANG_PROCESS_CONTINUE = objPhrases("LANG_PROCESS_CONTINUE").LangPhrase
280:    LANG_NEW_FOLDERS_FOR_AUTO_DOC = objPhrases("LANG_NEW_FOLDERS_FOR_AUTO_DOC").LangPhrase
290:    LANG_PROCESS_ITEMS_IN_FOLDER = objPhrases("LANG_PROCESS_ITEMS_IN_FOLDER").LangPhrase
300:    LANG_NEW_FOLDERS_FOR_AUTO_DOC2 = objPhrases("LANG_NEW_FOLDERS_FOR_AUTO_DOC2").LangPhrase
310:    LANG_ATTACHMENTS_TO_PDF = objPhrases("LANG_ATTACHMENTS_TO_PDF").LangPhrase
320:    LANG_FILE_NAMING = objPhrases("LANG_FILE_NAMING").LangPhrase
330:    LANG_AUTOMATION = objPhrases("LANG_AUTOMATION").LangPhrase
340:    LANG_OTHERS = objPhrases("LANG_OTHERS").LangPhrase
350:    LANG_EXPORT_ATTACHMENTS_TO_PDF = objPhrases("LANG_EXPORT_ATTACHMENTS_TO_PDF").LangPhrase
360:    LANG_OUTPUT_SETTINGS = objPhrases("LANG_OUTPUT_SETTINGS").LangPhrase
370:    LANG_EMBED_PDF = objPhrases("LANG_EMBED_PDF").LangPhrase
380:    LANG_OUTPUT_INDIVIDUAL_PDF = objPhrases("LANG_OUTPUT_INDIVIDUAL_PDF").LangPhrase
390:    LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF = objPhrases("LANG_MERGE_ALL_ATTACHMENTS_TO_SINGLE_PDF").LangPhrase
400:    LANG_MERGE_ALL_EMAIL_PDF = objPhrases("LANG_MERGE_ALL_EMAIL_PDF").LangPhrase
410:    LANG_PUT_EMAIL_AT_THE_END_PDF = objPhrases("LANG_PUT_EMAIL_AT_THE_END_PDF").LangPhrase
420:    LANG_OUTPUT_TO_SUBFOLDER = objPhrases("LANG_OUTPUT_TO_SUBFOLDER").LangPhrase
430:    LANG_EXCLUDE_ATTACHMENTS_WHEN_FORWARDING = objPhrases("LANG_EXCLUDE_ATTACHMENTS_WHEN_FORWARDING").LangPhrase
440:    LANG_IGNORE_STYLES = objPhrases("LANG_IGNORE_STYLES").LangPhrase
450:    LANG_EXTENSIONS_ALLOWED = objPhrases("LANG_EXTENSIONS_ALLOWED").LangPhrase
460:    LANG_EMBED_PDF_VERSION_EMAIL = objPhrases("LANG_EMBED_PDF_VERSION_EMAIL").LangPhrase
470:    LANG_EMBED_PDF_INFO = objPhrases("LANG_EMBED_PDF_INFO").LangPhrase
480:    LANG_CONVERT_SEPARATE_PDF_EMBED = objPhrases("LANG_CONVERT_SEPARATE_PDF_EMBED").LangPhrase
490:    LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED = objPhrases("LANG_CONVERT_MERGED_ATTACHMENTS_PDF_EMBED").LangPhrase
500:    LANG_CONVERT_MERGED_ALL_PDF_EMBED = objPhrases("LANG_CONVERT_MERGED_ALL_PDF_EMBED").LangPhrase
510:    LANG_FLAG_EMAIL = objPhrases("LANG_FLAG_EMAIL").LangPhrase
520:    LANG_COMPLETED = objPhrases("LANG_COMPLETED").LangPhrase
530:    LANG_MARKED = objPhrases("LANG_MARKED").LangPhrase
540:    LANG_MAIL = objPhrases("LANG_MAIL").LangPhrase
550:    LANG_APPOINTMENT = objPhrases("LANG_APPOINTMENT").LangPhrase
560:    LANG_TASK = objPhrases("LANG_TASK").LangPhrase
570:    LANG_DATE_FORMAT_TO_USE = objPhrases("LANG_DATE_FORMAT_TO_USE").LangPhrase
580:    LANG_FLAG_AUTO_PROCESSED_ITEMS_AS = objPhrases("LANG_FLAG_AUTO_PROCESSED_ITEMS_AS").LangPhrase
590:    LANG_DISABLE_TOOLBARS_IN = objPhrases("LANG_DISABLE_TOOLBARS_IN").LangPhrase
600:    LANG_PDF_OPTIMIZATION = objPhrases("LANG_PDF_OPTIMIZATION").LangPhrase
610:    LANG_OPTIMIZE_QUALITY = objPhrases("LANG_OPTIMIZE_QUALITY").LangPhrase
620:    LANG_OPTIMIZE_PUBLISHING = objPhrases("LANG_OPTIMIZE_PUBLISHING").LangPhrase
630:    LANG_LARGER_FILE_SIZE = objPhrases("LANG_LARGER_FILE_SIZE").LangPhrase
640:    LANG_SMALLER_FILE_SIZE = objPhrases("LANG_SMALLER_FILE_SIZE").LangPhrase
650:    LANG_WHEN_APPENDING_TO_EXISTING_PDF = objPhrases("LANG_WHEN_APPENDING_TO_EXISTING_PDF").LangPhrase
660:    LANG_OUTPUT_EXISTING_PDF = objPhrases("LANG_OUTPUT_EXISTING_PDF").LangPhrase
670:    LANG_OUTPUT_NEW_FILE = objPhrases("LANG_OUTPUT_NEW_FILE").LangPhrase
680:    LANG_ATTACHMENTS_OUTPUT = objPhrases("LANG_ATTACHMENTS_OUTPUT").LangPhrase
690:    LANG_OUTPUT_ATTACHMENTS_TO_SUBFOLDER = objPhrases("LANG_OUTPUT_ATTACHMENTS_TO_SUBFOLDER").LangPhrase
700:    LANG_INLINE_IMAGES = objPhrases("LANG_INLINE_IMAGES").LangPhrase
710:    LANG_EXCLUDE_HIDDEN_ATTACHMENTS = objPhrases("LANG_EXCLUDE_HIDDEN_ATTACHMENTS").LangPhrase
720:    LANG_EXCLUDE_ATTACHMNETS_OUTPUT_AUTO = objPhrases("LANG_EXCLUDE_ATTACHMNETS_OUTPUT_AUTO").LangPhrase
730:    LANG_PAGE_SETUP = objPhrases("LANG_PAGE_SETUP").LangPhrase
740:    LANG_PAPER_SIZE = objPhrases("LANG_PAPER_SIZE").LangPhrase
750:    LANG_ORIENTATION = objPhrases("LANG_ORIENTATION").LangPhrase
760:    LANG_CONFIRM = objPhrases("LANG_CONFIRM").LangPhrase
770:    LANG_LIMIT_REACHED = objPhrases("LANG_LIMIT_REACHED").LangPhrase
780:    LANG_PDF_VERSION_EMBEDED_SUCCESS = objPhrases("LANG_PDF_VERSION_EMBEDED_SUCCESS").LangPhrase
790:    LANG_DOCUMENT_GENERATED_SUCCESS = objPhrases("LANG_DOCUMENT_GENERATED_SUCCESS").LangPhrase
800:    LANG_PLEASE_WAIT_EMBEDDING = objPhrases("LANG_PLEASE_WAIT_EMBEDDING").LangPhrase
810:    LANG_PLEASE_WAIT_REQUEST_PROCESSING = objPhrases("LANG_PLEASE_WAIT_REQUEST_PROCESSING").LangPhrase
820:    LANG_PLEASE_WAIT_MERGING = objPhrases("LANG_PLEASE_WAIT_MERGING").LangPhrase
830:    LANG_PDF_GENERATED_SUCCESSFULLY_AT = objPhrases("LANG_PDF_GENERATED_SUCCESSFULLY_AT").LangPhrase
840:    LANG_CLICK_UPDATE_INFO = objPhrases("LANG_CLICK_UPDATE_INFO").LangPhrase
850:    LANG_UPDATE_CHANGES = objPhrases("LANG_UPDATE_CHANGES").LangPhrase
860:    LANG_CHOOSE_VALID_FOLDER = objPhrases("LANG_CHOOSE_VALID_FOLDER").LangPhrase
870:    LANG_ENTER_A_FILE_NAME = objPhrases("LANG_ENTER_A_FILE_NAME").LangPhrase
880:    LANG_CHOOSE_ATLEAST_ONE_NAMING_SCHEME = objPhrases("LANG_CHOOSE_ATLEAST_ONE_NAMING_SCHEME").LangPhrase
890:    LANG_CHOOSE_FOLDER_TO_STORE = objPhrases("LANG_CHOOSE_FOLDER_TO_STORE").LangPhrase
900:    LANG_INPUT_GENERIC_NAME_INFO = objPhrases("LANG_INPUT_GENERIC_NAME_INFO").LangPhrase
910:    LANG_CHOOSE_OPTION_TO_CONTINUE = objPhrases("LANG_CHOOSE_OPTION_TO_CONTINUE").LangPhrase
920:    LANG_SUCCESS_PROCESS = objPhrases("LANG_SUCCESS_PROCESS").LangPhrase
930:    LANG_APPEND_TO_EXISTING_PDF = objPhrases("LANG_APPEND_TO_EXISTING_PDF").LangPhrase
940:    LANG_EMBED_PDF_VERSION = objPhrases("LANG_EMBED_PDF_VERSION").LangPhrase
950:    LANG_EXPORT_AS_PDF = objPhrases("LANG_EXPORT_AS_PDF").LangPhrase
960:    LANG_FORWARD_AS_PDF = objPhrases("LANG_FORWARD_AS_PDF").LangPhrase
970:    LANG_EXPORT_AS = objPhrases("LANG_EXPORT_AS").LangPhrase
980:    LANG_FORWARD_AS = objPhrases("LANG_FORWARD_AS").LangPhrase
990:    LANG_NAME = objPhrases("LANG_NAME").LangPhrase
1000:   LANG_PREFIX = objPhrases("LANG_PREFIX").LangPhrase
1010:   LANG_SUFFIX = objPhrases("LANG_SUFFIX").LangPhrase
1020:   LANG_EXCLUDE_ZIP = objPhrases("LANG_EXCLUDE_ZIP").LangPhrase
1030:   LANG_EXCLUDE_MSG = objPhrases("LANG_EXCLUDE_MSG").LangPhrase
1040:   LANG_EXCLUDE_EML = objPhrases("LANG_EXCLUDE_EML").LangPhrase
1050:   LANG_PORTRAIT = objPhrases("LANG_PORTRAIT").LangPhrase
1060:   LANG_LANDSCAPE = objPhrases("LANG_LANDSCAPE").LangPhrase
1070:   LANG_EXPORT_TO_FILE = objPhrases("LANG_EXPORT_TO_FILE").LangPhrase
1080:   LANG_MERGE_TO_SINGLE = objPhrases("LANG_MERGE_TO_SINGLE").LangPhrase
1090:   LANG_ATTACH_AND_FORWARD = objPhrases("LANG_ATTACH_AND_FORWARD").LangPhrase
1100:   LANG_APPEND_EMBED_PDF = objPhrases("LANG_APPEND_EMBED_PDF").LangPhrase
1110:   LANG_APPEND_ITEMS_TO_PDF = objPhrases("LANG_APPEND_ITEMS_TO_PDF").LangPhrase
1120:   LANG_EMBED_ATTACHMENTS_TO_ITEMS = objPhrases("LANG_EMBED_ATTACHMENTS_TO_ITEMS").LangPhrase
1130:   LANG_AUTO_EXPORT_PDF = objPhrases("LANG_AUTO_EXPORT_PDF").LangPhrase
1140:   LANG_AUTO_EMBED_PDF = objPhrases("LANG_AUTO_EMBED_PDF").LangPhrase
1150:   LANG_PURCHASE_NOW = objPhrases("LANG_PURCHASE_NOW").LangPhrase
1160:   LANG_PROCESS = objPhrases("LANG_PROCESS").LangPhrase
1170:   LANG_OVERWRITE_CONFIRMATION = objPhrases("LANG_OVERWRITE_CONFIRMATION").LangPhrase
1180:   LANG_ADD = objPhrases("LANG_ADD").LangPhrase
1190:   LANG_SELECT_A_MAILBOX = objPhrases("LANG_SELECT_A_MAILBOX").LangPhrase
1200:   LANG_NONE = objPhrases("LANG_NONE").LangPhrase
        ' These assignments have no line label. If one of them fails, Erl() reports the label of
        ' the last labelled line that ran, here the LANG_NONE assignment, not this line. Give any
        ' new assignment its own unique label between its neighbours so error reports point at it.
        CONST_INVALID_FOLDER = objPhrases("CONST_INVALID_FOLDER").LangPhrase
        ' The seven lookups from CONST_INVALID_FOLDER to CONST_EXCEPTION_DESCRIPTION share one
        ' Erl() value. Only the ones before the failing lookup hold the new text, and the report
        ' cannot name which one failed.
        CONST_DIALOG_SELECT_MAILBOX = objPhrases("CONST_DIALOG_SELECT_MAILBOX").LangPhrase
        ' Worked case: if this lookup raises an error, CONST_INVALID_FOLDER and
        ' CONST_DIALOG_SELECT_MAILBOX already hold the new language. This field and everything
        ' after it keep their previous values.
        CONST_OUTLOOK2003_NEEDED = objPhrases("CONST_OUTLOOK2003_NEEDED").LangPhrase
        CONST_ERROR_RUNNING_EXE = objPhrases("CONST_ERROR_RUNNING_EXE").LangPhrase
        CONST_VIEW_REPORT = objPhrases("CONST_VIEW_REPORT").LangPhrase
        CONST_HIDE_REPORT = objPhrases("CONST_HIDE_REPORT").LangPhrase
        ' If this lookup succeeds but a later one fails before the second unlabelled group, this
        ' field changes language while CONST_EXCEPTION_DESCRIPTION_2 keeps the old text.
        CONST_EXCEPTION_DESCRIPTION = objPhrases("CONST_EXCEPTION_DESCRIPTION").LangPhrase
1210:   LANG_gbUIPlacementDesc = objPhrases("LANG_gbUIPlacementDesc").LangPhrase
1220:   LANG_lblExplorerWindow = objPhrases("LANG_lblExplorerWindow").LangPhrase
1230:   LANG_FIRST_PLACEMENT = objPhrases("LANG_FIRST_PLACEMENT").LangPhrase
1240:   LANG_LAST_PLACEMENT = objPhrases("LANG_LAST_PLACEMENT").LangPhrase
1250:   LANG_chkDedicatedRibbonTabExplorer = objPhrases("LANG_chkDedicatedRibbonTabExplorer").LangPhrase
1260:   LANG_lblnspectorWindow = objPhrases("LANG_lblnspectorWindow").LangPhrase
1270:   LANG_chkDedicatedRibbonTabInspector = objPhrases("LANG_chkDedicatedRibbonTabInspector").LangPhrase
1280:   LANG_lblRibbonRestartRequired = objPhrases("LANG_lblRibbonRestartRequired").LangPhrase
1290:   LANG_CHOOSE = objPhrases("LANG_CHOOSE").LangPhrase
1300:   LANG_SAVE = objPhrases("LANG_SAVE").LangPhrase
1310:   LANG_GENERAL = objPhrases("LANG_GENERAL").LangPhrase
1320:   LANG_USER_INTERFACE = objPhrases("LANG_USER_INTERFACE").LangPhrase
1330:   LANG_optNothing = objPhrases("LANG_optNothing").LangPhrase
1340:   LANG_PROCEED = objPhrases("LANG_PROCEED").LangPhrase
1350:   LANG_WHAT_DO_YOU_WANT_TO_DO = objPhrases("LANG_WHAT_DO_YOU_WANT_TO_DO").LangPhrase
1360:   LANG_SELECT_FOLDER = objPhrases("LANG_SELECT_FOLDER").LangPhrase
1370:   LANG_lblSelectedMailbox = objPhrases("LANG_lblSelectedMailbox").LangPhrase
1380:   LANG_CONFIRM_AND_ADD = objPhrases("LANG_CONFIRM_AND_ADD").LangPhrase
1390:   LANG_lblMonitoredFoldersList = objPhrases("LANG_lblMonitoredFoldersList").LangPhrase
1400:   LANG_REMOVE = objPhrases("LANG_REMOVE").LangPhrase
1410:   LANG_EXIT = objPhrases("LANG_EXIT").LangPhrase
1420:   LANG_AUTO_UPGRADE = objPhrases("LANG_AUTO_UPGRADE").LangPhrase
1430:   LANG_LOAD = objPhrases("LANG_LOAD").LangPhrase
1440:   LANG_CLEAR = objPhrases("LANG_CLEAR").LangPhrase
1450:   LANG_HELP = objPhrases("LANG_HELP").LangPhrase
1460:   LANG_HELP_TOPICS = objPhrases("LANG_HELP_TOPICS").LangPhrase
1470:   LANG_LICENSE_INFORMATION = objPhrases("LANG_LICENSE_INFORMATION").LangPhrase
1480:   LANG_VIDEO_TOUR = objPhrases("LANG_VIDEO_TOUR").LangPhrase
1490:   LANG_HOME_PAGE = objPhrases("LANG_HOME_PAGE").LangPhrase
1500:   LANG_CHECK_UPDATES = objPhrases("LANG_CHECK_UPDATES").LangPhrase
1510:   LANG_ABOUT = objPhrases("LANG_ABOUT").LangPhrase
1520:   LANG_TRAIL_EXTENDED = objPhrases("LANG_TRAIL_EXTENDED").LangPhrase
1530:   LANG_LICENSE_APPLIED_SUCCESSFULLY = objPhrases("LANG_LICENSE_APPLIED_SUCCESSFULLY").LangPhrase
1540:   LANG_FOLDER = objPhrases("LANG_FOLDER").LangPhrase
1550:   LANG_ACTIVE = objPhrases("LANG_ACTIVE").LangPhrase
1560:   LANG_FOLDER_ALREADY_MONITORED = objPhrases("LANG_FOLDER_ALREADY_MONITORED").LangPhrase
1570:   LANG_LICENSE_DESC = objPhrases("LANG_LICENSE_DESC").LangPhrase
1580:   LANG_DAYS_LEFT = objPhrases("LANG_DAYS_LEFT").LangPhrase
1590:   LANG_REGISTER = objPhrases("LANG_REGISTER").LangPhrase
1600:   LANG_REGISTERED_EMAIL = objPhrases("LANG_REGISTERED_EMAIL").LangPhrase
1610:   LANG_REGISTREATION_KEY = objPhrases("LANG_REGISTREATION_KEY").LangPhrase
1620:   LANG_ACTIVATE = objPhrases("LANG_ACTIVATE").LangPhrase
1630:   LANG_PURCHASE_LICENSE = objPhrases("LANG_PURCHASE_LICENSE").LangPhrase
1640:   LANG_LICENSE_NOTE = objPhrases("LANG_LICENSE_NOTE").LangPhrase
1650:   LANG_LICENSE_ENTER_AGAIN = objPhrases("LANG_LICENSE_ENTER_AGAIN").LangPhrase
1660:   LANG_LICENSE_INVALID = objPhrases("LANG_LICENSE_INVALID").LangPhrase
1670:   LANG_LICENSE_FAILED_POSSIBLE_REASON = objPhrases("LANG_LICENSE_FAILED_POSSIBLE_REASON").LangPhrase
1680:   LANG_CHOOSE_A_LANGUAGE = objPhrases("LANG_CHOOSE_A_LANGUAGE").LangPhrase
        ' Also unlabelled: an error in this group is reported under the label of the
        ' LANG_CHOOSE_A_LANGUAGE assignment.
        CONST_EXCEPTION_DESCRIPTION_2 = objPhrases("CONST_EXCEPTION_DESCRIPTION_2").LangPhrase
        ' If this lookup raises an error, CONST_EXCEPTION_DESCRIPTION_2 above already holds the
        ' new language. This field, CONST_SEND_DIRECTLY, CONST_OPEN_EMAIL and every later field
        ' keep what they had.
        CONST_EXCEPTION_LEARN = objPhrases("CONST_EXCEPTION_LEARN").LangPhrase
        CONST_SEND_DIRECTLY = objPhrases("CONST_SEND_DIRECTLY").LangPhrase
        CONST_OPEN_EMAIL = objPhrases("CONST_OPEN_EMAIL").LangPhrase
        ' After this lookup, LNGUNREG gets its own label again. An error from LNGUNREG onward is
        ' reported under a label that no longer points at this group.
        CONST_TEMPORARY_LICENSE_ALREADY_USED = objPhrases("CONST_TEMPORARY_LICENSE_ALREADY_USED").LangPhrase
1690:   LNGUNREG = objPhrases("LNGUNREG").LangPhrase
1700:   LNGTRIALENDED = objPhrases("LNGTRIALENDED").LangPhrase
        ' Also unlabelled: an error in these two is reported under the label of the LNGTRIALENDED
        ' assignment.
        CONST_ATTENDTION_NEEDED = objPhrases("CONST_ATTENDTION_NEEDED").LangPhrase
        ' After CONST_EXIT, the labels resume with LANG_RESET. Every assignment from there to
        ' LANG_MAILBOX can be told apart by its Erl() value.
        CONST_EXIT = objPhrases("CONST_EXIT").LangPhrase
1710:   LANG_RESET = objPhrases("LANG_RESET").LangPhrase
1720:   LANG_BROWSE = objPhrases("LANG_BROWSE").LangPhrase
1730:   LANG_PLEASE_WAIT_PROCESSING = objPhrases("LANG_PLEASE_WAIT_PROCESSING").LangPhrase
1740:   LANG_RETRIEVE = objPhrases("LANG_RETRIEVE").LangPhrase
1750:   LANG_CONTINUE = objPhrases("LANG_CONTINUE").LangPhrase
1760:   LANG_CANCEL = objPhrases("LANG_CANCEL").LangPhrase
1770:   LANG_PLEASE_WAIT = objPhrases("LANG_PLEASE_WAIT").LangPhrase
1780:   LANG_DESCRIPTION = objPhrases("LANG_DESCRIPTION").LangPhrase
1790:   LANG_CREATE = objPhrases("LANG_CREATE").LangPhrase
1800:   LANG_TITLE = objPhrases("LANG_TITLE").LangPhrase
1810:   LANG_OPTIONAL = objPhrases("LANG_OPTIONAL").LangPhrase
1820:   LANG_OK = objPhrases("LANG_OK").LangPhrase
1830:   LANG_FrameNewFolder = objPhrases("LANG_FrameNewFolder").LangPhrase
1840:   LANG_MAILBOX = objPhrases("LANG_MAILBOX").LangPhrase
' Both paths leave here. A normal run reaches Exit Sub at this point, which keeps it from falling
' into ErrorHandler, and the handler resumes here after reporting.
ExitPoint:
1850:   Exit Sub
' Passes the error text, number, the Erl() label and the procedure name to subGlobalErrorHandler.
' Resume ExitPoint then clears the error and returns without retrying the failed lookup or running
' the ones after it. LoadLanguages itself returns no value or error, so the caller cannot tell a
' full load from one that stopped early.
ErrorHandler:
1860:   subGlobalErrorHandler(Err.Description, Err.Number, Erl(), "LoadLanguages")
1870:   Resume ExitPoint

    End Sub

End Module
