''' <summary>
''' Starts the program once, as My.MyApplication does (G.Init, then the hidden FrmSystem as the main
''' form), on a UI thread of its own, and runs test code on that thread.
''' </summary>
Public Module App
    Private _system As Form
    ''' <summary>
    ''' The editor's text when the program had started.
    ''' </summary>
    Public StartText As String

    Private Sub Start()
        If _system IsNot Nothing Then Exit Sub
        Dim ready As New Threading.ManualResetEvent(False)
        Dim t As New Threading.Thread(Sub()
                                          G.Init()
                                          _system = RalveRel.My.MyProject.Forms.FrmSystem
                                          AddHandler _system.Load, Sub()
                                                                       StartText = G.DocsCtrl.rchtext.Text
                                                                       ready.Set()
                                                                   End Sub
                                          Application.Run(_system)
                                      End Sub)
        t.SetApartmentState(Threading.ApartmentState.STA)
        t.IsBackground = True
        t.Start()
        ready.WaitOne()
    End Sub

    Public Function Run(Of T)(f As Func(Of T)) As T
        Start()
        Return CType(_system.Invoke(f), T)
    End Function

    Public Sub Run(a As Action)
        Start()
        _system.Invoke(a)
    End Sub

    ''' <summary>
    ''' Starts UI code that will open a modal dialog, without waiting for it.
    ''' </summary>
    Public Sub Post(a As Action)
        Start()
        _system.BeginInvoke(a)
    End Sub

    ''' <summary>
    ''' Two sentences, read as two passages.
    ''' </summary>
    Public Const Text2 As String = "The first sentence is long enough to be read alone. The second one ends the text here."

    ''' <summary>
    ''' Puts the text in the document panel and presses Play (on the UI thread).
    ''' </summary>
    Public Sub Play(text As String)
        G.DocsCtrl.rchtext.Text = text
        G.DocsCtrl.rchtext.SelectionStart = 0
        Click(G.frm_Main.btnPlay)
    End Sub

    ''' <summary>
    ''' Chooses the free voice of the main window's list (on the UI thread).
    ''' </summary>
    Public Sub ChooseFreeVoice(index As Integer)
        G.frm_Main.CombLocal.SelectedIndex = index
        Click(G.frm_Main.btnfreevoiceselect)
    End Sub

    Public Sub Click(c As Control)
        Raise(c, "OnClick")
    End Sub

    ''' <summary>
    ''' The pointer comes over the control, as when a user reaches for a menu it opens.
    ''' </summary>
    Public Sub Hover(c As Control)
        Raise(c, "OnMouseEnter")
    End Sub

    Private Sub Raise(c As Control, handler As String)
        c.GetType().GetMethod(handler, Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(c, {EventArgs.Empty})
    End Sub

    Private Iterator Function AllControls(c As Control) As IEnumerable(Of Control)
        For Each child As Control In c.Controls
            Yield child
            For Each d In AllControls(child)
                Yield d
            Next
        Next
    End Function

    ''' <summary>
    ''' Answers the open dialog (a message box, an input box or a file dialog) that has a button
    ''' with the given text: types input into its text field first, when given, and returns the
    ''' message it showed.
    ''' </summary>
    Public Function Answer(button As String, Optional input As String = Nothing) As String
        Dim msg As String = Nothing
        Assert.True(WaitFor(Function()
                                For Each f As Form In Application.OpenForms.Cast(Of Form).Reverse().ToList()
                                    Dim b = AllControls(f).OfType(Of Button).FirstOrDefault(Function(x) x.Text.Replace("&", "") = button And x.Visible)
                                    If b Is Nothing Then Continue For
                                    If input IsNot Nothing Then AllControls(f).First(Function(x) (TypeOf x Is TextBox OrElse TypeOf x Is ComboBox AndAlso CType(x, ComboBox).DropDownStyle = ComboBoxStyle.DropDown) And x.Visible).Text = input
                                    Dim fi = f.GetType().GetField("msgbox_text", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic)
                                    If fi IsNot Nothing Then msg = fi.GetValue(f)
                                    b.PerformClick()
                                    Return True
                                Next
                                Return False
                            End Function), "no dialog with " & button)
        Return msg
    End Function

    ''' <summary>
    ''' Waits, with the UI thread running, until the condition (checked on it) holds.
    ''' </summary>
    Public Function WaitFor(cond As Func(Of Boolean), Optional seconds As Integer = 20) As Boolean
        Dim until As Date = Now.AddSeconds(seconds)
        While Now < until
            If Run(cond) Then Return True
            Threading.Thread.Sleep(50)
        End While
        Return False
    End Function
End Module
