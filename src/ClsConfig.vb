Imports System.ComponentModel

''' <summary>
''' The program's settings in memory, bound by name to the forms' controls, and the reader and
''' writer of settings.xml (one element per section, one child element per key).
''' </summary>
Public Class ClsConfig
    Implements INotifyPropertyChanged

    ''' <summary>
    ''' Raised only from SetField, and only when the stored value really changes. The argument is
    ''' the property's name, except that all four style flags report "FontStyle".
    ''' </summary>
    Public Event PropertyChanged As PropertyChangedEventHandler Implements INotifyPropertyChanged.PropertyChanged
    ' Mono's simple bindings follow a property's own Changed event, not PropertyChanged. The
    ' buttons bound to IsReading and IsCanChangeVoiceSet, the settings' hotkey rows bound to
    ' MoreHotKeyEnable, the font labels, which SaveSettings builds the font from, and its preview,
    ' whose font is written back when the window closes, need these.
    Public Event IsReadingChanged As EventHandler
    Public Event IsCanChangeVoiceSetChanged As EventHandler
    Public Event MoreHotKeyEnableChanged As EventHandler
    Public Event FontNameChanged As EventHandler
    Public Event FontSizeChanged As EventHandler
    Public Event FontChanged As EventHandler

    Public Property IsNetVoice As Boolean
    ''' <summary>
    ''' Local voice is the default. The voice-select handlers set IsLocalVoice and IsNetVoice
    ''' together, one true and one false.
    ''' </summary>
    Public Property IsLocalVoice As Boolean = True
    Public Property VoiceIndex As Integer
    Public Property LocalVoiceIndex As Integer
    Public Property NetVoiceLangIndex As Integer
    Public Property NetVoiceIndex As Integer
    Public Property StrReadBy As Integer
    Public Property OptionControl As Integer
    Public Property MP3Ogg As Integer
    Public Property SimplyControl As Integer
    Public Property Format As String = "SAFT22kHz16BitMono"
    Public Property LastDocIndex As Integer
    Public Property ChkLetter As Boolean
    Public Property ChkWord As Boolean
    Public Property ChkSentence As Boolean
    Public Property ChkWordbar As Boolean
    Public Property ChkPPTbar As Boolean
    Public Property ChkOutlookbar As Boolean
    Public Property ChkExcelbar As Boolean
    Public Property chkIEHighlight As Boolean
    Public Property ChkFireFoxBar As Boolean
    Public Property IgnoreAllCapitalWordsBtn As Boolean
    Public Property IgnoreFirstCapitalWordsBtn As Boolean
    Public Property IgnoreInternetAddressesBtn As Boolean
    Public Property IgnoreHtmlTagsBtn As Boolean
    Public Property IgnoreHyphenatedWordsBtn As Boolean
    Public Property IgnoreMixedCapsWordsBtn As Boolean
    Public Property IgnoreMixedDigitWordsBtn As Boolean
    Public Property IgnoreFileNamesBtn As Boolean
    Public Property IgnoreRepeatWords As Boolean
    Public Property SimpleItemList As New List(Of String) From {"Low", "Medium", "High"}
    ''' <summary>
    ''' These account strings start as "" rather than Nothing, so callers can compare or concatenate
    ''' them before anything is loaded.
    ''' </summary>
    Public Property LoginType As String = ""
    Public Property UserEmail As String = ""
    Public Property UserPassword As String = ""
    Public Property UserName As String = ""
    Public Property FBId As String = ""
    Public Property FBInfo As String = ""
    Public Property FBPicUrl As String = ""

    Private _isReading, _moreHotKeyEnable, _bold, _italic, _strikethru, _underline As Boolean
    ''' <summary>
    ''' Starts true so the buttons bound to it are enabled at start-up. ChangeState("play") and
    ''' ChangeState("pause") set it false, and ChangeState("stop") sets it true again.
    ''' </summary>
    Private _isCanChangeVoiceSet As Boolean = True
    Private _voiceRate As Integer
    Private _fontName As String = "Arial"
    Private _fontSize As Single = 12
    ''' <summary>
    ''' Matches the defaults of _fontName and _fontSize, but the three are kept apart. Setting Font
    ''' never updates FontName or FontSize here, and setting those never rebuilds Font.
    ''' </summary>
    Private _font As New Font("Arial", 12)
    Private _foreColor As Color = Color.Black
    Private _backColor As Color = Color.White
    Private _highlight As Color = Color.Yellow

    ''' <summary>
    ''' The audio formats the voice can write, for the settings' format list.
    ''' </summary>
    Public ReadOnly Property AdvancedItemList As String()
        Get
            ' Not cached: each read asks G.Voice again, so the list follows the current voice.
            Return G.Voice.GetSupportFormats()
        End Get
    End Property

    Public Property IsReading As Boolean
        Get
            Return _isReading
        End Get
        Set(value As Boolean)
            ' SetField may skip PropertyChanged when the value is unchanged, but IsReadingChanged
            ' is raised on every set, even a repeated one. PropertyChanged always comes first.
            SetField(_isReading, value, "IsReading")
            RaiseEvent IsReadingChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property IsCanChangeVoiceSet As Boolean
        Get
            Return _isCanChangeVoiceSet
        End Get
        Set(value As Boolean)
            SetField(_isCanChangeVoiceSet, value, "IsCanChangeVoiceSet")
            RaiseEvent IsCanChangeVoiceSetChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property MoreHotKeyEnable As Boolean
        Get
            Return _moreHotKeyEnable
        End Get
        Set(value As Boolean)
            SetField(_moreHotKeyEnable, value, "MoreHotKeyEnable")
            RaiseEvent MoreHotKeyEnableChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property VoiceRate As Integer
        Get
            Return _voiceRate
        End Get
        Set(value As Integer)
            ' VoiceRate has no Changed event of its own, so only PropertyChanged listeners see a
            ' new rate.
            SetField(_voiceRate, value, "VoiceRate")
        End Set
    End Property

    Public Property FontName As String
        Get
            Return _fontName
        End Get
        Set(value As String)
            SetField(_fontName, value, "FontName")
            RaiseEvent FontNameChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property FontSize As Single
        Get
            Return _fontSize
        End Get
        Set(value As Single)
            SetField(_fontSize, value, "FontSize")
            RaiseEvent FontSizeChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property Font As Font
        Get
            Return _font
        End Get
        Set(value As Font)
            ' Font overrides Equals to compare name, size, style and unit. A new Font with the
            ' same attributes therefore raises no PropertyChanged, though FontChanged is still
            ' raised.
            SetField(_font, value, "Font")
            RaiseEvent FontChanged(Me, EventArgs.Empty)
        End Set
    End Property

    Public Property FontStyle_HasBold As Boolean
        Get
            Return _bold
        End Get
        Set(value As Boolean)
            ' Reporting the name "FontStyle" makes anything bound to the read-only FontStyle
            ' string refresh when any one of the four flags changes.
            SetField(_bold, value, "FontStyle")
        End Set
    End Property

    Public Property FontStyle_HasItalic As Boolean
        Get
            Return _italic
        End Get
        Set(value As Boolean)
            SetField(_italic, value, "FontStyle")
        End Set
    End Property

    Public Property FontStyle_HasStrikethru As Boolean
        Get
            Return _strikethru
        End Get
        Set(value As Boolean)
            SetField(_strikethru, value, "FontStyle")
        End Set
    End Property

    Public Property FontStyle_HasUnderline As Boolean
        Get
            Return _underline
        End Get
        Set(value As Boolean)
            SetField(_underline, value, "FontStyle")
        End Set
    End Property

    ''' <summary>
    ''' The style flags as the settings show them, for example "Bold, Italic".
    ''' </summary>
    Public ReadOnly Property FontStyle As String
        Get
            ' Built on each read from G.Utils.GetFontStyle, not from the four fields in this
            ' class. A flags value with no bits set reads as "Regular".
            Return G.Utils.GetFontStyle().ToString()
        End Get
    End Property

    Public Property picForeColor As Color
        Get
            Return _foreColor
        End Get
        Set(value As Color)
            SetField(_foreColor, value, "picForeColor")
        End Set
    End Property

    Public Property picBackColor As Color
        Get
            Return _backColor
        End Get
        Set(value As Color)
            SetField(_backColor, value, "picBackColor")
        End Set
    End Property

    Public Property picHighlight As Color
        Get
            Return _highlight
        End Get
        Set(value As Color)
            SetField(_highlight, value, "picHighlight")
        End Set
    End Property

    Private Sub SetField(Of T)(ByRef field As T, value As T, name As String)
        ' Object.Equals accepts Nothing on either side. Two Nothings count as equal, so no event
        ' is raised, and value types are compared by value after boxing.
        If Object.Equals(field, value) Then Exit Sub
        field = value
        ' The field is assigned before the event is raised, so handlers that read the property
        ' back see the new value.
        RaiseEvent PropertyChanged(Me, New PropertyChangedEventArgs(name))
    End Sub

    ''' <summary>
    ''' Returns the key's text, or defaultValue when the file, the section or the key is missing.
    ''' </summary>
    Public Function LoadXML(path As String, section As String, key As String, defaultValue As String) As String
        ' A missing file is not created here; only SetXML creates the file.
        If Not IO.File.Exists(path) Then Return defaultValue
        Dim doc As New Xml.XmlDocument
        ' A file that is not well-formed XML makes Load throw, and the exception is not caught
        ' here.
        doc.Load(path)
        ' The path is relative to the root element, whatever its name. For example, section
        ' "ReadSet" and key "FirstRun" find <ReadSet><FirstRun> under the root, and only the first
        ' match is used.
        Dim node As Xml.XmlNode = doc.DocumentElement.SelectSingleNode(section & "/" & key)
        If node Is Nothing Then Return defaultValue
        ' An element that exists but is empty returns "", not defaultValue.
        Return node.InnerText
    End Function

    ''' <summary>
    ''' Writes the value as text under section/key, making the file, section and key as needed.
    ''' </summary>
    Public Sub SetXML(path As String, section As String, key As String, value As Object)
        Dim doc As New Xml.XmlDocument
        If IO.File.Exists(path) Then
            doc.Load(path)
        Else
            ' Only a newly made file gets the root "settings". An existing file keeps its own
            ' root, and sections are looked up under it.
            doc.AppendChild(doc.CreateElement("settings"))
        End If
        Dim sec As Xml.XmlNode = doc.DocumentElement.SelectSingleNode(section)
        ' A new section is appended after any existing ones, and a new key is likewise appended
        ' after its existing siblings.
        If sec Is Nothing Then sec = doc.DocumentElement.AppendChild(doc.CreateElement(section))
        Dim node As Xml.XmlNode = sec.SelectSingleNode(key)
        If node Is Nothing Then node = sec.AppendChild(doc.CreateElement(key))
        ' CStr gives the text form of the value. For example, the False passed for FirstRun is
        ' stored as <FirstRun>False</FirstRun>, and LoadXML later returns "False".
        node.InnerText = CStr(value)
        ' Each call loads and rewrites the whole file, so saving N keys reads and writes the file
        ' N times.
        doc.Save(path)
    End Sub

End Class
