' Runs against the servers that test.sh starts: the client at localhost:8080 and the time
' service's stand-in where the proxy's fixed Url points.
Public Class TimeTests

    ''' <summary>
    ''' The test downloads this page and then posts its own form back to the same address, so the
    ''' reply shows the boxes filled by the postback.
    ''' </summary>
    Private Const PageUrl As String = "http://localhost:8080/frmTime.aspx"

    ''' <summary>Each value must lie between what its call returned just before and just after.</summary>
    Private Shared Sub AssertBetween(ByVal before As Object, ByVal value As Object, ByVal after As Object, ByVal name As String)
        ' The box's text is converted to the type that the call returned, so a serial box is
        ' compared as a Double rather than as a string; text that cannot be converted makes
        ' ChangeType throw and fails the test.
        Dim actual = CType(Convert.ChangeType(value, before.GetType()), IComparable)
        ' Both bounds are inclusive, so a box equal to either bracketing call passes; the
        ' fixed-width digit formats compare as strings in time order.
        Assert.True(actual.CompareTo(before) >= 0 AndAlso actual.CompareTo(after) <= 0,
                    String.Format("{0}: {1} not between {2} and {3}", name, value, before, after))
    End Sub

    ''' <summary>The name and value of every input on the page, as a browser posts them.</summary>
    Private Shared Function Inputs(ByVal html As String) As Dictionary(Of String, String)
        Dim found As New Dictionary(Of String, String)
        ' Attributes are found only when written in double quotes; a tag without a name or value
        ' gives an empty string from Groups(1).
        For Each tag As Match In Regex.Matches(html, "<input[^>]*>")
            Dim name = Regex.Match(tag.Value, "name=""([^""]*)""").Groups(1).Value
            Dim value = Regex.Match(tag.Value, "value=""([^""]*)""").Groups(1).Value
            ' Setting by key means a later input with a repeated name overwrites the earlier one
            ' instead of throwing, and attribute values are decoded back from HTML entities.
            found(name) = System.Web.HttpUtility.HtmlDecode(value)
        Next
        Return found
    End Function

    ''' <summary>
    ''' Keys are the page's box ids, each paired with the proxy call whose result that box should
    ''' show; all eight calls run when the dictionary is built.
    ''' </summary>
    Private Shared Function Calls(ByVal proxy As TimeService.ServerTime) As Dictionary(Of String, Object)
        Return New Dictionary(Of String, Object) From {
            {"txtTimeUTC", proxy.GetUTC}, {"txtTimeLocal", proxy.GetLocal},
            {"txtSerialUTC", proxy.GetUTCSerial}, {"txtSerialLocal", proxy.GetLocalSerial},
            {"txtIntUTC", proxy.GetUTCInt}, {"txtIntLocal", proxy.GetLocalInt},
            {"txtDTSUTC", proxy.GetUTCDts}, {"txtDTSLocal", proxy.GetLocalDts}}
    End Function

    <Fact>
    Public Sub GetTimeFillsEachBoxWithItsCall()
        Dim proxy As New TimeService.ServerTime
        Using client As New WebClient
            Dim form = Inputs(client.DownloadString(PageUrl))
            Dim fields As New Specialized.NameValueCollection
            ' Every input, hidden fields and any submit button included, is posted back as a
            ' browser would send the form.
            For Each field In form
                fields.Add(field.Key, field.Value)
            Next
            ' The calls made just before and just after the postback bracket it, so each box must
            ' hold a value the page fetched within that window.
            Dim before = Calls(proxy)
            Dim boxes = Inputs(Text.Encoding.UTF8.GetString(client.UploadValues(PageUrl, fields)))
            Dim after = Calls(proxy)
            For Each box In before.Keys
                AssertBetween(before(box), boxes(box), after(box), box)
            Next
        End Using
    End Sub

    Private Shared Sub CheckPair(ByVal run As Func(Of Object), ByVal start As Func(Of AsyncCallback, Object, IAsyncResult),
                                 ByVal finish As Func(Of IAsyncResult, Object), ByVal name As String)
        ' A fresh object lets Assert.Same prove that the callback received this exact state.
        Dim state As New Object
        Dim handedBack As Object = Nothing
        ' The callback may run on another thread; the event lets the test wait up to ten seconds
        ' for it.
        Dim called As New ManualResetEvent(False)
        Dim before = run()
        Dim pending = start(Sub(result)
                                handedBack = result.AsyncState
                                called.Set()
                            End Sub, state)
        Assert.True(called.WaitOne(10000), name & ": callback did not run")
        Assert.Same(state, handedBack)
        AssertBetween(before, finish(pending), run(), name)
    End Sub

    <Fact>
    Public Sub BeginEndPairsCallBackAndReturnTheServiceValue()
        Dim proxy As New TimeService.ServerTime
        CheckPair(AddressOf proxy.GetUTC, AddressOf proxy.BeginGetUTC, AddressOf proxy.EndGetUTC, "GetUTC")
        CheckPair(AddressOf proxy.GetUTCSerial, AddressOf proxy.BeginGetUTCSerial, AddressOf proxy.EndGetUTCSerial, "GetUTCSerial")
        CheckPair(AddressOf proxy.GetUTCInt, AddressOf proxy.BeginGetUTCInt, AddressOf proxy.EndGetUTCInt, "GetUTCInt")
        CheckPair(AddressOf proxy.GetUTCDts, AddressOf proxy.BeginGetUTCDts, AddressOf proxy.EndGetUTCDts, "GetUTCDts")
        CheckPair(AddressOf proxy.GetLocal, AddressOf proxy.BeginGetLocal, AddressOf proxy.EndGetLocal, "GetLocal")
        CheckPair(AddressOf proxy.GetLocalSerial, AddressOf proxy.BeginGetLocalSerial, AddressOf proxy.EndGetLocalSerial, "GetLocalSerial")
        CheckPair(AddressOf proxy.GetLocalInt, AddressOf proxy.BeginGetLocalInt, AddressOf proxy.EndGetLocalInt, "GetLocalInt")
        CheckPair(AddressOf proxy.GetLocalDts, AddressOf proxy.BeginGetLocalDts, AddressOf proxy.EndGetLocalDts, "GetLocalDts")
    End Sub

    <Fact>
    Public Sub CallsFailWhereNoServiceListens()
        Dim proxy As New TimeService.ServerTime
        ' Nothing is expected to listen on port 1 here, so both the synchronous call and the
        ' Begin/End pair should raise WebException.
        proxy.Url = "http://localhost:1/TimeService/ServerTime.asmx"
        Assert.Throws(Of WebException)(Function() proxy.GetUTC())
        ' The lambda wraps both Begin and End, so the exception may come from either one.
        Assert.Throws(Of WebException)(Function() proxy.EndGetUTC(proxy.BeginGetUTC(Nothing, Nothing)))
    End Sub
End Class
