' Holds a document's text and its sentence boundaries, and returns the current, next or previous
' sentence or paragraph as a string. It also remembers the character range it returned, so that
' range can be highlighted in a RichTextBox and later uncolored. setTotalString must run first: it
' stores the text and fills g_Posinfo with boundary offsets from the OpenNLP detector, thinned by
' reformpos. setStartpos and setReadBy then choose where reading starts and whether sentences or
' paragraphs are taken. getCurrentString, getNextString and getPrevStr write m_StartPos and
' m_EndPos as an inclusive range, which SetHighlight paints and ReturnColor later restores through
' m_LastStartPos and m_LastEndPos.
Imports System.IO
Imports System.Windows.Forms

Public Class ClsDocument
    Public bIsTextChanged As Boolean = False
    Public g_openflag As Boolean = False

    Public OFD As New OpenFileDialog
    Public m_Currentfile As String
    Public g_strLastDoc As String
    Public ErrPDFflag As Boolean = False

    Public SFD As New SaveFileDialog
    Public IsNewFile As Boolean = False
    Public g_filename As String
    Public g_txtstring As String
    Public startP As Integer
    Public _strReadBy As String
    ''' <summary>
    ''' Boundary offsets into g_txtstring in the detector's order. The reading methods append the
    ''' text length as a last entry when it is missing, so the array grows across calls.
    ''' </summary>
    Public g_Posinfo() As Integer
    ''' <summary>
    ''' Index of the last entry of g_Posinfo, recomputed by each reading method before it appends
    ''' the end-of-text entry.
    ''' </summary>
    Public g_Posinfo_total As Integer
    ''' <summary>
    ''' m_StartPos and m_EndPos bound the segment last returned, both inclusive, as offsets into
    ''' g_txtstring; every Mid call passes start + 1 because Mid counts from one.
    ''' </summary>
    Public m_StartPos As Long
    Public m_EndPos As Long
    ''' <summary>
    ''' SetHighlight sets both of these, and the reading methods also copy m_StartPos into
    ''' m_LastStartPos, which getNextString with Op 1 uses as its origin.
    ''' </summary>
    Public m_LastStartPos As Long
    Public m_LastEndPos As Long
    ''' <summary>
    ''' Built while each instance is constructed, so creating a ClsDocument loads the EnglishSD.nbin
    ''' model; setTotalString is its only user here.
    ''' </summary>
    Public Sd As OpenNLP.Tools.SentenceDetect.MaximumEntropySentenceDetector = New OpenNLP.Tools.SentenceDetect.EnglishMaximumEntropySentenceDetector(G.Path.AppPath("\EnglishSD.nbin")) 'SentenceDetector

    ''' <summary>
    ''' Paints the inclusive range m_StartPos..m_EndPos with the highlight color and records it for
    ''' ReturnColor, then collapses the selection; On Error Resume Next makes a failing step skip to
    ''' the next one.
    ''' </summary>
    Public Sub SetHighlight(ByVal rch As RichTextBox)
        On Error Resume Next
        rch.SelectionStart = m_StartPos
        ' Length is end - start + 1 because m_EndPos is inclusive; for start 55 and end 119 that
        ' selects 65 characters.
        rch.SelectionLength = m_EndPos - m_StartPos + 1
        rch.SelectionBackColor = G.Config.picHighlight

        m_LastStartPos = m_StartPos
        m_LastEndPos = m_EndPos
        rch.SelectionLength = 0
    End Sub

    ''' <summary>
    ''' Repaints the last highlighted range with the background color; it must run before the next
    ''' SetHighlight, which overwrites m_LastStartPos and m_LastEndPos and would leave the old range
    ''' colored.
    ''' </summary>
    Public Sub ReturnColor(ByVal rch As RichTextBox)
        On Error Resume Next
        rch.SelectionStart = m_LastStartPos
        rch.SelectionLength = m_LastEndPos - m_LastStartPos + 1
        If bIsTextChanged Then
            rch.SelectionBackColor = G.Config.picBackColor
            rch.SelectionLength = 0
        Else
            rch.SelectionBackColor = G.Config.picBackColor
            rch.SelectionLength = 0
            bIsTextChanged = False
        End If
    End Sub


    ''' <summary>
    ''' Must run before any reading method: it replaces the text and recomputes the boundaries, so
    ''' offsets taken from an earlier text no longer match.
    ''' </summary>
    Public Sub setTotalString(ByVal str As String)
        Me.g_txtstring = str
        Me.g_Posinfo = Me.Sd.SentencePositionDetect(g_txtstring)
        Me.g_Posinfo = Me.reformpos(g_Posinfo)
    End Sub

    ''' <summary>
    ''' Thins the boundaries so that the first kept one is at least 40 characters in and each later
    ''' one is at least 40 past the last kept one, merging short sentences into the next. For {10,
    ''' 55, 80, 120}: 10 is dropped, 55 kept, 80 dropped (25 past 55), 120 kept (65 past 55), giving
    ''' {55, 120}. If none qualifies, or the input is empty, the input array is returned as it came.
    ''' </summary>
    Public Function reformpos(ByVal res() As Integer) As Integer()
        Dim i As Integer
        Dim p As Integer = -1
        Dim Posinfo0() As Integer = Nothing
        Dim Posinfo As Integer()
        Posinfo = res
        Dim td As Integer
        For i = 0 To Posinfo.Length - 1
            If i = 0 Then
                If Posinfo(i) >= 40 Then
                    ReDim Preserve Posinfo0(0)
                    Posinfo0(0) = Posinfo(i)
                    p = i
                End If
            ElseIf p = -1 Then
                If Posinfo(i) >= 40 Then
                    ReDim Preserve Posinfo0(0)
                    Posinfo0(0) = Posinfo(i)
                    p = i
                End If
            ElseIf Posinfo(i) - Posinfo(p) >= 40 Then
                td = Posinfo0.Length
                ReDim Preserve Posinfo0(td)
                Posinfo0(td) = Posinfo(i)
                p = i
            Else
                Continue For
            End If
        Next
        If Posinfo0 Is Nothing Then
            Return res
        Else
            Return Posinfo0
        End If
    End Function
    '这个函数是取得上面的位置信息后，初始化欲分析的字符串的位置

    Public Sub setStartpos(ByVal pos As Integer)
        ' No check here; values outside 0..text length make getCurrentString throw.
        Me.startP = pos
    End Sub

    '定义函数的目的是为了设定读取的方式 1为阅读某个paragraph
    '也就是startP是paragraph起始位置；0为读sentence

    Public Sub setReadBy(ByVal S As Integer)
        ' Any other value leaves the previous mode, and while no mode is set the reading methods
        ' return an empty string.
        Select Case S
            Case 0
                Me._strReadBy = "sentence"
            Case 1 '当输入的是1时，表示从该paragraph起始位置读完整个paragraph
                Me._strReadBy = "paragraph"
        End Select
    End Sub

    ''' <summary>
    ''' Returns the segment that starts exactly at startP and runs to the next boundary (sentence
    ''' mode) or the next line feed (paragraph mode), and sets m_StartPos, m_EndPos and
    ''' m_LastStartPos to that range.
    ''' </summary>
    Public Function getCurrentString() As String
        Dim i As Integer
        ' If everything from startP on is whitespace, reading restarts from the top of the text
        ' instead of returning a blank segment.
        If Me.IsStringUnreadable(Right(Me.g_txtstring, Me.g_txtstring.Length - Me.startP)) Then
            Me.startP = 0
        End If

        If Me.startP > g_txtstring.Length Or Me.startP < 0 Then
            Throw New ArgumentOutOfRangeException("startP")
        End If

        Dim tempTxt As String = g_txtstring
        Dim TextLength As Integer = tempTxt.Length
        m_StartPos = Me.startP '设置开始位置，该处是默认的，因为是从一句的开始位置开始读的
        Me.g_Posinfo_total = g_Posinfo.Length - 1
        '先测试该string是否全部是标点
        If g_Posinfo.Length = 0 Then
            '这个是没有检测出标点符号，也可能是字符串太短
            Me.m_EndPos = TextLength
            Me.m_LastStartPos = Me.m_StartPos
            ' Mid clamps a length that runs past the end, so an m_EndPos equal to the text length
            ' still returns through the last character.
            Return Mid(tempTxt, m_StartPos + 1, m_EndPos - m_StartPos + 1)
        Else

            ' Appends the text length as a closing boundary so the last sentence has an end; the
            ' array keeps it, and this check stops it being added twice.
            If g_Posinfo(g_Posinfo.Length - 1) < tempTxt.Length Then
                ReDim Preserve g_Posinfo(g_Posinfo_total + 1)
                g_Posinfo(g_Posinfo_total + 1) = tempTxt.Length
            End If
        End If

        If g_Posinfo.Length = 0 Then
            m_EndPos = TextLength
        End If

        Select Case Me._strReadBy
            Case "sentence"
                For i = 0 To (g_Posinfo.Length - 1) '这个是找到起始位置的，换行符为停顿符，不考虑，2010 5 14
                    '但是在前段出现在这个程序返回空值
                    If Me.startP < g_Posinfo(i) Then
                        ' With boundaries {55, 120, 200} and startP 60, the first boundary past it
                        ' is 120, so m_EndPos is 119 and the segment is 60..119.
                        m_EndPos = g_Posinfo(i) - 1
                        Exit For
                    End If
                Next
                Dim tempstr As String
                ' Substring leaves out the character at m_EndPos; this copy only decides whether
                ' the segment is blank.
                tempstr = Trim(tempTxt.Substring(Me.m_StartPos, m_EndPos - m_StartPos)).Replace(vbCr, "") '2010 5 9
                tempstr = tempstr.Replace(vbLf, "") '2010 5 9
                '加一个判断，当temp只是 <><><><> 的标点时，那么跳过该段读下一段
                If Trim(tempstr) = "" Then
                    ' A blank segment is replaced by the one after boundary i, which is returned
                    ' even if it is blank too.
                    m_StartPos = g_Posinfo(i)
                    If i < g_Posinfo.Length - 1 Then
                        m_EndPos = g_Posinfo(i + 1) - 1
                    Else
                        m_EndPos = TextLength
                    End If
                End If
                Me.m_LastStartPos = Me.m_StartPos
                Return Mid(tempTxt, m_StartPos + 1, m_EndPos - m_StartPos + 1)

            Case "paragraph" '从当前位置找到整个paragraph的结尾，该结尾可能是'\n',也可能是文章的最后一个字符
                ' The loop runs up to TextLength itself, so reaching the end without a line feed
                ' still sets m_EndPos; a line feed that is found is included in the paragraph.
                For i = startP To TextLength
                    If i = TextLength Then
                        m_EndPos = TextLength
                        GoTo jump1
                    End If
                    If (tempTxt.Substring(i, 1) = vbLf) Then
                        Me.m_EndPos = i
                        GoTo jump1
                    End If
                Next
jump1:
                Me.m_LastStartPos = Me.m_StartPos
                Return Mid(tempTxt, m_StartPos + 1, m_EndPos - m_StartPos + 1)
            Case Else
        End Select

        ' Reached only when the reading mode is neither sentence nor paragraph.
        Return ""
    End Function
    'end getcurrentstring

    Public Function getNextString(ByVal Op As Integer) As String
        ' Returns the segment after the one containing the origin: Op 0 starts from startP, Op 1
        ' from m_LastStartPos, and any other Op from offset 0. It moves m_StartPos to the next
        ' boundary or paragraph start. An empty string means the end was reached or no mode is
        ' set, and any exception inside the Try also yields an empty string.
        Dim pos As Integer
        Select Case Op
            Case 0
                pos = Me.startP
            Case 1
                pos = Me.m_LastStartPos         '由（windows.click到windows.dblclick）
        End Select
        Dim ilop0, ilop1 As Integer
        Dim k As Integer
        Dim j As Integer

        If pos > g_txtstring.Length Or pos < 0 Then
            Throw New ArgumentOutOfRangeException("pos")
        ElseIf pos = g_txtstring.Length Then
            Return ""
        End If

        Dim txtstring As String = g_txtstring
        Dim TextLength As Integer = txtstring.Length
        Me.g_Posinfo_total = g_Posinfo.Length - 1
        ' No boundaries at all, so there is no next sentence.
        If g_Posinfo_total < 0 Then Return ""

        ' Ensures a boundary at the text's end so the last segment can be reached and closed.
        If g_Posinfo(g_Posinfo.Length - 1) < txtstring.Length Then
            ReDim Preserve g_Posinfo(g_Posinfo_total + 1)
            g_Posinfo(g_Posinfo_total + 1) = txtstring.Length
        End If

        Try
            Select Case _strReadBy
                Case "sentence"
                    If g_Posinfo.Length = 0 Then
                        Me.m_EndPos = TextLength
                        Me.m_LastStartPos = Me.m_StartPos
                        Return Mid(txtstring, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                    End If

                    For ilop0 = 0 To g_Posinfo.Length - 1
                        ' Boundaries are compared strictly: with {55, 120, 200} and pos 55, the
                        ' next segment starts at 120, because pos already sits on 55.
                        If pos < g_Posinfo(ilop0) Then
                            m_StartPos = g_Posinfo(ilop0)
                            GoTo jump1
                        End If
                    Next
jump1:
                    ' The end is one before the first boundary past the new start; when the new
                    ' start is the appended text length, nothing lies past it, m_EndPos becomes
                    ' the text length and Mid returns an empty string.
                    For ilop1 = 0 To g_Posinfo.Length - 1
                        If m_StartPos < g_Posinfo(ilop1) Then
                            m_EndPos = g_Posinfo(ilop1) - 1
                            GoTo jump2
                        Else
                            m_EndPos = TextLength
                        End If
                    Next
jump2:
                    Me.m_LastStartPos = Me.m_StartPos
                    Return Mid(txtstring, m_StartPos + 1, m_EndPos - m_StartPos + 1)

                Case "paragraph"
                    For ilop0 = pos To TextLength - 1           '此处ilop0应从pos处开始寻找，而不是0处，否则在小城镇一文中，每点击一处需要等待
                        '相当长的时间，再查找过程中进行到该段的最后一行用时较短，但其中仍包含'\n'，所以就需要该行后面的空行，使用参数可以解决问题即可 2010 5 7
                        If ilop0 = TextLength - 1 Then
                            Return ""
                        End If

                        If (txtstring.Substring(ilop0, 1) = vbLf) Then
                            ' Skips spaces, double quotes and further line feeds to find the first
                            ' character of the next paragraph; reaching the last character returns
                            ' an empty string.
                            For j = ilop0 + 1 To TextLength - 1
                                If j >= TextLength - 1 Then Return ""
                                If txtstring.Substring(j, 1) <> " " And txtstring.Substring(j, 1) <> """" And txtstring.Substring(j, 1) <> vbLf Then
                                    m_StartPos = j
                                    GoTo jump3
                                End If
                            Next
jump3:
                            ' The paragraph ends at the next line feed, which is included, or at
                            ' the text's end.
                            For k = m_StartPos + 1 To TextLength
                                If k = TextLength Then
                                    Me.m_EndPos = TextLength
                                    m_LastStartPos = m_StartPos
                                    Return Mid(txtstring, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                                End If
                                If txtstring.Substring(k, 1) = vbLf Then
                                    m_EndPos = k
                                    m_LastStartPos = m_StartPos
                                    Return Mid(txtstring, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                                End If
                            Next

                            Me.m_EndPos = TextLength
                            m_LastStartPos = m_StartPos
                            Return Mid(txtstring, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                        End If
                    Next

                Case Else
            End Select
        Catch ex As Exception
        End Try
        Return ""

    End Function
    'end getNextstring

    Public Function getNextStringByNet(ByVal Op As Integer) As String
        ' Computes the same next segment as getNextString, from the same Op origins, but keeps the
        ' range in locals. m_StartPos, m_EndPos and m_LastStartPos are left as they were, so a
        ' caller can look ahead without moving the highlight state. It still appends the
        ' end-of-text boundary to g_Posinfo.
        Dim endPos, startPos As Integer
        Dim pos As Integer
        Select Case Op
            Case 0
                pos = Me.startP
            Case 1
                pos = Me.m_LastStartPos
        End Select
        Dim i, j, k As Integer
        Dim lastStart As Integer

        If pos > g_txtstring.Length Or pos < 0 Then
            Throw New ArgumentOutOfRangeException("pos")
        ElseIf pos = g_txtstring.Length Then
            Return ""
        End If

        Dim txtstring As String = g_txtstring
        Dim TextLength As Integer = txtstring.Length
        Me.g_Posinfo_total = g_Posinfo.Length - 1
        If g_Posinfo_total < 0 Then Return ""
        If g_Posinfo(g_Posinfo.Length - 1) < txtstring.Length Then
            ReDim Preserve g_Posinfo(g_Posinfo_total + 1)
            g_Posinfo(g_Posinfo_total + 1) = txtstring.Length
        End If

        Try
            Select Case _strReadBy
                Case "sentence"
                    If g_Posinfo.Length = 0 Then
                        endPos = TextLength
                        lastStart = Me.m_StartPos
                        Return Mid(txtstring, m_StartPos + 1, endPos - m_StartPos + 1)
                    End If

                    For i = 0 To g_Posinfo.Length - 1
                        If pos < g_Posinfo(i) Then
                            startPos = g_Posinfo(i)
                            GoTo jump1
                        End If
                    Next
jump1:
                    For i = 0 To g_Posinfo.Length - 1
                        If startPos < g_Posinfo(i) Then
                            endPos = g_Posinfo(i) - 1
                            GoTo jump2
                        Else
                            endPos = TextLength
                        End If
                    Next
jump2:
                    lastStart = startPos
                    Return Mid(txtstring, startPos + 1, endPos - startPos + 1)

                Case "paragraph"
                    For i = pos To TextLength - 1           '此处i应从pos处开始寻找，而不是0处，否则在小城镇一文中，每点击一处需要等待
                        '相当长的时间，再查找过程中进行到该段的最后一行用时较短，但其中仍包含'\n'，所以就需要该行后面的空行，使用参数可以解决问题即可 2010 5 7
                        If i = TextLength - 1 Then
                            Return ""
                        End If

                        If (txtstring.Substring(i, 1) = vbLf) Then
                            For j = i + 1 To TextLength - 1
                                '此处的矛盾在于如果文章的最后一行前面有空格，循环中检测到空格则不会读，因此需要加入根据j++进行时间状态判断
                                If j >= TextLength - 1 Then Return ""
                                If txtstring.Substring(j, 1) <> " " And txtstring.Substring(j, 1) <> """" And txtstring.Substring(j, 1) <> vbLf Then
                                    startPos = j
                                    GoTo jump3
                                End If
                            Next
jump3:
                            For k = startPos + 1 To TextLength
                                If k = TextLength Then
                                    endPos = TextLength
                                    lastStart = startPos
                                    Return Mid(txtstring, startPos + 1, endPos - startPos + 1)
                                End If
                                If txtstring.Substring(k, 1) = vbLf Then
                                    endPos = k
                                    lastStart = startPos
                                    Return Mid(txtstring, startPos + 1, endPos - startPos + 1)
                                End If
                            Next
                            endPos = TextLength
                            lastStart = startPos
                            Return Mid(txtstring, startPos + 1, endPos - startPos + 1)
                        End If
                    Next
                Case Else
            End Select
        Catch ex As Exception
        End Try
        Return ""
    End Function

    'end getNextstring   //此处函数的相关处理完成，待于前面的函数相结合完成实际操作

    Public Function getPrevStr(ByVal Pos As Integer) As String '这个应该是获取前一段文字来着。。
        ' Returns the segment before the one containing Pos and moves m_StartPos and m_EndPos to
        ' it; a Pos of 0 gives an empty string. When Pos lies before the first boundary, the start
        ' becomes 0 but m_EndPos keeps its earlier value.
        Dim i, j, k As Integer
        Dim txtstring As String
        If Pos > g_txtstring.Length Or Pos < 0 Then
            Throw New ArgumentOutOfRangeException("pos")
        ElseIf Pos = 0 Then
            Return ""
        End If

        txtstring = g_txtstring
        Me.g_Posinfo_total = g_Posinfo.Length - 1
        ' With no boundaries the text's end becomes the only one.
        If g_Posinfo.Length = 0 OrElse g_Posinfo(g_Posinfo.Length - 1) < txtstring.Length Then
            ReDim Preserve g_Posinfo(g_Posinfo_total + 1)
            g_Posinfo(g_Posinfo_total + 1) = txtstring.Length
        End If

        Try
            Select Case Me._strReadBy
                Case "sentence"
                    If g_Posinfo.Length = 0 Then
                        Me.m_StartPos = 0
                        Return Mid(txtstring, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                    End If

                    ' With boundaries {55, 120, 200} and Pos 130, the end becomes 119 and the
                    ' start 55.
                    ' Past the last boundary, i ends at g_Posinfo.Length and the end is the last one.
                    For i = 0 To g_Posinfo.Length
                        If i = g_Posinfo.Length OrElse Pos < g_Posinfo(i) Then
                            If i = 0 Then
                                m_StartPos = 0
                                Return Mid(txtstring, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                            Else
                                Me.m_EndPos = g_Posinfo(i - 1) - 1
                                Exit For
                            End If
                        End If
                    Next

                    ' The largest boundary below the new end becomes the start, else 0; with Pos
                    ' 80 and {55, 120, 200}, the end is 54, no boundary lies below it, and the
                    ' segment is 0..54.
                    For i = g_Posinfo.Length - 1 To 0 Step -1
                        If Me.m_EndPos > g_Posinfo(i) Then
                            m_StartPos = g_Posinfo(i)
                            Exit For
                        Else
                            m_StartPos = 0
                        End If
                    Next
                    Return Mid(txtstring, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                Case "paragraph"
                    ' Walks back to a line feed whose preceding character is not another line
                    ' feed; that line feed closes the paragraph before Pos, becomes m_EndPos and
                    ' is part of the result, so runs of blank lines are passed over.
                    For i = Pos To 1 Step -1
                        If txtstring.Substring(i - 1, 1) = vbLf Then
                            ' A line feed at offset 0 makes that single character the previous
                            ' paragraph.
                            If i - 2 < 0 Then
                                Me.m_EndPos = 0
                            ElseIf txtstring.Substring(i - 2, 1) <> vbLf Then
                                Me.m_EndPos = i - 1
                            Else
                                Continue For
                            End If

                            ' Searches back from the end for the line feed that opens this
                            ' paragraph; if there is none, the paragraph starts at offset 0.
                            For k = Me.m_EndPos To 1 Step -1
                                If txtstring.Substring(k - 1, 1) = vbLf Then
                                    ' If the text between that line feed and the end is only
                                    ' whitespace, the search repeats from there, so blank
                                    ' stretches are skipped recursively.
                                    If IsStringUnreadable(g_txtstring.Substring(k, m_EndPos - k)) Then '2010 7 12
                                        Return getPrevStr(k)
                                    End If
                                    ' Leading spaces, double quotes and line feeds are left out of
                                    ' the returned paragraph.
                                    For j = k To Pos
                                        If txtstring.Substring(j, 1) <> " " And txtstring.Substring(j, 1) <> """" And txtstring.Substring(j, 1) <> vbLf Then
                                            Me.m_StartPos = j
                                            Return Mid(txtstring, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                                        End If
                                    Next
                                End If
                            Next
                            Me.m_StartPos = 0
                            Return Mid(txtstring, m_StartPos + 1, m_EndPos - m_StartPos + 1)
                        End If

                    Next

            End Select
        Catch ex As Exception
        End Try

        Return ""
    End Function


    ''' <summary>
    ''' True when IsNumeric accepts each neighbouring character, as with the point at pos 1 in 3.14;
    ''' pos 0 and the last index lack a neighbour and give False.
    ''' </summary>
    Public Function IsNumberPoint(ByVal pos As Integer, ByVal text As String) As Boolean
        If pos > 0 And pos < text.Length - 1 Then
            If IsNumeric(text.Substring(pos - 1, 1)) And IsNumeric(text.Substring(pos + 1, 1)) Then
                Return True
            End If
        End If
        Return False
    End Function

    Public Shared Function IsInStrArray(ByVal item As String, ByVal list() As String) As Boolean
        On Error Resume Next
        Dim i As String
        For Each i In list
            If item = i Then Return True
        Next
        Return False
    End Function

    'end isnumberpoint
    Public Shared Function IsStringUnreadable(ByVal str As String) As Boolean
        On Error Resume Next
        If str = "" Then Return True

        Dim ListOfUnreadChar() As String = {" ", vbLf, vbCr, vbTab}
        Dim i As Integer
        For i = 0 To Len(str) - 1
            If Not IsInStrArray(str.Substring(i, 1), ListOfUnreadChar) Then Return False
        Next
        Return True
    End Function

    ''' <summary>
    ''' Checks whether the character at pos belongs to one of a fixed list of abbreviations by
    ''' comparing the whitespace-delimited word around it. For "Mr. Smith" at pos 2 the word is
    ''' "Mr." and the result is True. The word must equal a list entry as a whole, so "Mr.," with a
    ''' trailing comma does not match.
    ''' </summary>
    Public Function IsAbblist(ByVal pos As Integer, ByVal text As String) As Boolean
        On Error Resume Next
        ' pos 0 has no preceding character, and pos at or past the second-to-last index is
        ' rejected as well.
        If pos = 0 Or pos >= text.Length - 1 Then
            Return False
        ElseIf text.Substring(pos - 1, 1) = " " Then    '用于识别缩写，缩写的确定是 mr. dr. ，即字母+句点 
            Return False                                   '这样的形式，因此排除token前面那个字符为空格的情况
        End If
        Dim ListOfAbb() As String
        Dim str As String

        str = GetNearestWord(pos, text)
        ListOfAbb = New String() {"Mr.", "Dr.", "a.m.", "p.m.", "A.M.", "P.M.", "A.D.", "B.C."}
        For Each AbbListItem As String In ListOfAbb
            If str = AbbListItem Then Return True
        Next
        Return False
    End Function

    'end for isAbblist

    Private Function GetNearestWord(ByVal pos As Integer, ByVal text As String) As String
        ' Extends left and right from pos to the nearest line feed, space or tab, or to the text's
        ' ends, and returns the characters between. It returns Nothing when that span is empty, as
        ' when pos sits on a space that follows another separator.
        On Error Resume Next
        Dim Startpos, Endpos As Integer
        Dim i As Integer
        For i = pos To 0 Step -1
            If i = 0 Then
                Startpos = 0
                Exit For
            ElseIf text.Substring(i - 1, 1) = vbLf Or text.Substring(i - 1, 1) = " " Or text.Substring(i - 1, 1) = vbTab Then
                Startpos = i
                Exit For
            End If
        Next
        For i = pos To text.Length
            If i = text.Length Then
                Endpos = text.Length
                Exit For
            ElseIf text.Substring(i, 1) = vbLf Or text.Substring(i, 1) = " " Or text.Substring(i, 1) = vbTab Then
                Endpos = i
                Exit For
            End If
        Next
        If Startpos < Endpos Then
            Return text.Substring(Startpos, Endpos - Startpos)
        Else
            Return Nothing
        End If
    End Function
    'End of get nearestword
End Class
