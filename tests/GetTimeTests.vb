Option Strict On
Option Explicit On

''' <summary>
''' Needs the page and the time service served on this machine (start.sh). Run with TZ set away
''' from UTC, so that a local value in place of a UTC one, or the reverse, is seen.
''' </summary>
Public Class GetTimeTests

    Private Const PageUrl As String = "http://localhost/frmtime.aspx"

    <Fact>
    Public Sub GetTimeFillsTheEightBoxesFromTheClock()
        Using client As New WebClient()
            Dim form As New Specialized.NameValueCollection()
            For Each hidden As Match In Regex.Matches(client.DownloadString(PageUrl), "<input type=""hidden"" name=""([^""]+)"" id=""[^""]*"" value=""([^""]*)""")
                form.Add(hidden.Groups(1).Value, WebUtility.HtmlDecode(hidden.Groups(2).Value))
            Next
            form.Add("btnGetTime", "Get Time")
            Dim before As DateTime = DateTime.UtcNow
            Dim reply As String = Text.Encoding.UTF8.GetString(client.UploadValues(PageUrl, form))
            Dim after As DateTime = DateTime.UtcNow
            Dim box = Function(id As String) WebUtility.HtmlDecode(Regex.Match(reply, "value=""([^""]*)"" name=""" & id & """").Groups(1).Value)

            AssertForms(before, after, False, box("txtTimeUTC"), Double.Parse(box("txtSerialUTC")), Integer.Parse(box("txtIntUTC")), box("txtDTSUTC"))
            AssertForms(before, after, True, box("txtTimeLocal"), Double.Parse(box("txtSerialLocal")), Integer.Parse(box("txtIntLocal")), box("txtDTSLocal"))
        End Using
    End Sub

    <Fact>
    Public Sub BeginEndPairsAgreeWithTheClock()
        Dim TimeSvc As New TimeService.ServerTime
        Dim before As DateTime = DateTime.UtcNow
        Dim utc() As IAsyncResult = {TimeSvc.BeginGetUTC(Nothing, Nothing), TimeSvc.BeginGetUTCSerial(Nothing, Nothing), TimeSvc.BeginGetUTCInt(Nothing, Nothing), TimeSvc.BeginGetUTCDts(Nothing, Nothing)}
        Dim local() As IAsyncResult = {TimeSvc.BeginGetLocal(Nothing, Nothing), TimeSvc.BeginGetLocalSerial(Nothing, Nothing), TimeSvc.BeginGetLocalInt(Nothing, Nothing), TimeSvc.BeginGetLocalDts(Nothing, Nothing)}
        For Each pending As IAsyncResult In utc.Concat(local)
            pending.AsyncWaitHandle.WaitOne()
        Next
        Dim after As DateTime = DateTime.UtcNow

        AssertForms(before, after, False, TimeSvc.EndGetUTC(utc(0)), TimeSvc.EndGetUTCSerial(utc(1)), TimeSvc.EndGetUTCInt(utc(2)), TimeSvc.EndGetUTCDts(utc(3)))
        AssertForms(before, after, True, TimeSvc.EndGetLocal(local(0)), TimeSvc.EndGetLocalSerial(local(1)), TimeSvc.EndGetLocalInt(local(2)), TimeSvc.EndGetLocalDts(local(3)))
    End Sub

    ''' <summary>
    ''' Each form must name a time between the UTC moments before and after the calls, taken as
    ''' local time where isLocal is set; a second of slack covers the forms that drop fractions.
    ''' </summary>
    Private Shared Sub AssertForms(ByVal before As DateTime, ByVal after As DateTime, ByVal isLocal As Boolean,
                                   ByVal time As String, ByVal serial As Double, ByVal seconds As Integer, ByVal dts As String)
        If isLocal Then
            before = before.ToLocalTime()
            after = after.ToLocalTime()
        End If
        Dim low As DateTime = before.AddSeconds(-1)
        Dim high As DateTime = after.AddSeconds(1)
        Assert.InRange(DateTime.Parse(time), low, high)
        Assert.InRange(DateTime.FromOADate(serial), low, high)
        Assert.InRange(New DateTime(1970, 1, 1).AddSeconds(seconds), low, high)
        Assert.InRange(DateTime.ParseExact(dts, "yyyyMMddHHmmss", CultureInfo.InvariantCulture), low, high)
    End Sub
End Class
