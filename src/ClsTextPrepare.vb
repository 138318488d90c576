' Prepares text for reading by cutting it into sentences, swapping configured source words for
' their replacement words, and mapping positions in the replaced text back to the original so the
' original words can be highlighted. Word pairs come from PE.xml and are written back by SaveXml;
' the abbreviation list (CA.xml) and separator list (SS.xml) are loaded on the first split.
' GetReplaceStr drives the flow: SplitSenStr cuts the text with GetCursorSentence, and InitReading
' runs GetPosInText on each sentence and records in PosD where each replacement lands. Pe_HL then
' reads PosD, pos, ReadNum and g_Pianyi, which InitReading resets, so it must follow InitReading
' on the text being read.
Option Strict Off
Option Explicit On
Imports Microsoft.VisualBasic
Imports System.Xml
Imports System.Windows.Forms
Public Class ClsTextPrepare
    ''' <summary>
    ''' One substitution: SourceWord is searched for in the text, ReplaceWord takes its place, and
    ''' Category is a label that LoadWordXml sets to "Default" when an entry has no third child.
    ''' </summary>
    Public Structure WordPair
        Dim SourceWord As String
        Dim ReplaceWord As String
        Dim Category As String
    End Structure
    ''' <summary>
    ''' Where one replacement sits in the replaced text: Dpos is its 1-based start, as Len/Mid
    ''' count, and Lg is the replacement's length.
    ''' </summary>
    Public Structure PosDinfo
        Dim Dpos As Integer
        Dim Lg As Integer
    End Structure
    ''' <summary>
    ''' One match found by GetPosInText: Position is the 1-based InStr index of the source word in
    ''' the original text, and AbbWord is the pair that matched.
    ''' </summary>
    Public Structure PosInfo
        Dim Position As Long
        Dim AbbWord As WordPair
    End Structure

    ''' <summary>
    ''' Raised by Pe_HL with a 0-based position in the original text plus startpos, and the length
    ''' to highlight.
    ''' </summary>
    Event pe_highlight(ByVal p As Integer, ByVal L As Integer)
    ''' <summary>
    ''' Index into PosD and pos of the replacement Pe_HL is waiting for; InitReading sets it to 0
    ''' and Pe_HL only ever increases it.
    ''' </summary>
    Public ReadNum As Integer
    ''' <summary>
    ''' Running sum of (ReplaceWord length minus SourceWord length) over replacements Pe_HL has
    ''' passed, subtracted to turn a replaced-text position into an original one; after "Dr." became
    ''' "Doctor" it holds 3.
    ''' </summary>
    Public g_Pianyi As Integer
    ''' <summary>
    ''' Matches for the text last given to InitReading, in ascending Position order; pos(i) and
    ''' PosD(i) describe the same replacement.
    ''' </summary>
    Public pos() As PosInfo
    Public PosD() As PosDinfo
    Private WordCommonAbb() As String
    Private SenSeperations() As String
    Public WordReplace() As WordPair
    Private SourceStrArray() As String
    Private ReplacedStrArray() As String
    Private g_Posinfo() As Integer
    Private g_Posinfo_total As Integer
    ''' <summary>
    ''' Offset added to every position Pe_HL raises; inside this class it changes only through
    ''' startpos.
    ''' </summary>
    Public m_StartPos As Integer
    Property startpos() As Integer
        Get
            Return (m_StartPos)
        End Get
        Set(ByVal value As Integer)
            m_StartPos = value
        End Set
    End Property

    ''' <summary>
    ''' Scratch XML fields; SaveXml and every loader overwrite XmlDoc and XmlMain, so none of them
    ''' may be relied on between calls.
    ''' </summary>
    Private XmlDoc As XmlDocument
    Private XmlMain As XmlElement
    Private XmlNodeT As XmlNode
    Private XmlNodeA As XmlNode
    Private XmlNodeB As XmlNode
    Private XmlNodeC As XmlNode

    Property Getwordreplace() As WordPair()
        Get
            Return (WordReplace)
        End Get
        Set(ByVal value As WordPair())
            WordReplace = value
        End Set
    End Property
    ''' <summary>
    ''' Rewrites PE.xml from WordReplace under a root named Xml, with one element per pair whose
    ''' children are FindWord, ReplaceWord and Category in that order. The readers use child indexes
    ''' 0, 1 and 2, not names, so the order matters. With WordReplace Nothing an empty root is
    ''' written, and the next load yields Nothing.
    ''' </summary>
    Public Sub SaveXml()
        If WordReplace IsNot Nothing Then
            ' Kill throws when the file does not exist, and this method has no error handler, so
            ' PE.xml must already be present.
            Kill(G.Path.ConfigPath("\PE.xml"))
            XmlDoc = New XmlDocument
            XmlMain = XmlDoc.CreateElement("Xml")

            For i = 0 To UBound(WordReplace)
                XmlNodeT = XmlDoc.CreateNode(XmlNodeType.Element, "", "W" & i, "")
                XmlNodeA = XmlDoc.CreateNode(XmlNodeType.Element, "", "FindWord", "")
                XmlNodeA.InnerText = WordReplace(i).SourceWord
                XmlNodeB = XmlDoc.CreateNode(XmlNodeType.Element, "", "ReplaceWord", "")
                XmlNodeB.InnerText = WordReplace(i).ReplaceWord
                XmlNodeC = XmlDoc.CreateNode(XmlNodeType.Element, "", "Category", "")
                XmlNodeC.InnerText = WordReplace(i).Category
                XmlNodeT.AppendChild(XmlNodeA)
                XmlNodeT.AppendChild(XmlNodeB)
                XmlNodeT.AppendChild(XmlNodeC)
                XmlMain.AppendChild(XmlNodeT)
                XmlNodeT = Nothing
                XmlNodeA = Nothing
                XmlNodeB = Nothing
                XmlNodeC = Nothing
            Next
            XmlDoc.AppendChild(XmlMain)
            XmlDoc.Save(G.Path.ConfigPath("\PE.xml"))
            System.Windows.Forms.Application.DoEvents()
            XmlDoc = Nothing
            XmlMain = Nothing
        Else
            Kill(G.Path.ConfigPath("\PE.xml"))
            XmlDoc = New XmlDocument
            XmlMain = XmlDoc.CreateElement("Xml")
            XmlDoc.AppendChild(XmlMain)
            XmlDoc.Save(G.Path.ConfigPath("\PE.xml"))
            System.Windows.Forms.Application.DoEvents()
            XmlDoc = Nothing
            XmlMain = Nothing
        End If

    End Sub


    ''' <summary>
    ''' Splits txtStr into sentences and stores each one's replaced form in ReplacedStrArray at the
    ''' same index as SourceStrArray. Each InitReading call overwrites pos and PosD, so after the
    ''' loop they describe only the last sentence.
    ''' </summary>
    Public Sub GetReplaceStr(ByVal txtStr As String)
        On Error Resume Next
        Dim i As Integer
        SourceStrArray = SplitSenStr(txtStr)
        For i = LBound(SourceStrArray) To UBound(SourceStrArray)
            ' At index 0 this first shrinks the array to one element, so entries from a longer
            ' earlier call are dropped.
            ReDim Preserve ReplacedStrArray(i)
            ReplacedStrArray(i) = InitReading(SourceStrArray(i))
        Next
    End Sub

    ''' <summary>
    ''' Loads any missing lists, then calls GetCursorSentence over and over, each call starting
    ''' where the previous sentence ended. The result is an array of sentences in text order.
    ''' </summary>
    Function SplitSenStr(ByVal StrSen As String) As String()
        On Error Resume Next
        If WordReplace Is Nothing Then LoadWordXml()
        If WordCommonAbb Is Nothing Then LoadWordCommonXml()
        If SenSeperations Is Nothing Then LoadSenSepXml()


        Dim rtCount As Long
        Dim countW As Integer = WordCommonAbb.Length
        Dim cursorPos_next As Long
        Dim item As String
        Dim rtStr() As String
        ' Periods inside any word in omitList do not end a sentence; that list is the common
        ' abbreviations followed by every configured source word, e.g. 2 abbreviations and 3 pairs
        ' fill indexes 0 to 4.
        Dim omitList() As String = WordCommonAbb.Clone


        For i As Integer = 0 To WordReplace.Length - 1
            ReDim Preserve omitList(countW + i)
            omitList(countW + i) = WordReplace(i).SourceWord
        Next

        Erase rtStr
        While True
            ' cursorPos_next is ByRef and comes back as the exclusive end of the returned
            ' sentence; on the next call the backward scan finds the separator just before it and
            ' starts the next sentence there.
            item = GetCursorSentence(cursorPos_next, StrSen, omitList, SenSeperations)

            If item IsNot Nothing Then

                ReDim Preserve rtStr(rtCount)
                rtStr(rtCount) = item
                rtCount += 1

                ' A Nothing return, meaning nothing is left but whitespace, also ends the loop
                ' below.
                If cursorPos_next = StrSen.Length Then
                    Exit While
                End If
            Else
                Exit While
            End If

            If cursorPos_next = -1 Then
                Exit While
            End If
        End While
        Return rtStr
    End Function


    ''' <summary>
    ''' Maps each start position to GetEndPos's result in the same slot; Nothing gives Nothing and
    ''' an empty array gives an empty copy.
    ''' </summary>
    Function GetEndPosList(ByVal text As String, ByRef pos() As Long) As Long()
        On Error Resume Next
        Dim i As Integer
        Dim endposlist() As Long
        If pos Is Nothing Then Return Nothing
        If pos.Length = 0 Then Return CType(pos.Clone, Long())
        endposlist = Nothing


        For i = 0 To pos.Length - 1
            ReDim Preserve endposlist(i)
            endposlist(i) = GetEndPos(text, pos(i))
        Next

        Return endposlist

    End Function

    ''' <summary>
    ''' Scans forward from 0-based pos for the first character in a fixed list of ASCII and
    ''' full-width sentence marks and returns the index just after it. Characters whose surrounding
    ''' word is a common abbreviation are skipped. With "Mr." listed, "Mr. Li ran." from 0 skips the
    ''' period at 2 and returns 11. If pos is at or past the end, the text length is returned; if no
    ''' mark is found, no Return runs and the result is 0.
    ''' </summary>
    Function GetEndPos(ByVal text As String, ByVal pos As Long) As Long
        On Error Resume Next
        If WordCommonAbb Is Nothing Then LoadWordCommonXml()
        Dim i As Integer
        Dim currentpos As Long
        Dim sepList() As String = New String() {" ", vbTab, vbLf, vbCr}


        Dim senSeps() As String = New String() {",", ".", "!", "?", "，", "。", "！", "？", vbLf}
        If pos >= text.Length Then
            Return text.Length
        End If

        For i = pos To text.Length - 1
            If i = text.Length Then
                If currentpos = text.Length Then
                    Return -1
                End If
                Return currentpos
            End If

            If IsInStrArray(GetCursorWord(i, text, sepList), WordCommonAbb) Then
                Continue For
            End If

            If IsInStrArray(text.Substring(i, 1), senSeps) Then
                Return i + 1
            End If

        Next

    End Function
    ''' <summary>
    ''' Returns the sentence holding 0-based cursorPos by scanning back to the previous separator
    ''' and forward to the next one. A "." between digits or inside an omitList word is not a
    ''' separator. Assuming "." is in senSeps, "It is 3.5 kg. Next" from 0 gives "It is 3.5 kg." and
    ''' cursorPos 13; from 13 it gives "Next".
    ''' </summary>
    Function GetCursorSentence(ByRef cursorPos As Long, ByVal text As String, ByVal omitList() As String, ByVal senSeps() As String) As String


        On Error Resume Next

        Dim i As Integer
        Dim i2 As Integer
        Dim i3 As Integer
        Dim sepList() As String = New String() {" ", vbTab, vbLf, vbCr}
        If cursorPos > text.Length Or cursorPos < 0 Then
            Throw New ArgumentOutOfRangeException("cursorPos")
        End If

        Dim textLength As Integer = text.Length
        Dim senStart As Long = 0
        Dim senEnd As Long = textLength

        '提示:substring与Mid，InStr函数的计起点不同

        For i = cursorPos To 0 Step -1
            If i = 0 Then
                senStart = 0
                Exit For
            End If

            ' The backward scan tests the character before i, so senStart ends up just after the
            ' separator, never on it.
            If IsInStrArray(text.Substring(i - 1, 1), senSeps) Then
                Select Case text.Substring(i - 1, 1)
                    Case "."
                        If IsNumberPoint(i - 1, text) Then
                            Continue For
                        End If
                        If omitList IsNot Nothing Then
                            If IsInStrArray(GetCursorWord(i - 1, text, sepList), omitList) Then
                                Continue For
                            End If
                        End If
                End Select
                '是符结束符
                senStart = i
                Exit For
            End If
        Next

        '修正分隔符出现多次,由于省略符的原因可能重复出现.通过这段代码进行过滤.
        For i = cursorPos To textLength
            If i = textLength Then
                senEnd = textLength
                Exit For
            End If

            If IsInStrArray(text.Substring(i, 1), senSeps) Then

                Select Case text.Substring(i, 1)
                    Case "."
                        If IsNumberPoint(i, text) Then
                            Continue For
                        End If
                        If omitList IsNot Nothing Then
                            If IsInStrArray(GetCursorWord(i, text, sepList), omitList) Then
                                Continue For
                            End If
                        End If
                End Select
                ' If everything from senStart up to this separator is itself separators, the scan
                ' goes on, so "!!Hi." from 0 yields the whole string rather than "!".
                Dim onlySeparators As Boolean = True
                For i2 = senStart To i
                    If Not IsInStrArray(text.Substring(i2, 1), senSeps) Then
                        onlySeparators = False
                        Exit For
                    End If
                Next

                If onlySeparators Then
                    Continue For
                End If
                '是符结束符

                senEnd = i + 1
                Exit For
            End If
        Next
        '修正空白字符，去除句首的空白字符。
        For i3 = senStart To senEnd
            If i3 < textLength Then
                If Not IsInStrArray(text.Substring(i3, 1), sepList) Then

                    senStart = i3
                    Exit For
                End If
            End If
        Next

        ' The caller resumes from senEnd, the index just past the separator that closed this
        ' sentence.
        cursorPos = senEnd
        If senStart < senEnd Then
            Return text.Substring(senStart, senEnd - senStart)
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Plain linear search comparing with the = operator, so an entry matches only a string equal
    ''' to it in full.
    ''' </summary>
    Private Shared Function IsInStrArray(ByVal item As String, ByVal list() As String) As Boolean
        On Error Resume Next

        Dim i As String

        For Each i In list
            If item = i Then Return True
        Next i
        Return False

    End Function


    ''' <summary>
    ''' True only for a "." with a numeric character on each side, as in "3.5"; a point at the first
    ''' or last index never qualifies.
    ''' </summary>
    Private Function IsNumberPoint(ByVal pos As Integer, ByVal text As String) As Boolean
        If pos > 0 And pos < text.Length - 1 Then
            If IsNumeric(text.Substring(pos - 1, 1)) And IsNumeric(text.Substring(pos + 1, 1)) Then
                Return True
            End If
        End If
        Return False
    End Function
    ''' <summary>
    ''' Widens left and right from cursorPos to the nearest sepList character and returns the
    ''' characters in between. In "see Mr. Li", cursorPos 6 gives "Mr.", and if nothing lies between
    ''' the two bounds the result is "".
    ''' </summary>
    Public Function GetCursorWord(ByVal cursorPos As Long, ByVal text As String, ByVal sepList() As String) As String
        On Error Resume Next



        Dim startpos As Integer
        Dim endpos As Integer
        Dim i As Integer

        For i = cursorPos To 0 Step -1
            If i = 0 Then
                startpos = 0
                Exit For
            End If

            If IsInStrArray(text.Substring(i - 1, 1), sepList) Then
                startpos = i
                Exit For


            End If
        Next

        ' The loop runs one past the last index so the i = text.Length branch can end the word at
        ' the end of the text.
        For i = cursorPos To text.Length - 1 + 1
            If i = text.Length Then
                endpos = text.Length
                Exit For
            End If

            If IsInStrArray(text.Substring(i, 1), sepList) Then
                endpos = i
                Exit For
            End If
        Next

        If startpos < endpos Then
            GetCursorWord = text.Substring(startpos, endpos - startpos)
        Else
            GetCursorWord = ""
        End If

    End Function

    ''' <summary>
    ''' Builds the replaced text by copying the original between matches and appending each
    ''' ReplaceWord. PosD records where each replacement lands in the new text. For "Dr. Li" with
    ''' "Dr."→"Doctor": Position 1, tempText "Doctor", currentpos 4, Dpos 1, Lg 6; the tail " Li"
    ''' then gives "Doctor Li".
    ''' </summary>
    Public Function InitReading(ByVal RtText As String) As String
        On Error Resume Next
        Dim i As Integer

        Dim currentpos As Integer
        Dim tempText As String
        InitReading = ""

        Call GetPosInText(RtText, WordReplace, pos)
        tempText = ""
        currentpos = 1

        If pos IsNot Nothing Then
            ReDim PosD(UBound(pos))
            For i = 0 To UBound(pos)
                ' The Mid length is the gap from the end of the last match to the start of this
                ' one, which assumes pos is in ascending order.
                tempText = tempText & Mid(RtText, currentpos, pos(i).Position - currentpos) & pos(i).AbbWord.ReplaceWord
                currentpos = pos(i).Position + Len(pos(i).AbbWord.SourceWord)
                PosD(i).Dpos = Len(tempText) - Len(pos(i).AbbWord.ReplaceWord) + 1
                PosD(i).Lg = Len(pos(i).AbbWord.ReplaceWord)
            Next i
            tempText = tempText & Mid(RtText, currentpos, Len(RtText) - currentpos + 1)
            Debug.Print(tempText)
        Else

            tempText = RtText

            PosD = Nothing
        End If
        ' A new text starts highlighting from the first replacement with no offset.
        ReadNum = 0
        g_Pianyi = 0
        If tempText <> "" Then
            ' CR and LF each become one space, so the length and every PosD offset stay the same.
            InitReading = Replace(tempText, vbCr, " ")
            InitReading = Replace(InitReading, vbLf, " ")
        End If

    End Function


    ''' <summary>
    ''' Lists every whole-word, case-sensitive occurrence of each source word as a 1-based position,
    ''' then sorts by position. When wordList is Nothing it is filled from PE.xml, with SourceWord
    ''' and ReplaceWord only. Any exception is swallowed, leaving posList as far as it was built.
    ''' </summary>
    Public Sub GetPosInText(ByVal text As String, ByRef wordList() As WordPair, ByRef posList() As ClsTextPrepare.PosInfo)
        Dim i As Integer
        Dim j As Integer
        Dim pos As Integer
        Dim number As Integer

        Try


            ' Cleared first, so empty or whitespace-only text and an empty list both return
            ' Nothing.
            posList = Nothing
            GC.Collect()


            number = 0

            If text.Trim = "" Then Return


            If wordList Is Nothing Then

                Dim xdoc As XmlDocument
                Dim xroot As XmlElement
                xdoc = New XmlDocument
                xdoc.XmlResolver = Nothing
                xdoc.Load(G.Path.ConfigPath("\PE.xml"))
                xroot = xdoc.ChildNodes.Item(0)

                If xroot.ChildNodes.Count = 0 Then
                    wordList = Nothing

                Else
                    For i = 0 To xroot.ChildNodes.Count - 1
                        ReDim Preserve wordList(i)
                        wordList(i).SourceWord = xroot.ChildNodes.Item(i).ChildNodes(0).InnerText
                        wordList(i).ReplaceWord = xroot.ChildNodes.Item(i).ChildNodes(1).InnerText

                    Next
                End If


            End If

            If wordList Is Nothing Then
                posList = Nothing
                Return
            End If


            Dim item As ClsTextPrepare.WordPair
            For Each item In wordList
                pos = 1
                Do
                    pos = InStr(pos, text, item.SourceWord, vbBinaryCompare)

                    If pos = 0 Then Exit Do
                    '检查是否是完整的单词。

                    If Not IsAbbWordFinish(text, item.SourceWord, pos) Then
                        ' A hit that is part of a longer word is skipped by searching again one
                        ' character further on.
                        pos = pos + 1
                        Continue Do
                    Else
                        '检查定位单词后面的字母和原字母是否一致，不一致的话，则不添加到列表中。
                        If item.SourceWord.Length > 1 Then
                            If Mid(text, pos + 1, item.SourceWord.Length - 1) <> Mid(item.SourceWord, 2, item.SourceWord.Length - 1) Then
                                Continue Do
                            End If
                        End If
                        ReDim Preserve posList(number)
                        posList(number).Position = pos
                        posList(number).AbbWord = item
                        number = number + 1
                        ' Advancing by one, not by the word length, also finds overlapping
                        ' occurrences of the same word.
                        pos = pos + 1
                    End If
                Loop

            Next
            If posList IsNot Nothing Then
                Dim ts As ClsTextPrepare.PosInfo
                ' Exchange sort into ascending Position order, which InitReading needs because it
                ' walks the text left to right; only Position, SourceWord and ReplaceWord are
                ' swapped.
                For i = 0 To posList.Length - 2
                    For j = i To posList.Length - 1
                        If posList(i).Position > posList(j).Position Then
                            ts = Nothing
                            ts.AbbWord = Nothing
                            ts.Position = posList(i).Position
                            ts.AbbWord.SourceWord = posList(i).AbbWord.SourceWord
                            ts.AbbWord.ReplaceWord = posList(i).AbbWord.ReplaceWord
                            posList(i).Position = posList(j).Position
                            posList(i).AbbWord.SourceWord = posList(j).AbbWord.SourceWord
                            posList(i).AbbWord.ReplaceWord = posList(j).AbbWord.ReplaceWord
                            posList(j).Position = ts.Position
                            posList(j).AbbWord.SourceWord = ts.AbbWord.SourceWord
                            posList(j).AbbWord.ReplaceWord = ts.AbbWord.ReplaceWord

                        End If
                    Next
                Next
            End If
        Catch ex As Exception


        End Try
    End Sub
    ''' <summary>
    ''' Fills WordReplace from the first node of PE.xml, reading each entry's children by index; a
    ''' missing third child gives Category "Default", and an empty root gives Nothing.
    ''' </summary>
    Private Sub LoadWordXml()
        Dim i As Integer
        Dim xdoc As XmlDocument
        xdoc = New XmlDocument
        ' With no resolver, external resources named in the file are not fetched while loading.
        xdoc.XmlResolver = Nothing
        xdoc.Load(G.Path.ConfigPath("\PE.xml"))
        XmlMain = xdoc.ChildNodes.Item(0)

        If XmlMain.ChildNodes.Count = 0 Then
            WordReplace = Nothing

        Else
            For i = 0 To XmlMain.ChildNodes.Count - 1
                ReDim Preserve WordReplace(i)
                WordReplace(i).SourceWord = XmlMain.ChildNodes.Item(i).ChildNodes(0).InnerText
                WordReplace(i).ReplaceWord = XmlMain.ChildNodes.Item(i).ChildNodes(1).InnerText
                If XmlMain.ChildNodes.Item(i).ChildNodes(2) Is Nothing Then
                    WordReplace(i).Category = "Default"
                Else
                    WordReplace(i).Category = XmlMain.ChildNodes.Item(i).ChildNodes(2).InnerText
                End If

            Next
        End If
    End Sub

    ''' <summary>
    ''' Each child's InnerText in CA.xml becomes one common abbreviation; an empty root leaves
    ''' WordCommonAbb Nothing.
    ''' </summary>
    Private Sub LoadWordCommonXml()
        Dim i As Integer
        XmlDoc = New XmlDocument
        XmlDoc.XmlResolver = Nothing
        XmlDoc.Load(G.Path.AppPath("\CA.xml"))
        XmlMain = XmlDoc.ChildNodes.Item(0)

        If XmlMain.ChildNodes.Count = 0 Then
            WordCommonAbb = Nothing

        Else
            For i = 0 To XmlMain.ChildNodes.Count - 1
                ReDim Preserve WordCommonAbb(i)
                WordCommonAbb(i) = XmlMain.ChildNodes.Item(i).InnerText

            Next
        End If
    End Sub
    ''' <summary>
    ''' Each child's InnerText in SS.xml becomes one separator. They are compared with single
    ''' characters taken by Substring(i, 1), so only one-character entries can ever match.
    ''' </summary>
    Private Sub LoadSenSepXml()
        Dim i As Integer
        XmlDoc = New XmlDocument
        XmlDoc.XmlResolver = Nothing
        XmlDoc.Load(G.Path.AppPath("\SS.xml"))
        XmlMain = XmlDoc.ChildNodes.Item(0)

        If XmlMain.ChildNodes.Count = 0 Then
            SenSeperations = Nothing
        Else
            For i = 0 To XmlMain.ChildNodes.Count - 1
                ReDim Preserve SenSeperations(i)
                SenSeperations(i) = XmlMain.ChildNodes.Item(i).InnerText

            Next

        End If

    End Sub

    ''' <summary>
    ''' Word-boundary test for a 1-based match: the character before must be in sepList and the one
    ''' after in sepList or ".". The start or end of the text counts as a boundary, so "Dr." inside
    ''' "ADr. " fails because of the "A".
    ''' </summary>
    Private Function IsAbbWordFinish(ByVal text As String, ByVal word As String, ByVal pos As Long) As Boolean
        On Error Resume Next
        Dim sepList() As String = New String() {" ", vbTab, vbLf, vbCr, "?", "!", ";", ":", ","}
        Dim sepListPrev() As String = sepList.Clone
        Dim sepListNext() As String = sepList.Clone
        ' Only the following side accepts ".", so a source word may be followed by a period but
        ' not preceded by one.
        ReDim Preserve sepListNext(9)
        sepListNext(9) = "."

        Dim i As Integer
        Dim j As Integer
        If pos > 1 Then
            For i = 0 To sepListPrev.Length - 1
                If Mid(text, pos - 1, 1) = sepListPrev(i) Then
                    Exit For
                End If
            Next
            If i = sepListPrev.Length Then Return False
        End If

        ' True only when at least one character follows the matched word.
        If ((pos + word.Length - 1) < text.Length) Then
            For j = 0 To sepListNext.Length - 1
                If Mid(text, pos + word.Length, 1) = sepListNext(j) Then
                    Exit For
                End If
            Next
            If j = sepListNext.Length Then Return False
        End If

        Return True

    End Function
    ''' <summary>
    ''' Loads PE.xml at once with no error handler, so constructing the class fails if the file
    ''' cannot be read.
    ''' </summary>
    Public Sub New()
        pos = Nothing
        Call LoadWordXml()
    End Sub

    ''' <summary>
    ''' Translates a 0-based position p in the replaced text into one in the original text and
    ''' raises pe_highlight. When p reaches the start of a replacement, the source word's start and
    ''' length are raised once and g_Pianyi grows by the length difference. With "Doctor Li" from
    ''' "Dr. Li", p 0 raises (0, 3) and p 7 raises 4, the "L" of "Li".
    ''' </summary>
    Public Sub Pe_HL(ByVal p As Long, ByVal L As Long)
        Dim sp As Long

        If startpos = 0 Then
            sp = startpos
        Else
            sp = startpos
        End If


        ' Without replacements, positions pass through with only the startpos offset.
        If PosD Is Nothing = False Then
            Do
                ' Dpos is 1-based and p is 0-based, hence the minus one; inside a replacement,
                ' positions after its first character raise nothing.
                If p >= PosD(ReadNum).Dpos - 1 And p <= PosD(ReadNum).Dpos + PosD(ReadNum).Lg - 1 Then

                    If p = PosD(ReadNum).Dpos - 1 Then
                        RaiseEvent pe_highlight(p - g_Pianyi + sp, Len(pos(ReadNum).AbbWord.SourceWord))
                        g_Pianyi = g_Pianyi + Len(pos(ReadNum).AbbWord.ReplaceWord) - Len(pos(ReadNum).AbbWord.SourceWord)
                        Application.DoEvents()
                    End If
                    Exit Sub
                ElseIf p > PosD(ReadNum).Dpos + PosD(ReadNum).Lg - 1 Then
                    ' ReadNum stays on the last entry and never goes back, so p must not decrease
                    ' between calls to InitReading.
                    If ReadNum >= UBound(PosD) Then
                        Exit Do
                    Else
                        ReadNum = ReadNum + 1
                    End If
                Else
                    Exit Do
                End If


            Loop
            RaiseEvent pe_highlight(p - g_Pianyi + sp, L)
        Else
            RaiseEvent pe_highlight(p + sp, L)
        End If

    End Sub

End Class
