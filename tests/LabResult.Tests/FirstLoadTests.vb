Imports System.Globalization

''' <summary>Opening the page, signed in or not.</summary>
Public Class FirstLoadTests

    <Fact>
    Public Sub SignedInUserSeesTheRangesBillsNewestFirstWithCounts()
        Dim seed = New Seed().Rights(True, True).Parameters(3, "Y")
        ' With a 3-day setting the range runs from midnight three days ago to midnight tomorrow.
        ' So 000003 (day -3) is in, while 000004 (day -4) and 000005 (tomorrow 00:30) are out.
        seed.Bill("000001", "I", 60).Bill("000002", "O", 120).Bill("000003", "I", 30, days:=-3)
        seed.Bill("000004", "I", 30, days:=-4).Bill("000005", "O", 30, days:=1)

        Dim page = PageSession.Open(seed)

        ' Newest first: 000002 at 02:00 today, then 000001 at 01:00, then 000003.
        Assert.Equal({"000002", "000001", "000003"}, page.Bills())
        Assert.Equal(3, page.Count("divtotReq"))
        Assert.Equal(2, page.Count("divIp"))
        Assert.Equal(1, page.Count("divOP"))
    End Sub

    <Fact>
    Public Sub NoSessionIsSentToSignInAndComesBack()
        Dim seed = New Seed().Rights(True, True)
        seed.Bill("000001", "O", 10)
        ' A new client has no cookie and hence no session.
        Dim page As New PageSession()

        ' The client follows the redirect, so Url holds the sign-in address.
        page.Get(PageSession.Site & PageSession.PagePath & "?Module=LR")
        Assert.StartsWith(PageSession.Site & "/stubs/Login.aspx?ReturnUrl=", page.Url)

        ' The stub's URL already has ReturnUrl, so the details are appended with "&". Signing in
        ' should bring the client back to the page it asked for.
        page.Get(page.Url & "&UserCode=" & seed.UserCode & "&HoCode=" & seed.HoCode & "&UserName=Tester")
        Assert.Equal(PageSession.Site & PageSession.PagePath & "?Module=LR", page.Url)
        Assert.Equal({"000001"}, page.Bills())
    End Sub

    <Fact>
    Public Sub FirstLoadTakesRangeAndBoxesFromSettingsAndChecksEveryPickerEntry()
        Dim seed = New Seed().Rights(True, True).Parameters(5, "N")
        seed.Group("Biochemistry")
        seed.Group("Haematology")
        ' Radiology is given for module XR, so only the two LR groups reach the pickers.
        seed.Group("Radiology", "XR")
        seed.Station("WardOne")
        seed.Station("WardTwo")

        Dim page = PageSession.Open(seed)

        Assert.Equal(Date.Today.AddDays(-5).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), page.Value("txtFdate"))
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy", CultureInfo.InvariantCulture), page.Value("txtTdate"))
        Assert.DoesNotContain("txtSeriveNo", page.Html)
        Assert.Equal($"'{seed.Id}Biochemistry','{seed.Id}Haematology',", page.Value("hdnNSCode"))
        Assert.Equal($"'{seed.Id}WardOne','{seed.Id}WardTwo',", page.Value("hidNurSations"))
        ' Two groups and two stations give four checked boxes. The pattern matches both
        ' chkProcedure and chkNProcedure ids.
        Assert.Equal(4, Regex.Matches(page.Html, "<input type='checkbox'  checked='checked'  id=chkN?Procedure\d").Count)
        Assert.Contains("No Data Available", page.Html)
    End Sub

End Class
