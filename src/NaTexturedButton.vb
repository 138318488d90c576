''' <summary>
''' A button drawn from images: each state shows the image whose path SetImage gave for it, loaded
''' through ResCache. While animating, the animation image is drawn instead.
''' </summary>
Public Class NaTexturedButton
    Inherits NaButtonBase

    ''' <summary>
    ''' OnPaint reads these flags. The mouse handlers set _isHover and _isDown, the properties set
    ''' _isNotify and _isSelected, and StartAnimate and StopAnimate set _isAnimating.
    ''' </summary>
    Private _isNotify, _isSelected, _isHover, _isDown, _isAnimating As Boolean
    Private _animateImage As Image

    ''' <summary>
    ''' This holds only paths. Images are fetched from ResCache at paint time, so a path change
    ''' needs just a repaint.
    ''' </summary>
    Public Property DefaultImageGroup As ImageGroup = New ImageGroup
    ''' <summary>
    ''' If this is set to Nothing, PaintButton draws no state image.
    ''' </summary>
    Public Property ResCache As ClsCache = G.Cache

    Public Sub New()
        SetStyle(ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.OptimizedDoubleBuffer Or ControlStyles.SupportsTransparentBackColor, True)
        BackColor = Color.Transparent
    End Sub

    Public Property IsNotify As Boolean
        Get
            Return _isNotify
        End Get
        Set(value As Boolean)
            _isNotify = value
            Invalidate()
        End Set
    End Property

    Public Property IsSelected As Boolean
        Get
            Return _isSelected
        End Get
        Set(value As Boolean)
            _isSelected = value
            Invalidate()
        End Set
    End Property

    Public ReadOnly Property isAnimating As Boolean
        Get
            Return _isAnimating
        End Get
    End Property

    ''' <summary>
    ''' Normal is always replaced; a state passed as Nothing keeps its earlier path.
    ''' </summary>
    Public Overridable Sub SetImage(normalPath As String,
                                  Optional hoverPath As String = Nothing,
                                  Optional downPath As String = Nothing,
                                  Optional disablePath As String = Nothing,
                                  Optional notifyPath As String = Nothing,
                                  Optional selectedPath As String = Nothing)
        ' Normal is set even when the path is Nothing, which leaves the normal state blank.
        SetImage(Flags.Normal, normalPath)
        If hoverPath IsNot Nothing Then SetImage(Flags.Hover, hoverPath)
        If downPath IsNot Nothing Then SetImage(Flags.Down, downPath)
        If disablePath IsNot Nothing Then SetImage(Flags.Disable, disablePath)
        If notifyPath IsNot Nothing Then SetImage(Flags.Notify, notifyPath)
        If selectedPath IsNot Nothing Then SetImage(Flags.Selected, selectedPath)
    End Sub

    Public Overridable Sub SetImage(flag As Flags, imagePath As String)
        Select Case flag
            Case Flags.Normal : DefaultImageGroup.NormalImagePath = imagePath
            Case Flags.Hover : DefaultImageGroup.HoverImagePath = imagePath
            Case Flags.Down : DefaultImageGroup.DownImagePath = imagePath
            Case Flags.Disable : DefaultImageGroup.DisableImagePath = imagePath
            Case Flags.Notify : DefaultImageGroup.NotifyImagePath = imagePath
            Case Flags.Selected : DefaultImageGroup.SelectedImagePath = imagePath
        End Select
        Invalidate()
    End Sub

    ''' <summary>
    ''' This only stores the image. Call it before StartAnimate, because Start and Stop register and
    ''' unregister the frame handler for the image held at that moment.
    ''' </summary>
    Public Sub SetAnimateImage(img As Image)
        _animateImage = img
    End Sub

    Public Sub StartAnimate()
        _isAnimating = True
        ' ImageAnimator then calls OnFrameChanged off the UI thread each time a frame of an
        ' animated image, such as a GIF, is due.
        If _animateImage IsNot Nothing Then ImageAnimator.Animate(_animateImage, AddressOf OnFrameChanged)
        Invalidate()
    End Sub

    Public Sub StopAnimate()
        _isAnimating = False
        If _animateImage IsNot Nothing Then ImageAnimator.StopAnimate(_animateImage, AddressOf OnFrameChanged)
        Invalidate()
    End Sub

    Private Sub OnFrameChanged(sender As Object, e As EventArgs)
        ' The repaint is marshalled to the UI thread. The handle and disposal checks keep
        ' BeginInvoke from being called before the control has a handle or after it is gone.
        If IsHandleCreated AndAlso Not IsDisposed Then BeginInvoke(New MethodInvoker(AddressOf Invalidate))
    End Sub

    Protected Overridable Sub PaintButton(flag As Flags, ByRef g As Graphics)
        Dim path As String = Nothing
        Select Case flag
            Case Flags.Normal : path = DefaultImageGroup.NormalImagePath
            Case Flags.Hover : path = DefaultImageGroup.HoverImagePath
            Case Flags.Down : path = DefaultImageGroup.DownImagePath
            Case Flags.Disable : path = DefaultImageGroup.DisableImagePath
            Case Flags.Notify : path = DefaultImageGroup.NotifyImagePath
            Case Flags.Selected : path = DefaultImageGroup.SelectedImagePath
        End Select
        ' A state with no path draws nothing, so the transparent background shows through.
        If path Is Nothing OrElse ResCache Is Nothing Then Exit Sub
        Dim img As Image = ResCache.AcquireImage(path)
        ' The image is stretched to the whole control, whatever its own size.
        If img IsNot Nothing Then g.DrawImage(img, 0, 0, Width, Height)
    End Sub

    Protected Overrides Sub OnPaint(e As PaintEventArgs)
        Dim g As Graphics = e.Graphics
        ' Only one image is drawn, in priority order: animation, disabled, pressed, hover,
        ' selected, notify, normal. For example, a selected button under the mouse shows its hover
        ' image.
        If _isAnimating AndAlso _animateImage IsNot Nothing Then
            ' This moves the image to its current frame. Without it, every repaint would draw the
            ' same frame.
            ImageAnimator.UpdateFrames(_animateImage)
            g.DrawImage(_animateImage, 0, 0, Width, Height)
        ElseIf Not Enabled Then
            PaintButton(Flags.Disable, g)
        ElseIf _isDown Then
            PaintButton(Flags.Down, g)
        ElseIf _isHover Then
            PaintButton(Flags.Hover, g)
        ElseIf _isSelected Then
            PaintButton(Flags.Selected, g)
        ElseIf _isNotify Then
            PaintButton(Flags.Notify, g)
        Else
            PaintButton(Flags.Normal, g)
        End If
    End Sub

    Protected Overrides Sub OnMouseEnter(e As EventArgs)
        _isHover = True
        Invalidate()
        MyBase.OnMouseEnter(e)
    End Sub

    Protected Overrides Sub OnMouseLeave(e As EventArgs)
        _isHover = False
        ' Clearing _isDown means that dragging out while pressed drops the down image. Re-entering
        ' with the button still held then shows hover, not down.
        _isDown = False
        Invalidate()
        MyBase.OnMouseLeave(e)
    End Sub

    Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
        ' Only a left press shows the down image, but any release clears it in OnMouseUp.
        If e.Button = MouseButtons.Left Then _isDown = True
        Invalidate()
        MyBase.OnMouseDown(e)
    End Sub

    Protected Overrides Sub OnMouseUp(e As MouseEventArgs)
        _isDown = False
        Invalidate()
        MyBase.OnMouseUp(e)
    End Sub

    ''' <summary>
    ''' A repaint is needed because OnPaint picks the disable image from Enabled alone.
    ''' </summary>
    Protected Overrides Sub OnEnabledChanged(e As EventArgs)
        Invalidate()
        MyBase.OnEnabledChanged(e)
    End Sub

End Class
