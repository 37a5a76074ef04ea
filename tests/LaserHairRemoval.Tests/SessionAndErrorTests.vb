' Sign-in before the page, and a failed save that is shown and logged rather than saved.
Public Class SessionAndErrorTests
    <Fact>
    Public Sub OpeningWithoutASessionLandsOnSignInAndAfterSigningInThePageOpens()
        Dim client As New PageClient
        Dim address = PageClient.PageUrl(NewPatient(), "V1")
        client.Get(address)
        ' With no UserCode in the session the page redirects to sign-in and carries its own
        ' address as ReturnUrl.
        Assert.StartsWith(PageClient.Site & "/Login.aspx?ReturnUrl=", client.Url)
        Assert.DoesNotContain("txtEarlierSession", client.Html)
        ' The post goes to the sign-in address with ReturnUrl still in it, so the stub sends the
        ' client back to the page first asked for.
        client.PostBack(New Dictionary(Of String, String) From {{"UserCode", "U1"}, {"HoCode", "H1"}})
        Assert.Equal(address, client.Url)
        Assert.Contains("var DoCode = 'DERM';", client.Html)
        Assert.Contains("<textarea name=""txtEarlierSession""", client.Html)
    End Sub

    <Fact>
    Public Sub SaveWithAnInvalidVisitDateSaysItFailedStoresNothingAndLogsTheError()
        Dim ptNo = NewPatient()
        ' Climbs from the test output folder to the site's App_Data log; only text appended after
        ' the recorded length is checked, so earlier entries cannot satisfy the assertion.
        Dim logFile = IO.Path.GetFullPath(IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../src/App_Data/ErrorLog.txt"))
        Dim logged = If(IO.File.Exists(logFile), IO.File.ReadAllText(logFile).Length, 0)
        ' The visit date 2026-12-16 is not in the dd/MM/yyyy form the other tests use, and that is
        ' what makes this save fail.
        Dim client = PageClient.Open(ptNo, "V1", "2026-12-16")
        client.PostBack(New Dictionary(Of String, String) From {{"txtEarlierSession", "x"}}, eventTarget:="btSave")
        Assert.DoesNotContain("Data Saved Successfully", client.Html)
        Assert.Contains("ShowError('Error','Failed to save!.')", client.Html)
        Assert.Equal(0L, CLng(Scalar("SELECT count(*) FROM laser_hair_removal WHERE pt_no = @p0", ptNo)))
        Assert.Contains("Invalid Visit Date", IO.File.ReadAllText(logFile).Substring(logged))
    End Sub
End Class
