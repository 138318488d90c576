Imports System.Net
Imports System.Threading

''' <summary>
''' WebClient that gives every request fixed 15-second timeouts and also starts a cancel timer of
''' timeOutms (30000 by default) per request.
''' </summary>
Public Class ClsWebClient
       Inherits WebClient
       Private responseDone As Object = New System.Threading.ManualResetEvent(False)

       ' Public property for users so that they can set the timeout property after instantiation.
       Public Property timeOutms() As Integer = 30000

       ' override the method which creates the webrequest
       Protected Overrides Function GetWebRequest(ByVal address As Uri) As WebRequest
           ' get default webrequest
           Dim req As HttpWebRequest = DirectCast(MyBase.GetWebRequest(address), HttpWebRequest)
           ' set fixed request and read/write timeouts
           req.Timeout = 15000
           ' These bound a single request. The separate timeOutms timer can only cancel
           ' asynchronous operations, through CancelAsync.
           req.ReadWriteTimeout = 15000

           ' Now register for call back in case the webrequest times out. This will trigger the callback
           ' which will cancel the webrequest if required.
           ' First reset the manual event so that the Wait method will block.
           responseDone.Reset()
           ' Now register for the callback that will fire in case the webrequest times out.
           ThreadPool.RegisterWaitForSingleObject(responseDone, New System.Threading.WaitOrTimerCallback(AddressOf TimeoutCallback), Nothing, timeOutms, True)
           Return req
       End Function

       ' A synchronous call has its response here, and CancelAsync cannot stop it anyway, so the
       ' cancel wait ends now. Mono holds a pool thread for each registered wait, so waits left
       ' to run out after every call use up the pool, and later requests stall until they do.
       Protected Overrides Function GetWebResponse(ByVal request As WebRequest) As WebResponse
           GetWebResponse = MyBase.GetWebResponse(request)
           responseDone.Set()
       End Function

       ' The same for an asynchronous call, so its wait does not run out and cancel a later call.
       Protected Overrides Function GetWebResponse(ByVal request As WebRequest, ByVal result As IAsyncResult) As WebResponse
           GetWebResponse = MyBase.GetWebResponse(request, result)
           responseDone.Set()
       End Function

       ' Callback invoked when the webrequest times out
       Private Sub TimeoutCallback(ByVal state As Object, ByVal timedOut As Boolean)
           ' timedOut is True when the wait expired rather than the event being signalled. Only
           ' then is the pending operation cancelled.
           If timedOut Then
               Me.CancelAsync()
           End If
       End Sub

       Public Shared Function MakeNameValueCollection(ByVal ParamArray [params]() As String) As Specialized.NameValueCollection
           Dim nvc As New Specialized.NameValueCollection()
           ' Arguments are alternating name and value, so ("a","1","b","2") runs i from 0 to 1.
           ' With no arguments the bound is -1 and the collection comes back empty. A repeated
           ' name keeps every value under that key.
           For i As Integer = 0 To CInt([params].Length / 2 - 1)
               nvc.Add([params](i * 2), [params](i * 2 + 1))
           Next
           Return nvc
       End Function
   End Class
