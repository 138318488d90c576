''' <summary>
''' Two-sided image button built on two ImageGroup sets. It draws the positive set while Direction
''' is 0 and the negative set for any other value, and it repaints when Direction changes. Callers
''' load images with SetImage, which fills both sets, or with SetPositiveImage and SetNegativeImage,
''' which fill one set each. They then flip sides with Turn or by assigning Direction. PaintButton
''' picks the set by Direction and the path by the state flag, asks ResCache for that image, and
''' stretches it over the whole button. Until a path is set, that state draws nothing.
''' </summary>
Public Class NaCentButton

    ''' <summary>
    ''' Drawn while Direction is 0. Every path starts as Nothing, so nothing is drawn from this set
    ''' until a path is assigned.
    ''' </summary>
    Private Property PositiveImageGroup As ImageGroup = New ImageGroup
    ''' <summary>
    ''' Drawn for every nonzero Direction, not only for 1.
    ''' </summary>
    Private Property NegativeImageGroup As ImageGroup = New ImageGroup
    ''' <summary>
    ''' Backing value for Direction. Because it starts at 0, a new button shows the positive images.
    ''' </summary>
    Private Property _direction As Integer = 0

    ''' <summary>
    ''' Center is the designers' starting Direction, 0, which draws PositiveImageGroup.
    ''' </summary>
    Public Enum DirectionType
        Center = 0
    End Enum

    Public Sub New()
        MyBase.New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Any Integer is accepted. PaintButton only tells 0 apart from nonzero, so 1 and -1 both show
    ''' the negative images. DirectionType.Center equals 0, but this property takes a plain Integer
    ''' rather than the enum.
    ''' </summary>
    Public Property Direction As Integer
        Get
            Return _direction
        End Get
        Set(value As Integer)
            ' Assigning the current value again does not trigger a repaint.
            If _direction = value Then Exit Property
            _direction = value
            ' Requests a repaint so the other image set appears. Without it, the old side would
            ' stay on screen until something else redraws the control.
            Me.Invalidate()
        End Set
    End Property

    ''' <summary>
    ''' Writes the same path into both sets, so this state looks the same on either side. A flag
    ''' outside the six named values matches no Case and changes nothing. Passing Nothing for a
    ''' non-normal state clears its override, so that state falls back to the normal path again.
    ''' </summary>
    Public Overrides Sub SetImage(flag As Flags, imagePath As String)
        Select Case flag
            Case Flags.Normal
                PositiveImageGroup.NormalImagePath = imagePath
                NegativeImageGroup.NormalImagePath = imagePath
            Case Flags.Hover
                PositiveImageGroup.HoverImagePath = imagePath
                NegativeImageGroup.HoverImagePath = imagePath
            Case Flags.Down
                PositiveImageGroup.DownImagePath = imagePath
                NegativeImageGroup.DownImagePath = imagePath
            Case Flags.Disable
                PositiveImageGroup.DisableImagePath = imagePath
                NegativeImageGroup.DisableImagePath = imagePath
            Case Flags.Notify
                PositiveImageGroup.NotifyImagePath = imagePath
                NegativeImageGroup.NotifyImagePath = imagePath
            Case Flags.Selected
                PositiveImageGroup.SelectedImagePath = imagePath
                NegativeImageGroup.SelectedImagePath = imagePath
        End Select
    End Sub

    ''' <summary>
    ''' Normal is always overwritten, even with Nothing. Each optional path is written only when it
    ''' is given, so omitted arguments keep earlier overrides. For example, after SetImage("a",
    ''' "b"), a later SetImage("c") leaves Normal as "c" and Hover still "b". To clear Hover, call
    ''' the flag overload with Nothing.
    ''' </summary>
    Public Overrides Sub SetImage(normalPath As String,
                                  Optional hoverPath As String = Nothing,
                                  Optional downPath As String = Nothing,
                                  Optional disablePath As String = Nothing,
                                  Optional notifyPath As String = Nothing,
                                  Optional selectedPath As String = Nothing)

        PositiveImageGroup.NormalImagePath = normalPath
        NegativeImageGroup.NormalImagePath = normalPath
        If Not hoverPath Is Nothing Then
            PositiveImageGroup.HoverImagePath = hoverPath
            NegativeImageGroup.HoverImagePath = hoverPath
        End If

        If Not downPath Is Nothing Then
            PositiveImageGroup.DownImagePath = downPath
            NegativeImageGroup.DownImagePath = downPath
        End If

        If Not disablePath Is Nothing Then
            PositiveImageGroup.DisableImagePath = disablePath
            NegativeImageGroup.DisableImagePath = disablePath
        End If

        If Not notifyPath Is Nothing Then
            PositiveImageGroup.NotifyImagePath = notifyPath
            NegativeImageGroup.NotifyImagePath = notifyPath
        End If

        If Not selectedPath Is Nothing Then
            PositiveImageGroup.SelectedImagePath = selectedPath
            NegativeImageGroup.SelectedImagePath = selectedPath
        End If
    End Sub

    ''' <summary>
    ''' Changes only the positive set, so the two sides can show different images. Follows the same
    ''' rules as the flag form of SetImage.
    ''' </summary>
    Public Overloads Sub SetPositiveImage(flag As Flags, imagePath As String)
        Select Case flag
            Case Flags.Normal
                PositiveImageGroup.NormalImagePath = imagePath
            Case Flags.Hover
                PositiveImageGroup.HoverImagePath = imagePath
            Case Flags.Down
                PositiveImageGroup.DownImagePath = imagePath
            Case Flags.Disable
                PositiveImageGroup.DisableImagePath = imagePath
            Case Flags.Notify
                PositiveImageGroup.NotifyImagePath = imagePath
            Case Flags.Selected
                PositiveImageGroup.SelectedImagePath = imagePath
        End Select
    End Sub

    ''' <summary>
    ''' Applies the path-list SetImage rule to the positive set only: Normal is always replaced, and
    ''' other states change only when a path is given.
    ''' </summary>
    Public Overloads Sub SetPositiveImage(normalPath As String,
                                  Optional hoverPath As String = Nothing,
                                  Optional downPath As String = Nothing,
                                  Optional disablePath As String = Nothing,
                                  Optional notifyPath As String = Nothing,
                                  Optional selectedPath As String = Nothing)

        PositiveImageGroup.NormalImagePath = normalPath
        If Not hoverPath Is Nothing Then
            PositiveImageGroup.HoverImagePath = hoverPath

        End If

        If Not downPath Is Nothing Then
            PositiveImageGroup.DownImagePath = downPath

        End If

        If Not disablePath Is Nothing Then
            PositiveImageGroup.DisableImagePath = disablePath

        End If

        If Not notifyPath Is Nothing Then
            PositiveImageGroup.NotifyImagePath = notifyPath
        End If

        If Not selectedPath Is Nothing Then
            PositiveImageGroup.SelectedImagePath = selectedPath
        End If

    End Sub

    ''' <summary>
    ''' Negative-set counterpart of SetPositiveImage. It affects what shows for every nonzero
    ''' Direction.
    ''' </summary>
    Public Overloads Sub SetNegativeImage(flag As Flags, imagePath As String)
        Select Case flag
            Case Flags.Normal
                NegativeImageGroup.NormalImagePath = imagePath
            Case Flags.Hover
                NegativeImageGroup.HoverImagePath = imagePath
            Case Flags.Down
                NegativeImageGroup.DownImagePath = imagePath
            Case Flags.Disable
                NegativeImageGroup.DisableImagePath = imagePath
            Case Flags.Notify
                NegativeImageGroup.NotifyImagePath = imagePath
            Case Flags.Selected
                NegativeImageGroup.SelectedImagePath = imagePath
        End Select

    End Sub

    ''' <summary>
    ''' Same keep-unless-given behaviour as the path-list SetPositiveImage, applied to the negative
    ''' set.
    ''' </summary>
    Public Overloads Sub SetNegativeImage(normalPath As String,
                                  Optional hoverPath As String = Nothing,
                                  Optional downPath As String = Nothing,
                                  Optional disablePath As String = Nothing,
                                  Optional notifyPath As String = Nothing,
                                  Optional selectedPath As String = Nothing)

        NegativeImageGroup.NormalImagePath = normalPath
        If Not hoverPath Is Nothing Then
            NegativeImageGroup.HoverImagePath = hoverPath
        End If

        If Not downPath Is Nothing Then
            NegativeImageGroup.DownImagePath = downPath
        End If

        If Not disablePath Is Nothing Then
            NegativeImageGroup.DisableImagePath = disablePath
        End If

        If Not notifyPath Is Nothing Then
            NegativeImageGroup.NotifyImagePath = notifyPath
        End If

        If Not selectedPath Is Nothing Then
            NegativeImageGroup.SelectedImagePath = selectedPath
        End If
    End Sub

    ''' <summary>
    ''' Direction chooses the image set, and flag chooses the state path within it. The image is
    ''' drawn at 0,0 and stretched to the control's current Width and Height, so its aspect ratio is
    ''' not kept. Nothing is drawn when ResCache is Nothing, when the chosen path is Nothing, or
    ''' when AcquireImage returns Nothing.
    ''' </summary>
    Protected Overrides Sub PaintButton(flag As Flags, ByRef g As Graphics)
        If Direction = 0 Then
            ' Without ResCache there is no image source here, so this branch draws nothing.
            If ResCache Is Nothing Then Exit Sub
            ' A flag outside the six cases matches nothing and draws nothing.
            Select Case flag
                Case Flags.Normal
                    If PositiveImageGroup.NormalImagePath Is Nothing Then Exit Sub
                    ' AcquireImage is called once to test for Nothing and again to get the image
                    ' to draw. What is drawn is the result of the second call.
                    If Not ResCache.AcquireImage(PositiveImageGroup.NormalImagePath) Is Nothing Then
                        g.DrawImage(ResCache.AcquireImage(PositiveImageGroup.NormalImagePath), 0, 0, Me.Width, Me.Height)
                    End If

                Case Flags.Hover
                    ' Because of ImageGroup's fallback, this path is Nothing only when both the
                    ' hover path and the normal path are unset. The other non-normal states below
                    ' follow the same rule.
                    If PositiveImageGroup.HoverImagePath Is Nothing Then Exit Sub

                    If Not ResCache.AcquireImage(PositiveImageGroup.HoverImagePath) Is Nothing Then
                        g.DrawImage(ResCache.AcquireImage(PositiveImageGroup.HoverImagePath), 0, 0, Me.Width, Me.Height)
                    End If

                Case Flags.Down
                    If PositiveImageGroup.DownImagePath Is Nothing Then Exit Sub
                    If Not ResCache.AcquireImage(PositiveImageGroup.DownImagePath) Is Nothing Then
                        g.DrawImage(ResCache.AcquireImage(PositiveImageGroup.DownImagePath), 0, 0, Me.Width, Me.Height)
                    End If

                Case Flags.Disable
                    If PositiveImageGroup.DisableImagePath Is Nothing Then Exit Sub
                    If Not ResCache.AcquireImage(PositiveImageGroup.DisableImagePath) Is Nothing Then
                        g.DrawImage(ResCache.AcquireImage(PositiveImageGroup.DisableImagePath), 0, 0, Me.Width, Me.Height)
                    End If

                Case Flags.Notify
                    If PositiveImageGroup.NotifyImagePath Is Nothing Then Exit Sub
                    If Not ResCache.AcquireImage(PositiveImageGroup.NotifyImagePath) Is Nothing Then
                        g.DrawImage(ResCache.AcquireImage(PositiveImageGroup.NotifyImagePath), 0, 0, Me.Width, Me.Height)
                    End If

                Case Flags.Selected
                    If PositiveImageGroup.SelectedImagePath Is Nothing Then Exit Sub
                    If Not ResCache.AcquireImage(PositiveImageGroup.SelectedImagePath) Is Nothing Then
                        g.DrawImage(ResCache.AcquireImage(PositiveImageGroup.SelectedImagePath), 0, 0, Me.Width, Me.Height)
                    End If

            End Select
        Else
            ' Repeats the same checks as the positive branch against NegativeImageGroup, and runs
            ' for any nonzero Direction.
            If ResCache Is Nothing Then Exit Sub

            Select Case flag
                Case Flags.Normal
                    If NegativeImageGroup.NormalImagePath Is Nothing Then Exit Sub
                    If Not ResCache.AcquireImage(NegativeImageGroup.NormalImagePath) Is Nothing Then
                        g.DrawImage(ResCache.AcquireImage(NegativeImageGroup.NormalImagePath), 0, 0, Me.Width, Me.Height)
                    End If
                Case Flags.Hover
                    If NegativeImageGroup.HoverImagePath Is Nothing Then Exit Sub
                    If Not ResCache.AcquireImage(NegativeImageGroup.HoverImagePath) Is Nothing Then
                        g.DrawImage(ResCache.AcquireImage(NegativeImageGroup.HoverImagePath), 0, 0, Me.Width, Me.Height)
                    End If
                Case Flags.Down
                    If NegativeImageGroup.DownImagePath Is Nothing Then Exit Sub
                    If Not ResCache.AcquireImage(NegativeImageGroup.DownImagePath) Is Nothing Then
                        g.DrawImage(ResCache.AcquireImage(NegativeImageGroup.DownImagePath), 0, 0, Me.Width, Me.Height)
                    End If
                Case Flags.Disable
                    If NegativeImageGroup.DisableImagePath Is Nothing Then Exit Sub
                    If Not ResCache.AcquireImage(NegativeImageGroup.DisableImagePath) Is Nothing Then
                        g.DrawImage(ResCache.AcquireImage(NegativeImageGroup.DisableImagePath), 0, 0, Me.Width, Me.Height)
                    End If
                Case Flags.Notify
                    If NegativeImageGroup.NotifyImagePath Is Nothing Then Exit Sub
                    If Not ResCache.AcquireImage(NegativeImageGroup.NotifyImagePath) Is Nothing Then
                        g.DrawImage(ResCache.AcquireImage(NegativeImageGroup.NotifyImagePath), 0, 0, Me.Width, Me.Height)
                    End If
                Case Flags.Selected
                    If NegativeImageGroup.SelectedImagePath Is Nothing Then Exit Sub
                    If Not ResCache.AcquireImage(NegativeImageGroup.SelectedImagePath) Is Nothing Then
                        g.DrawImage(ResCache.AcquireImage(NegativeImageGroup.SelectedImagePath), 0, 0, Me.Width, Me.Height)
                    End If

            End Select
        End If
    End Sub


    ''' <summary>
    ''' Flips between the two sides. 0 becomes 1, and any nonzero value, such as 1 or 5, becomes 0.
    ''' Because it assigns through the Direction property, each call changes the value and therefore
    ''' triggers a repaint.
    ''' </summary>
    Public Sub Turn()
        If Direction = 0 Then
            Direction = 1
        Else
            Direction = 0
        End If
    End Sub

End Class
