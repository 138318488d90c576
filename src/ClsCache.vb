''' <summary>
''' Caches images, XML documents and callback-built objects, each keyed by path, so each path is
''' loaded at most once per kind. PreLoad either loads at once or queues the path with a kind label
''' in Resdic_IdlePath. The Application.Idle handler wired in the constructor drains that queue. The
''' Acquire methods return a cached value or load it on demand. Objects come only from the delegate
''' set by SetObjLoadCallback, and without it object requests cache nothing.
''' </summary>
Public Class ClsCache
    ''' <summary>
    ''' The value is "Image", "Xml", or the objtype given to PreLoad for an object.
    ''' </summary>
    Private Resdic_IdlePath As New Dictionary(Of String, String)
    Private Resdic_Image As New Dictionary(Of String, Image)
    Private Resdic_Xml As New Dictionary(Of String, Xml.XmlDocument)
    Private Resdic_Obj As New Dictionary(Of String, Object)
    Public Enum LoadTypes
        Image = 0
        Xml = 1
        Obj = 2
    End Enum
    Public Enum LoadModes
        Immediate = 0
        Idle = 1
    End Enum
    ''' <summary>
    ''' Runs on every idle pass, loads each queued path by its label, then empties the whole queue.
    ''' </summary>
    Private Sub Application_Idle(ByVal sender As Object, ByVal e As System.EventArgs)
        If Resdic_IdlePath.Count > 0 Then
            For Each item As KeyValuePair(Of String, String) In Resdic_IdlePath
                ' An Obj entry whose objtype is "Image" or "Xml" is loaded as that kind here.
                ' A path an Acquire call has loaded meanwhile is not loaded again.
                If item.Value = "Image" Then
                    If Not Resdic_Image.ContainsKey(item.Key) Then Resdic_Image.Add(item.Key, Image.FromFile(item.Key))
                ElseIf item.Value = "Xml" Then
                    Dim xmlobj As New Xml.XmlDocument
                    ' Setting the resolver to Nothing stops the document from fetching external
                    ' resources such as DTDs while loading.
                    xmlobj.XmlResolver = Nothing
                    xmlobj.Load(item.Key)
                    If Not Resdic_Xml.ContainsKey(item.Key) Then Resdic_Xml.Add(item.Key, xmlobj)
                Else
                    ' Without a callback, an object entry is simply dropped by the Clear below and
                    ' is not retried.
                    If dg IsNot Nothing AndAlso Not Resdic_Obj.ContainsKey(item.Key) Then
                        Resdic_Obj.Add(item.Key, dg(item.Key, item.Value))
                    End If
                End If
            Next
            Resdic_IdlePath.Clear()
        End If
    End Sub
    ''' <summary>
    ''' A path already queued is ignored whatever its type. An immediate load has no File.Exists
    ''' check, so a missing file throws here, unlike in the Acquire methods. The result is True in
    ''' every path that returns.
    ''' </summary>
    Public Function PreLoad(ByVal path As String, ByVal type As LoadTypes, ByVal mode As LoadModes, Optional ByVal objtype As String = "") As Boolean
        If Not Resdic_IdlePath.ContainsKey(path) Then
            If type = LoadTypes.Image Then
                If Not Resdic_Image.ContainsKey(path) Then
                    If mode = LoadModes.Immediate Then
                        Resdic_Image.Add(path, Image.FromFile(path))
                    Else
                        Resdic_IdlePath.Add(path, "Image")
                    End If
                End If
            ElseIf type = LoadTypes.Xml Then
                If Not Resdic_Xml.ContainsKey(path) Then
                    If mode = LoadModes.Immediate Then
                        Dim xmlobj As New Xml.XmlDocument
                        xmlobj.XmlResolver = Nothing
                        xmlobj.Load(path)
                        Resdic_Xml.Add(path, xmlobj)
                    Else
                        Resdic_IdlePath.Add(path, "Xml")
                    End If
                End If
            ElseIf type = LoadTypes.Obj Then
                If Not Resdic_Obj.ContainsKey(path) Then
                    If mode = LoadModes.Immediate Then
                        If dg IsNot Nothing Then
                            Resdic_Obj.Add(path, dg(path, objtype))
                        End If
                    Else
                        Resdic_IdlePath.Add(path, objtype)
                    End If
                End If
            End If
        End If
        Return True
    End Function
    Public Delegate Function ObjLoadCallback(ByVal path As String, ByVal objtype As String) As Object
    Private dg As ObjLoadCallback = Nothing
    Public Sub SetObjLoadCallback(ByVal cb As ObjLoadCallback)
        dg = cb
    End Sub
    ''' <summary>
    ''' A missing file returns Nothing and caches nothing, so a later call tries again. A cached
    ''' image is returned even if the file has since been deleted.
    ''' </summary>
    Public Function AcquireImage(ByVal path As String) As Image
        If Not Resdic_Image.ContainsKey(path) Then
            If IO.File.Exists(path) Then
                Resdic_Image.Add(path, Image.FromFile(path))
            Else
                Return Nothing
            End If
        End If
        Return Resdic_Image(path)
    End Function
    Public Function AcquireXml(ByVal path As String) As Xml.XmlDocument
        If Not Resdic_Xml.ContainsKey(path) Then
            If IO.File.Exists(path) Then
                Dim xmlobj As New Xml.XmlDocument
                xmlobj.XmlResolver = Nothing
                xmlobj.Load(path)
                Resdic_Xml.Add(path, xmlobj)
            Else
                Return Nothing
            End If
        End If
        Return Resdic_Xml(path)
    End Function
    ''' <summary>
    ''' The callback's result is cached even when it is Nothing, so the callback runs only once per
    ''' path until RemoveItem.
    ''' </summary>
    Public Function AcquireObj(ByVal path As String, ByVal objtype As String) As Object
        If Not Resdic_Obj.ContainsKey(path) Then
            If dg IsNot Nothing Then
                Resdic_Obj.Add(path, dg(path, objtype))
            Else
                Return Nothing
            End If
        End If
        Return Resdic_Obj(path)
    End Function
    ''' <summary>
    ''' Clears the path from the idle queue and from all three caches, so the next request loads it
    ''' afresh.
    ''' </summary>
    Public Sub RemoveItem(ByVal path As String)
        If Resdic_IdlePath.ContainsKey(path) Then Resdic_IdlePath.Remove(path)
        If Resdic_Image.ContainsKey(path) Then Resdic_Image.Remove(path)
        If Resdic_Xml.ContainsKey(path) Then Resdic_Xml.Remove(path)
        If Resdic_Obj.ContainsKey(path) Then Resdic_Obj.Remove(path)
    End Sub
    Public Sub New()
        ' The static Application.Idle event keeps a reference to this instance, and nothing in
        ' this class removes the handler.
        AddHandler Application.Idle, AddressOf Application_Idle
    End Sub
End Class
