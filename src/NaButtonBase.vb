''' <summary>
''' Button base that defines the visual states a button can be drawn in, plus a set of image paths
''' with one path per state. Flags names the six states. ImageGroup stores a path for each state and
''' falls back to the normal path for any state whose own path was never set or was reset to
''' Nothing. A caller can therefore supply a single image and still get a path for every state.
''' </summary>
Public Class NaButtonBase
    Inherits System.Windows.Forms.Button


    ''' <summary>
    ''' Fixed values 0 to 5. NaCentButton switches on them to pick which ImageGroup path to set or
    ''' draw.
    ''' </summary>
    Public Enum Flags

        Normal = 0
        Hover = 1
        Down = 2
        Disable = 3
        Notify = 4
        Selected = 5

    End Enum


    ''' <summary>
    ''' Only NormalImagePath is a plain stored value. Every other state's getter returns its own
    ''' path when one is set and NormalImagePath otherwise. For example, with Normal set to "n.png"
    ''' and Hover never set, HoverImagePath reads "n.png". After Hover is set to "h.png" it reads
    ''' "h.png". Setting Hover back to Nothing makes it read "n.png" again.
    ''' </summary>
    Public Class ImageGroup
        Private _HoverImagePath As String = Nothing
        Private _DownImagePath As String = Nothing
        Private _DisableImagePath As String = Nothing
        Private _NotifyImagePath As String = Nothing
        Private _SelectedImagePath As String = Nothing
        Sub New()
            ' NormalImagePath already starts as Nothing. While it stays unset, every state getter
            ' without its own path also returns Nothing.
            NormalImagePath = Nothing
        End Sub
        Property NormalImagePath As String
        Property HoverImagePath As String
            Get
                If _HoverImagePath Is Nothing Then
                    Return NormalImagePath
                Else
                    Return _HoverImagePath
                End If
            End Get
            Set(value As String)
                _HoverImagePath = value
            End Set
        End Property
        Property DownImagePath As String
            Get
                If _DownImagePath Is Nothing Then
                    Return NormalImagePath
                Else
                    Return _DownImagePath
                End If
            End Get
            Set(value As String)
                _DownImagePath = value
            End Set
        End Property
        Property DisableImagePath As String
            Get
                If _DisableImagePath Is Nothing Then
                    Return NormalImagePath
                Else
                    Return _DisableImagePath
                End If

            End Get
            Set(value As String)
                _DisableImagePath = value
            End Set
        End Property
        Property NotifyImagePath As String
            Get
                If _NotifyImagePath Is Nothing Then
                    Return NormalImagePath
                Else
                    Return _NotifyImagePath
                End If
            End Get
            Set(value As String)
                _NotifyImagePath = value
            End Set
        End Property
        Property SelectedImagePath As String
            Get
                If _SelectedImagePath Is Nothing Then
                    Return NormalImagePath
                Else
                    Return _SelectedImagePath
                End If
            End Get
            Set(value As String)
                _SelectedImagePath = value
            End Set
        End Property
    End Class


End Class
