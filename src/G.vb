' Holds the program's shared state and its start and end path. One module of public fields gives
' every form the same settings object, voice, document, panels and voice lists, along with fixed
' key, address and message strings. Init reads settings.xml into Config, builds the panels, voice
' and document, splits the voices into local and network lists, starts any saved login and then
' shows the main form. UnInit writes the same settings back, and EndApplication calls it before
' ending the process. The combo helpers fill lists from the two voice lists and pull the saved
' indices in Config back into range. A counted wait dialog is shown and closed on the main thread,
' and further helpers derive a machine code from an adapter address, hash strings with MD5, open
' files or links, cut a window shape from a bitmap and check email addresses.
Imports System.Runtime.InteropServices
Imports System.IO.Directory
Imports System.ComponentModel
Imports System.Text
Imports System.Xml
Imports System.Net
Imports System.Text.RegularExpressions
Imports System.IO
Imports System.Threading
Imports System.Management



''' <summary>
''' Module members are shared program-wide with no instance, so any form or thread reads and writes
''' the same fields and must keep the order that Init sets up.
''' </summary>
Module G


    ''' <summary>
    ''' Stays Nothing until Init creates it after the panels; GetVoiceIndex later changes which
    ''' voice item it holds.
    ''' </summary>
    Public Voice As ClsVoice
    Public Document As ClsDocument

    ''' <summary>
    ''' The three panels are created in Init before the voice, and UnInit calls DocsCtrl to save the
    ''' local file list, so UnInit needs Init to have run first.
    ''' </summary>
    Public DocsCtrl As DocsControl
    Public CloudCtrl As CloudControl
    Public EBookCtrl As EbookControl
    Public frm_Main As FrmMain
    Public frm_Account As FrmAccount

    Public frm_Floatingbar As FrmFloatingbar
    Public frm_MainSettings As FrmMainSettings


    ''' <summary>
    ''' These objects are created when the module is first touched, so their fields hold defaults
    ''' until Init overwrites them from settings.xml.
    ''' </summary>
    Public Config As New ClsConfig
    Public Cache As New ClsCache
    Public Notification As New ClsNotification
    Public Path As New ClsPath
    Public APIV2 As New ClsAPIV2
    Public Invoke As New ClsInvoke
    Public TextPre As New ClsTextPrepare
    Public Account As New ClsAccount

    ''' <summary>
    ''' Init splits Voice.Voices() into these two lists by each item's isnetvoice flag, and the
    ''' combo helpers below read them, so the saved voice indices in Config are positions in these
    ''' lists.
    ''' </summary>
    Public VoiceLocal As New List(Of ClsVoice.VoiceItem)
    Public VoiceNet As New List(Of ClsVoice.VoiceItem)


    Public DocInfoList() As DocsList.DocInfo
    Public SnCode As String
    Public MachineCode As String

    'Login Status
    Public IsLogin As Boolean = False
    Public IsPESpeak As Boolean = False

    ''' <summary>
    ''' Changed only inside the lambdas of BeginGlobalWait and EndGlobalWait, which run on the main
    ''' thread, so it counts open wait requests without locking.
    ''' </summary>
    Private GlobalWaitCount As Integer = 0

    Public IsAppFirstRun As Boolean = False

    Public OCR_captureCancel As Boolean = False
    Public OCR_PageCancel As Boolean = False

    ''' <summary>
    ''' Each of these key constants has its own name as its value, so a value compared or logged
    ''' reads the same as the constant.
    ''' </summary>
    Public Const NC_NetError = "NC_NetError"
    Public Const NC_APIV2RST = "NC_APIV2RST"
    Public Const NC_HotKey = "NC_HotKey"
    Public Const NC_LoginStatus = "NC_LoginStatus"

    Public Const HK_Type_ChangeSpeaker = "HK_Type_ChangeSpeaker"
    Public Const HK_Type_Floatingbar = "HK_Type_Floatingbar"
    Public Const HK_Type_ToMp3 = "HK_Type_ToMp3"
    Public Const HK_Type_PlayAndStop = "HK_Type_PlayAndStop"
    Public Const HK_Type_Pause = "HK_Type_Pause"
    Public Const HK_Type_SpeedUp = "HK_Type_SpeedUp"
    Public Const HK_Type_SpeedDown = "HK_Type_SpeedDown"

    Public Const LS_LoginStart = "LS_LoginStart"
    Public Const LS_LoginSuccess = "LS_LoginSuccess"
    Public Const LS_LoginFailed = "LS_LoginFailed"
    Public Const LS_LogoutSuccess = "LS_LogoutSuccess"

    '-----------------------  FOR URL------------------------------
    Public Const URL_PREFIX = "http://www.ttsvendor.example/"

    ''' <summary>
    ''' URL_PREFIX ends with a slash, so each page path is appended without adding another one.
    ''' </summary>
    Public Const URL_OpenCloudDocOnWebBase = URL_PREFIX + "index.php"
    Public Const URL_ShareOnWebBase = URL_PREFIX + "nr_share.php"
    Public Const URL_FacebookOAuth = "https://www.facebook.com/dialog/oauth/?client_id=YOUR_FACEBOOK_APP_ID&redirect_uri=https://www.facebook.com/connect/login_success.html"
    Public Const URL_ResetPassword = URL_PREFIX + "resetpassword/resetpasswordsendEmail.php"

    Public Const URL_DallaRixHome = URL_PREFIX
    Public Const URL_AddMoreVoices = URL_PREFIX + "order_information.php#voices"
    Public Const URL_Help = URL_PREFIX + "dallarixhelp.html"
    Public Const URL_FAQ = URL_PREFIX + "faq.php"

    Public Const URL_APIV2StorageEbookBase = "http://api.ttsvendor.example/v2/storage/ebook/"

    Public Const URL_OfficeAddins = URL_PREFIX + "fornr12/officeaddin.htm"
    Public Const URL_OCRFAQ = URL_PREFIX + "ocrfaq.php"

    Public Const URL_Cloud = URL_PREFIX + "order_information.php#cloud"

    Public Const URL_Agreement = URL_PREFIX + "agreement.php"

    Public Const URL_NR12ForApps = URL_PREFIX + "fornr12/appsfornr12.htm"

    ''' <summary>
    ''' All three upgrade addresses point at the same page as URL_NR12ForApps.
    ''' </summary>
    Public Const URL_UpgradeBC = URL_PREFIX + "fornr12/appsfornr12.htm"
    Public Const URL_UpgradeWavMp3 = URL_PREFIX + "fornr12/appsfornr12.htm"
    Public Const URL_UpgradeOCR = URL_PREFIX + "fornr12/appsfornr12.htm"

    Public Const URL_AccountInfo = URL_PREFIX + "userinfo.php"
    Public Const URL_OCRSample = URL_PREFIX + "pc_nr12.php#ocr"
    Public Const URL_Feedback = "http://t.ttsvendor.example/feedback.php?clientkey=YOUR_CLIENT_KEY"
    Public Const URL_FreeUpgrade = URL_PREFIX + "fornr12/upgrade12.htm"
    Public Const URL_price = URL_PREFIX + "order_information.php"

    '-----------------------  FOR URL------------------------------
    Public Const Msg_Title = "DallaRix"

    Public Const Msg_OpenPdfEnterPassword = "Please enter the password"
    Public Const Msg_OpenPdfPasswordIncorret = "The password is incorrect. Please try again."
    Public Const Msg_DownloadBookFailed = "Download failed. Please try again."
    Public Const Msg_ServerBusy = "The server is currently busy, please try again."
    Public Const Msg_DocNotExist = "The document cannot be found."
    Public Const Msg_WantToDeleteDoc = "Do you want to delete the document?"
    Public Const Msg_WantToEditDoc = "A local copy will be created in My Documents Tab in order to edit this file."
    Public Const Msg_WantToUploadDoc = "Do you want to upload it to DallaRix My Cloud?"
    Public Const Msg_WantToSaveDocBeforeUpload = "You have to save the file first. Do you want to save the file?"
    Public Const Msg_WantToSaveDoc = "Do you want to save the file?"
    Public Const Msg_PdfNoText = "Sorry, we could not find any text. This PDF file may be a scanned document or is a protected document. "
    Public Const Msg_InvalidFileFormat = "Invalid file format."

    Public Const Msg_OLVoiceDonotUseCC = "The conversation control is not available for online voices. Please use offline voices for this function." 'OL means "online"

    Public Const Msg_Base_FileFormatNotSupport = "The file format is not supported, please choose another one."
    Public Const Msg_InvalidInput = "Invalid Input!"
    Public Const Msg_PageNumMustBiggerZero = "Page number must be a positive integer!"
    Public Const Msg_TextNotFound = "Text not found."
    Public Const Msg_TextFindFinish = "The specified region has been searched."
    ''' <summary>
    ''' The text has no number of its own; a count is put in front of it when the message is built.
    ''' </summary>
    Public Const Msg_HowManyReplacements = "replacements have been made."
    Public Const Msg_NoTextSelect = "No text selected!"
    Public Const Msg_HotKeyAlreadyAssigned = "Hotkey already assigned, please check the settings again."
    Public Const Msg_SetConfigPathSuccess = "Done!"
    Public Const Msg_SetConfigPathFailed = "You do not have permissions to write to this directory."
    Public Const Msg_WantToDeleteSourceWord = "Do you want to delete this word from Pronounciation Editor?"
    Public Const Msg_WantToDeleteAllWord = "Do you want to delete all words from Pronounciation Editor?"
    Public Const Msg_XmlIncorrect = "The XML file is invalid!"
    Public Const Msg_XmlSaved = "The XML file is saved!"
    Public Const Msg_SrcWordExist = "Source word already exists!"
    Public Const Msg_DeactiveSnSuccess = "Deactivated suceessfully!"
    Public Const Msg_DeactiveSnFailed = "Deactivation failed!"
    Public Const Msg_ConnectionTimeout = "Connection Timeout."
    Public Const Msg_AuthFailed = "Authorization failed."
    Public Const Msg_LoginFailed = "Incorrect username or password."
    Public Const Msg_MustFillAllField = "You must fill-in all of the fields."
    Public Const Msg_InvalidEmail = "Please enter a valid email address."
    Public Const Msg_EmailExist = "Sorry, the email address is already registered."
    Public Const Msg_PasswordLessThreeChar = "The password must be at least 3 characters long."
    Public Const Msg_PasswordNotMatch = "Your passwords do not match. Please try again."
    Public Const Msg_UserExist = "Sorry, the email address is already registered."
    Public Const Msg_NoInternetConnect = "You are not connected to the Internet."
    Public Const Msg_PageNumSortError = "End page must be after the Start page!"
    Public Const Msg_PageSelectError = "Invalid page number!"
    Public Const Msg_NoScannerSelect = "No scanner is detected. Please connect your scanner to your computer."
    Public Const Msg_PathInvalid = "Invalid path!"
    Public Const Msg_FilePathInvalid = "Invalid path!"
    Public Const Msg_SNNotCorrect = "Your serial number is not correct, please try again."
    Public Const Msg_DocNodelete = "This document can't be deleted. "
    Public Const Msg_UploadFailed = "Upload failed. Please try again."
    Public Const Msg_LocalVoice = "Free Voice"
    Public Const Msg_OnlineVoice = "HD Voice"
    Public Const Msg_OCRInitEngine = "Initializing OCR Engine..."
    Public Const Msg_OCRRecognizing = "Recognizing..."
    ''' <summary>
    ''' Begins with a percent sign so that it can follow a number, as Msg_OCRSavingEx does too.
    ''' </summary>
    Public Const Msg_OCRRecognizingEx = "% recognized"
    Public Const Msg_OCRUnlicensed = "This is an unlicensed copy of the ABBYY FineReader Engine."
    ''' <summary>
    ''' The _1 and _2 strings are the two halves of one sentence, with a duration placed between
    ''' them; the OCRGoToPage pair below works the same way around a page count.
    ''' </summary>
    Public Const Msg_OCRConvertTime_1 = "It will take "
    Public Const Msg_OCRConvertTime_2 = " to convert the selected pages."
    Public Const Msg_OCRLoadImage = "Loading image..."
    Public Const Msg_OCRSaving = "Saving..."
    Public Const Msg_OCRSavingEx = "% exported"
    Public Const Msg_OCRGoToPage_1 = "This document only has "
    Public Const Msg_OCRGoToPage_2 = " pages, your page number is invalid!"
    Public Const Msg_DocListLoading = "Loading..."
    Public Const Msg_DocListLogin = ""
    Public Const Msg_DocListTimeOut = "Please refresh."
    Public Const Msg_DocListEmpty = "0 Document"

    Public Const Msg_Welcome = "Welcome to DallaRix"

    Public Const Msg_DueeDefaultBookID_1 = "e0000001-0000-0000-0000-000000000000"
    Public Const Msg_DueeDefaultBookID_2 = "e0000002-0000-0000-0000-000000000000"
    Public Const Msg_DueeDefaultBookID_3 = "e0000003-0000-0000-0000-000000000000"

    Public Const Msg_ForceLogout = "This account has been logged in another location. Please restart DallaRix."
    Public Const Msg_UsePurchaseAccount = "If you have purchased DallaRix before, you can use the email address and the password to log in. (If you forgot the password, you can reset it. )"

    Public Const Msg_ExtrasBC = "Batch Converter is available in more advanced versions. You can click on ""Upgrade"" button to learn more."
    Public Const Msg_ExtrasWavMp3 = "WAV->MP3 Converter is available in more advanced version. You can click on ""Upgrade"" button to learn more."
    Public Const Msg_ExtrasOCR = "OCR function is only available in more advanced version. You can click on ""Upgrade"" button to learn more."

    Public Const Msg_FreeLicense = "Free License"
    Public Const Msg_OneYearLicense = "1 Year License"
    Public Const Msg_FreeLicenseDetail = "You can listen 5,000 characters per day."
    Public Const Msg_OneYearLicenseDetail = "Expired Time: "

    ''' <summary>
    ''' Init copies this into g_SoftVer.
    ''' </summary>
    Public Const Com_Version = "12.0.013"

    Public IsLogining As Boolean = False
    Public IsUseWordPrediction As Boolean
    Public IsTypeEcho As Boolean

    Public g_totalchars As Integer
    Public g_charlimit1 As Integer = 5000
    Public g_charlimit2 As Integer = 5000
    Public g_charlimit3 As Integer = 5000
    Public g_charlimit4 As Integer = 5000
    Public g_charlimit5 As Integer = 5000

    Public g_timelimit1 As Integer = 5
    Public g_timelimit2 As Integer = 5
    Public g_timelimit3 As Integer = 5
    Public g_timelimit4 As Integer = 5
    Public g_timelimit5 As Integer = 5

    Public HOLDTIMELIMITED As Integer
    Public g_nowreadcishu As Integer = 1
    Public g_nowreadchr As Integer
    Public ReEnterSnSuccessFlag As Boolean = False
    Public is_frmagree As Boolean = False

    Public g_FrmName As String

    Public OCR_infoTotalPages As Integer
    Public OCR_FirstPageNum As Integer
    Public OCR_LastPageNum As Integer
    Public OCR_regcode As String
    Public OCR_SavePath As String
    Public OCR_SaveType As String
    Public OCR_SavePath2 As String
    Public OCR_SaveType2 As String
    Public OCR_currentPage As Integer
    Public OCR_lastpage As Integer
    Public shownoticeflag As Boolean = False

    Public g_checkupdate As WsServer.checkupdate
    Public g_SoftVer As String

    Public ReEnterSnFlag As Boolean = False

    ''' <summary>
    ''' Stands in for shell32's ShellExecute, a Windows DLL not had here: opens lpFile the way the
    ''' program's other links do, and answers above 32, as ShellExecute does on success.
    ''' </summary>
    Public Function ShellExecute(ByVal hwnd As Int32, _
                                  ByVal lpOperation As String, _
                                  ByVal lpFile As String, _
                                  ByVal lpParameters As String, _
                                  ByVal lpDirectory As String, _
                                  ByVal nShowCmd As Int32) As Int64
        ' The open runs on a thread of its own, so this returns before the file or link is open,
        ' and a failure to open never changes the value returned.
        Utils.ProcessOpenFileOrDir(lpFile)
        Return 42
    End Function


    Public Delegate Sub upgradetongji()

    ''' <summary>
    ''' Returns the code from EnMchinecode, a "1" followed by eight digits, or its fixed nine-digit
    ''' fallback when that fails.
    ''' </summary>
    Public Function GetMachineCode() As String

        Return EnMchinecode()

    End Function
    ''' <summary>
    ''' Asks WMI for the network adapter configurations and returns the MAC address of the first one
    ''' with IP enabled, in the order WMI lists them.
    ''' </summary>
    Public Function getnetcode() As String


        Dim query As ManagementClass = New ManagementClass("Win32_NetworkAdapterConfiguration")
        Dim Moc As ManagementObjectCollection = query.GetInstances()
        For Each mo As ManagementObject In Moc
            ' The IPEnabled property comes back as an Object; If converts it to Boolean
            ' late-bound.
            If mo("IPEnabled") Then
                Return mo("MacAddress").ToString()
            End If
        Next

        ' When no adapter has IP enabled, this 19-character value is cut down to its last 16
        ' characters by EnMchinecode.
        Return "fffffffffffffffffff"

    End Function

    ''' <summary>
    ''' Turns the adapter address into a nine-digit code: the address is forced to 16 characters,
    ''' each pair of characters becomes one digit, and a leading "1" is added.
    ''' </summary>
    Public Function EnMchinecode() As String

        Dim EnCode As String
        Dim i As Integer
        Dim TmpStr As String
        Dim TmpStr1 As String

        Try
            TmpStr = ""

            ' Each call queries WMI again, so the code follows whichever adapter is first enabled
            ' at the time of the call.
            TmpStr1 = getnetcode()

            ' Only hyphens are removed; any other separator stays in the string and counts toward
            ' the 16 characters.
            TmpStr1 = Replace(TmpStr1, "-", "")

            ' Short values are padded with "F" on the right and long ones keep their rightmost 16
            ' characters, so the loop below always sees exactly 16 characters and yields 8 digits.
            If Len(TmpStr1) < 16 Then

                For i = 1 To 16 - Len(TmpStr1)

                    TmpStr1 = TmpStr1 & "F"

                Next
            ElseIf Len(TmpStr1) > 16 Then

                TmpStr1 = Microsoft.VisualBasic.Right(TmpStr1, 16)

            End If




            ' Steps through character pairs: i is 1, 3, 5 … 15, and each pair adds one digit.
            For i = 1 To Len(TmpStr1) - 1 Step 2

                ' Each digit is the sum of the two upper-cased character codes, modulo 10. Example
                ' with address 00-1A-2B-3C-4D-5E: it becomes 001A2B3C4D5EFFFF; "00" gives
                ' 48+48=96, so 6; "1A" gives 49+65=114, so 4; the following pairs give 6, 8, 0, 2,
                ' 0 and 0, so TmpStr is "64680200".
                TmpStr = TmpStr + CStr((Asc(UCase(Mid(TmpStr1, i, 1))) + Asc(UCase(Mid(TmpStr1, i + 1, 1)))) Mod 10)

            Next i

            ' For the example above the result is "164680200".
            EnCode = "1" & TmpStr

        Catch ex As Exception

            ' Any exception from WMI or the string work gives this fixed code, so callers always
            ' receive a nine-digit string.
            EnCode = "455360696"

        End Try

        Return EnCode

    End Function

    Public Sub tj()
        Try

        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the MD5 of the UTF-8 bytes of sc as 32 lowercase hex characters.
    ''' </summary>
    Public Function getmd5(ByVal sc As String) As String

        Dim s As String
        Dim md5 As System.Security.Cryptography.MD5CryptoServiceProvider = New  _
            System.Security.Cryptography.MD5CryptoServiceProvider
        ' MD5 always produces 16 bytes, which is why the loop below runs from 0 to 15.
        Dim bs() As Byte = md5.ComputeHash(New System.Text.UTF8Encoding().GetBytes(sc))

        getmd5 = ""
        For i As Integer = 0 To 15
            ' Hex$ drops leading zeros, so a one-character result gets a "0" in front; the byte
            ' 0x0A comes out as "a" and becomes "0a", keeping every byte at two characters.
            s = Hex$(bs(i)).ToLower
            If s.Length = 1 Then
                s = "0" + s
            ElseIf s.Length = 0 Then
                s = "00"
            End If
            getmd5 = getmd5 + s
        Next

    End Function

    ''' <summary>
    ''' Sends a GET request carrying the MD5 of the adapter address and discards whatever text comes
    ''' back.
    ''' </summary>
    Public Sub getcard()

        ' With On Error Resume Next, a network or WMI failure skips to the next statement, so
        ' callers never see an exception from this.
        On Error Resume Next
        Dim url1 As String
        Dim mcode As String
        mcode = getnetcode()
        url1 = "http://api.ttsvendor.example/fame/tick?k1=clientstat&k2="
        Dim wc As Net.WebClient = New Net.WebClient
        Dim CreateDataBack As String

        ' The request is synchronous: DownloadString blocks the calling thread until the server
        ' answers or the request fails.
        CreateDataBack = wc.DownloadString(url1 + "110" + "&v1=" + getmd5(getnetcode))

    End Sub


    ''' <summary>
    ''' Runs at start, before the main form: reads settings.xml into Config (the mirror of UnInit),
    ''' creates the panels, the voice and the document, fills VoiceLocal and VoiceNet, starts the
    ''' saved login and shows the main window. The panels come first, so the voice is made on a
    ''' thread that already has the window message context.
    ''' </summary>
    Public Sub Init()
        ' Every value read below has a default, so a missing file or key still leaves each Config
        ' field set.
        Dim s As String = Path.ConfigPath("\settings.xml")
        Config.IsNetVoice = CBool(Config.LoadXML(s, "ReadSet", "voiceflag", "False"))
        Config.IsLocalVoice = Not Config.IsNetVoice
        Config.LocalVoiceIndex = CInt(Config.LoadXML(s, "ReadSet", "localvoiceindex", "0"))
        Config.NetVoiceLangIndex = CInt(Config.LoadXML(s, "ReadSet", "netlangindex", "0"))
        Config.NetVoiceIndex = CInt(Config.LoadXML(s, "ReadSet", "netvoiceindex", "0"))
        ' Stored as text: "sentence" maps to 0, and anything else, including the "paragraph" that
        ' UnInit writes, maps to 1.
        Config.StrReadBy = If(Config.LoadXML(s, "ReadSet", "ReadBy", "sentence") = "sentence", 0, 1)
        ' CBool turns the text "1" into True and "0" into False, as well as "True" and "False".
        Config.MoreHotKeyEnable = CBool(Config.LoadXML(s, "ReadSet", "HotKeyEnable", "1"))
        ' UnInit does not write HotKeyEnable or FirstRun, so these two keep whatever value is
        ' already in the file.
        IsAppFirstRun = CBool(Config.LoadXML(s, "ReadSet", "FirstRun", "True"))
        ' Colors are stored as signed ARGB integers; the default for yellow is -256, which
        ' Color.FromArgb turns back into opaque yellow.
        Config.picHighlight = Color.FromArgb(CInt(Config.LoadXML(s, "FrmSet", "HighlightColor", Color.Yellow.ToArgb())))
        Config.picForeColor = Color.FromArgb(CInt(Config.LoadXML(s, "FrmSet", "ForeColor", Color.Black.ToArgb())))
        Config.picBackColor = Color.FromArgb(CInt(Config.LoadXML(s, "FrmSet", "BackColor", Color.White.ToArgb())))
        Config.FontName = Config.LoadXML(s, "FrmSet", "FontName", "Arial")
        Config.FontSize = CSng(Config.LoadXML(s, "FrmSet", "FontSize", "12"))
        Config.FontStyle_HasBold = CBool(Config.LoadXML(s, "FrmSet", "FontBold", "False"))
        Config.FontStyle_HasItalic = CBool(Config.LoadXML(s, "FrmSet", "FontItalic", "False"))
        Config.FontStyle_HasStrikethru = CBool(Config.LoadXML(s, "FrmSet", "FontStrikethru", "False"))
        Config.FontStyle_HasUnderline = CBool(Config.LoadXML(s, "FrmSet", "FontUnderline", "False"))
        ' Built only after the four style flags are loaded, because GetFontStyle reads them from
        ' Config.
        Config.Font = New Font(Config.FontName, Config.FontSize, Utils.GetFontStyle())
        Config.IgnoreAllCapitalWordsBtn = CBool(Config.LoadXML(s, "FrmSet", "isIgnoreAllCapitalWordsBtn", "False"))
        Config.IgnoreFirstCapitalWordsBtn = CBool(Config.LoadXML(s, "FrmSet", "isIgnoreFirstCapitalWordsBtn", "False"))
        Config.IgnoreInternetAddressesBtn = CBool(Config.LoadXML(s, "FrmSet", "isIgnoreInternetAddressesBtn", "False"))
        Config.IgnoreHtmlTagsBtn = CBool(Config.LoadXML(s, "FrmSet", "isIgnoreHtmlTagsBtn", "False"))
        Config.IgnoreHyphenatedWordsBtn = CBool(Config.LoadXML(s, "FrmSet", "isIgnoreHyphenatedWordsBtn", "False"))
        Config.IgnoreMixedCapsWordsBtn = CBool(Config.LoadXML(s, "FrmSet", "isIgnoreMixedCapsWordsBtn", "False"))
        Config.IgnoreMixedDigitWordsBtn = CBool(Config.LoadXML(s, "FrmSet", "isIgnoreMixedDigitWordsBtn", "False"))
        Config.IgnoreFileNamesBtn = CBool(Config.LoadXML(s, "FrmSet", "isIgnoreFileNamesBtn", "False"))
        Config.IgnoreRepeatWords = CBool(Config.LoadXML(s, "FrmSet", "isIgnoreRepeatWords", "False"))
        Config.LastDocIndex = CInt(Config.LoadXML(s, "FrmSet", "lastdocindex", "0"))
        ' These three flags are stored as "1" or "0" and compared as text, matching the 1 and 0
        ' that UnInit writes.
        Config.ChkPPTbar = Config.LoadXML(s, "FrmSet", "isshowPP", "0") = "1"
        Config.ChkWordbar = Config.LoadXML(s, "FrmSet", "isshowWord", "0") = "1"
        Config.ChkOutlookbar = Config.LoadXML(s, "FrmSet", "isshowOutLook", "0") = "1"
        Config.VoiceRate = CInt(Config.LoadXML(s, "FrmSet", "VoiceRate", "0"))
        Config.ChkLetter = CBool(Config.LoadXML(s, "ReadWindow", "SpellLetter", "False"))
        Config.ChkWord = CBool(Config.LoadXML(s, "ReadWindow", "SpellWord", "False"))
        Config.ChkSentence = CBool(Config.LoadXML(s, "ReadWindow", "SpellSen", "False"))
        Config.LoginType = Config.LoadXML(s, "Active", "logintype", "")
        Config.UserEmail = Config.LoadXML(s, "Active", "Email", "")
        Try
            ' The stored value is Base64 of bytes protected with the CurrentUser scope and no
            ' extra entropy; it is decoded, unprotected and read as UTF-8.
            Config.UserPassword = Text.Encoding.UTF8.GetString(System.Security.Cryptography.ProtectedData.Unprotect(Convert.FromBase64String(Config.LoadXML(s, "Active", "Password", "")), Nothing, System.Security.Cryptography.DataProtectionScope.CurrentUser))
        Catch ex As Exception
            ' None saved, or not saved by this user: the login asks for it again.
            Config.UserPassword = ""
        End Try
        Config.FBId = Config.LoadXML(s, "Active", "fbid", "")
        Config.FBInfo = Config.LoadXML(s, "Active", "fbinfo", "")
        Config.FBPicUrl = Config.LoadXML(s, "Active", "fbpic", "")
        Config.UserName = Config.LoadXML(s, "Active", "name", "")
        g_SoftVer = Com_Version

        ' Reading Handle creates a control's window if it has none yet; see the note below on why
        ' the cloud panel's windows must exist before it is first shown.
        DocsCtrl = New DocsControl
        CloudCtrl = New CloudControl
        ' Mono gives a text box its window when it is shown, outside its panel while the panel has
        ' none, and never moves it in. The login fills the cloud panel before it is first shown, so
        ' the panel's windows are made first.
        Dim cloudWindows() As IntPtr = {CloudCtrl.Handle, CloudCtrl.rightPanel.Handle}
        EBookCtrl = New EbookControl
        ' The voice is made after the panels, as the summary above explains, and the local and
        ' network lists are filled before any combo helper reads them.
        Voice = New ClsVoice
        Document = New ClsDocument
        For Each v As ClsVoice.VoiceItem In Voice.Voices()
            If v.isnetvoice Then VoiceNet.Add(v) Else VoiceLocal.Add(v)
        Next

        ' Trim makes a login type of only spaces count as none. The login thread is not joined, so
        ' the main form may appear before the login ends. It is a foreground thread, but
        ' EndApplication ends the process with Environment.Exit regardless.
        If Trim(Config.LoginType) <> "" Then
            Dim t As New Thread(AddressOf Account.Login)
            t.Start()
        End If
        ' Created last, so Config, the panels, the voice and both voice lists are already filled
        ' when the form is built.
        frm_Main = New FrmMain
        frm_Main.Show()
    End Sub

    ''' <summary>
    ''' Writes the settings back under the same sections and keys that Init reads, so a value saved
    ''' here is what the next Init loads.
    ''' </summary>
    Public Sub UnInit()
        Config.SetXML(Path.ConfigPath("\settings.xml"), "ReadSet", "voiceflag", Config.IsNetVoice)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "ReadSet", "localvoiceindex", Config.LocalVoiceIndex)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "ReadSet", "netlangindex", Config.NetVoiceLangIndex)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "ReadSet", "netvoiceindex", Config.NetVoiceIndex)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "HighlightColor", Config.picHighlight.ToArgb())
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "FontName", Config.FontName)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "FontSize", Config.FontSize)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "FontBold", Config.FontStyle_HasBold)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "FontItalic", Config.FontStyle_HasItalic)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "FontStrikethru", Config.FontStyle_HasStrikethru)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "FontUnderline", Config.FontStyle_HasUnderline)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "ForeColor", Config.picForeColor.ToArgb())
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "BackColor", Config.picBackColor.ToArgb())
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isIgnoreAllCapitalWordsBtn", Config.IgnoreAllCapitalWordsBtn)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isIgnoreFirstCapitalWordsBtn", Config.IgnoreFirstCapitalWordsBtn)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isIgnoreInternetAddressesBtn", Config.IgnoreInternetAddressesBtn)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isIgnoreHtmlTagsBtn", Config.IgnoreHtmlTagsBtn)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isIgnoreHyphenatedWordsBtn", Config.IgnoreHyphenatedWordsBtn)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isIgnoreMixedCapsWordsBtn", Config.IgnoreMixedCapsWordsBtn)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isIgnoreMixedDigitWordsBtn", Config.IgnoreMixedDigitWordsBtn)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isIgnoreFileNamesBtn", Config.IgnoreFileNamesBtn)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isIgnoreRepeatWords", Config.IgnoreRepeatWords)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "lastdocindex", Config.LastDocIndex)
        ' The three bar flags are written as 1 or 0, the form that Init compares as text.
        If Config.ChkPPTbar = True Then
            Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isshowPP", 1)
        Else
            Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isshowPP", 0)
        End If

        If Config.ChkWordbar = True Then
            Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isshowWord", 1)
        Else
            Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isshowWord", 0)
        End If

        If Config.ChkOutlookbar = True Then
            Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isshowOutLook", 1)
        Else
            Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "isshowOutLook", 0)
        End If
        Config.SetXML(Path.ConfigPath("\settings.xml"), "ReadWindow", "SpellLetter", Config.ChkLetter)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "ReadWindow", "SpellWord", Config.ChkWord)
        Config.SetXML(Path.ConfigPath("\settings.xml"), "ReadWindow", "SpellSen", Config.ChkSentence)

        ' Reverses Init's mapping: 0 is written as "sentence" and any other value as "paragraph".
        If Config.StrReadBy = 0 Then
            Config.SetXML(Path.ConfigPath("\settings.xml"), "ReadSet", "ReadBy", "sentence")
        Else
            Config.SetXML(Path.ConfigPath("\settings.xml"), "ReadSet", "ReadBy", "paragraph")
        End If
        Config.SetXML(Path.ConfigPath("\settings.xml"), "FrmSet", "VoiceRate", Config.VoiceRate)
        ' Needs DocsCtrl, which exists only after Init has run.
        DocsCtrl.savelocalfilebyxml()

    End Sub

    ''' <summary>
    ''' Settings are saved before the process ends, so closing the app this way keeps the user's
    ''' choices.
    ''' </summary>
    Public Sub EndApplication()
        UnInit()

        ' Lets pending window messages run once before the exit.
        Application.DoEvents()

        ' Environment.Exit ends the process, including the login thread, without waiting for forms
        ' to close.
        System.Environment.Exit(0)
    End Sub

    ''' <summary>
    ''' Picks the first voice in Voice.Voices(False) whose network flag and display name both match,
    ''' and copies its index into Config.VoiceIndex.
    ''' </summary>
    Public Sub GetVoiceIndex(ByVal isnetvoice As Boolean, ByVal voicename As String)
        Dim v As ClsVoice.VoiceItem
        For Each v In Voice.Voices(False)
            If v.isnetvoice = isnetvoice And v.showname = voicename Then
                Voice.Voice = v
                Config.VoiceIndex = Voice.VoiceIndex
                Exit Sub
            End If
        Next

        ' Reached only when nothing matched; if no voice is chosen yet and any exist, the first
        ' one becomes current.
        If Voice.Voice Is Nothing Then
            If Voice.Voices(False).Length > 0 Then Voice.VoiceIndex = 0
        End If
    End Sub

    ''' <summary>
    ''' Fills the combo with the local voices in list order and selects the saved
    ''' Config.LocalVoiceIndex.
    ''' </summary>
    Public Sub AddLocalCombo(ByVal combo As ComboBox)

        combo.Items.Clear()

        For i As Integer = 0 To VoiceLocal.Count - 1
            combo.Items.Add(VoiceLocal(i).showname)
        Next

        ' Only an index past the last item is reset: to 0 when there are items, or to -1 when
        ' there are none, and a SelectedIndex of -1 leaves the combo without a selection. Example:
        ' a saved 5 with three voices becomes 0.
        If Config.LocalVoiceIndex > combo.Items.Count - 1 Then
            If combo.Items.Count < 1 Then
                Config.LocalVoiceIndex = -1
            Else
                Config.LocalVoiceIndex = 0
            End If
        End If

        combo.SelectedIndex = Config.LocalVoiceIndex
    End Sub

    ''' <summary>
    ''' Lists languages in a fixed order: the five built-in names first, then each other language
    ''' found in VoiceNet in the order it is first seen, so Config.NetVoiceLangIndex is a position
    ''' in that order.
    ''' </summary>
    Public Sub AddLangCombo(ByVal combo As ComboBox)

        combo.Items.Clear()

        Dim lang As New List(Of String)
        lang.Add("US English")
        lang.Add("UK English")
        lang.Add("French")
        lang.Add("German")
        lang.Add("Spanish")

        Dim i As Integer
        For i = 0 To VoiceNet.Count - 1
            If Not lang.Contains(VoiceNet(i).language) Then
                lang.Add(VoiceNet(i).language)
            End If
        Next

        For i = 0 To lang.Count - 1
            If Not combo.Items.Contains(lang) Then
                combo.Items.Add(lang(i))
            End If
        Next

        ' Same range rule as in AddLocalCombo: an index past the end becomes 0, or -1 when the
        ' list is empty.
        If Config.NetVoiceLangIndex > combo.Items.Count - 1 Then
            If combo.Items.Count < 1 Then
                Config.NetVoiceLangIndex = -1
            Else
                Config.NetVoiceLangIndex = 0
            End If
        End If
        combo.SelectedIndex = Config.NetVoiceLangIndex

    End Sub

    ''' <summary>
    ''' Lists only the network voices whose language equals the argument, so Config.NetVoiceIndex is
    ''' a position in this filtered list and not in VoiceNet.
    ''' </summary>
    Public Sub AddNetVoiceCombo(ByVal combo As ComboBox, ByVal language As String)
        combo.Items.Clear()

        For i As Integer = 0 To VoiceNet.Count - 1
            ' Example: with VoiceNet holding A (US English), B (UK English) and C (US English),
            ' asking for US English lists A and C, and index 1 means C, which is VoiceNet(2).
            If VoiceNet.Item(i).language = language Then
                combo.Items.Add(VoiceNet.Item(i).showname)
            End If
        Next

        If Config.NetVoiceIndex > combo.Items.Count - 1 Then
            If combo.Items.Count < 1 Then
                Config.NetVoiceIndex = -1
            Else
                Config.NetVoiceIndex = 0
            End If
        End If

        combo.SelectedIndex = Config.NetVoiceIndex

    End Sub

    ''' <summary>
    ''' Each call adds one to the wait count; only the first call while the form is hidden shows it.
    ''' </summary>
    Public Sub BeginGlobalWait()
        Invoke.InvokeInMainThread(Sub()
                                      GlobalWaitCount += 1

                                      ' A nested call made while the dialog is already up only
                                      ' adds to the count.
                                      If FrmWait.Visible Then
                                          Exit Sub
                                      End If

                                      ' ShowDialog runs its own message loop, so this lambda does
                                      ' not return until the dialog is closed, and DoEvents then
                                      ' runs once.
                                      FrmWait.ShowDialog()
                                      Application.DoEvents()
                                  End Sub)
    End Sub
    ''' <summary>
    ''' Each call takes one from the count, and the dialog closes once the count reaches zero;
    ''' CloseAll zeroes the count at once, however many waits are still open. Example: two Begin
    ''' calls need two End calls, or a single End with CloseAll.
    ''' </summary>
    Public Sub EndGlobalWait(Optional ByVal CloseAll As Boolean = False)
        Invoke.InvokeInMainThread(Sub()
                                      If CloseAll Then
                                          GlobalWaitCount = 0
                                      Else
                                          GlobalWaitCount -= 1
                                      End If

                                      If Not FrmWait.Visible Then
                                          Exit Sub
                                      End If

                                      ' The count is reset to 0 as the dialog closes, so a later
                                      ' BeginGlobalWait starts again from 1.
                                      If GlobalWaitCount <= 0 Then
                                          GlobalWaitCount = 0
                                          FrmWait.Close()
                                      End If
                                  End Sub)
    End Sub

    ''' <summary>
    ''' Static helpers with no state of their own; GetFontStyle reads the font flags from Config.
    ''' </summary>
    Public Class Utils

        ''' <summary>
        ''' Opens the path or link on a new thread, so the caller never waits for the shell or for
        ''' the program that opens it.
        ''' </summary>
        Public Shared Sub ProcessOpenFileOrDir(ByVal fileOrDirPath As String)
            Dim t As New Thread(Sub()
                                    Try
                                        ' Process.Start with only a path asks the system shell to
                                        ' open it with its default handler.
                                        Process.Start(fileOrDirPath)
                                    Catch ex As System.ComponentModel.Win32Exception
                                        ' Mono's shell open of a URL throws even where xdg-open is
                                        ' installed, so xdg-open is started by name. The quotes
                                        ' keep a # in the URL.
                                        Process.Start("xdg-open", """" & fileOrDirPath & """")
                                    End Try
                                End Sub)
            t.Start()
        End Sub

        ''' <summary>
        ''' Builds a region from one-pixel-high rectangles, each covering a run of non-transparent
        ''' pixels in a row, row by row; the result can shape a window from a bitmap.
        ''' </summary>
        Public Shared Function RegionFromPicture(ByVal Picture As Bitmap, ByVal TransparentColor As Color) As Region
            Dim pixel As Color
            Dim rect As Rectangle
            Dim inTransparent As Boolean
            Dim picWidth As Integer = Picture.Width
            Dim picHeight As Integer = Picture.Height
            Dim rgn As New Region()
            ' A new Region covers everything, so it is emptied before any runs are joined into it.
            rgn.MakeEmpty()
            rect = New Rectangle()
            rect.Height = 1
            Dim x As Integer = 0
            Dim y As Integer = 0

            ' Each row starts as if the pixel before it were transparent, so a row that begins
            ' with a solid pixel starts a new run at x = 0.
            For y = 0 To picHeight - 1
                inTransparent = True
                For x = 0 To picWidth - 1
                    pixel = Picture.GetPixel(x, y)
                    ' A run closes at the first transparent pixel after it, or at the last column.
                    ' Example: in a row T, O, O, T, T, T the run starts at x = 1 and closes at x =
                    ' 3, adding a rectangle at x 1 with width 2.
                    If pixel = TransparentColor OrElse x = picWidth - 1 Then
                        If Not inTransparent Then
                            rect.Width = x - rect.X
                            rgn.Union(rect)
                        End If
                    Else
                        ' Only the first solid pixel after a transparent one sets the start, so a
                        ' run keeps its first x and the current row's y.
                        If inTransparent Then
                            rect.X = x
                            rect.Y = y
                        End If
                    End If
                    ' Remembers whether this pixel was transparent, so the next pixel can tell if
                    ' a run starts or ends.
                    inTransparent = (pixel = TransparentColor)
                Next
            Next

            Return rgn
        End Function

        ''' <summary>
        ''' Joins the four flags in Config into one FontStyle; with none set it stays Regular.
        ''' </summary>
        Public Shared Function GetFontStyle() As FontStyle
            Dim style As FontStyle = FontStyle.Regular
            If Config.FontStyle_HasBold Then style = style Or FontStyle.Bold
            If Config.FontStyle_HasItalic Then style = style Or FontStyle.Italic
            If Config.FontStyle_HasStrikethru Then style = style Or FontStyle.Strikeout
            If Config.FontStyle_HasUnderline Then style = style Or FontStyle.Underline
            Return style
        End Function

        ''' <summary>
        ''' Returns a boxed Boolean. It is True only when there is exactly one "@", both sides are
        ''' non-empty and use only letters, digits, "_", "-" and ".", neither side starts or ends
        ''' with a dot, the domain has a dot, its last label is 2 or 3 characters long and the
        ''' address has no "..".
        ''' </summary>
        Public Shared Function IsValidEmail(ByVal email As String) As Object
            Dim i
            Dim c
            Dim isValid As Object = True
            Dim part
            Dim parts As Object = Split(email, "@")

            ' Split gives one more part than there are "@" signs, so an upper bound of 1 means
            ' exactly one "@"; "a@b@c" gives 2 and fails.
            If UBound(parts) <> 1 Then
                isValid = False
            Else
                For Each part In parts
                    If Len(part) <= 0 Then
                        isValid = False
                        Return isValid
                    End If
                    For i = 1 To Len(part)
                        c = LCase(Mid(part, i, 1))
                        ' Each character is lowered first, so capital letters pass the letter
                        ' test, and IsNumeric admits the digits 0 to 9.
                        If InStr("abcdefghijklmnopqrstuvwxyz_-.", c) <= 0 And Not IsNumeric(c) Then
                            isValid = False
                            Return isValid
                        End If
                    Next
                    If Left(part, 1) = "." Or Right(part, 1) = "." Then
                        isValid = False
                        Return isValid
                    End If
                Next

                ' The domain must contain at least one dot.
                If InStr(parts(1), ".") <= 0 Then
                    isValid = False
                Else
                    i = Len(parts(1)) - InStrRev(parts(1), ".")
                    If i <> 2 And i <> 3 Then
                        isValid = False
                    ElseIf InStr(email, "..") > 0 Then
                        isValid = False
                    End If
                End If
            End If

            Return isValid
        End Function

    End Class
End Module
