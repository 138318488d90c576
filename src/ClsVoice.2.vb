Imports System.ComponentModel
Imports System.IO.Directory

Public Class ClsVoice

    Public Class VoiceItem
        Public Property language As String
        Public Property displayname As String
        Public Property showname As String
        Public Property spell As String
        Public Property sex As String
        Public Property isnetvoice As Boolean
        Public Property island As String

        ''' <summary>
        ''' Argument order differs from property order: spell comes before showname.
        ''' </summary>
        Public Sub SetData(ByVal language As String, ByVal displayname As String, ByVal spell As String, _
                           ByVal sex As String, ByVal showname As String, ByVal isnetvoice As Boolean, _
                           ByVal island As String)
            Me.language = language
            Me.displayname = displayname
            Me.spell = spell
            Me.sex = sex
            Me.showname = showname
            Me.isnetvoice = isnetvoice
            Me.island = island
        End Sub
    End Class

    Public Voice As VoiceItem
    ''' <summary>
    ''' Starts at -1, outside any valid array index.
    ''' </summary>
    Public VoiceIndex As Integer = -1

    ''' <summary>
    ''' Builds a new array each call, local voices before online ones, so online positions start
    ''' after VoiceLocal.Count.
    ''' </summary>
    Public Function Voices(ByVal reload As Boolean) As VoiceItem()
        Dim result As New List(Of VoiceItem)
        result.AddRange(VoiceLocal)
        result.AddRange(VoiceNet)

        Return result.ToArray()
    End Function

End Class
