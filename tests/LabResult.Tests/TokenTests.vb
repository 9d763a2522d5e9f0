''' <summary>The token line. The last token is the site's, so these tests run one at a time.</summary>
Public Class TokenTests

    <Fact>
    Public Sub LastTokenShowsWithDisplayTokenAndShowRefreshesIt()
        Dim seed = New Seed().Rights(True, True)
        ' The token is stamped one minute ahead of now.
        Dim issued = Date.Now.AddMinutes(1)
        Seed.Execute("INSERT INTO sample_token VALUES ($1, $2)", seed.Id, issued)
        Dim page = PageSession.Open(seed, "Module=LR&DisplayToken=Y")
        ' The label shows the token id, two spaces, "at", two spaces, then the time in 12-hour
        ' form with AM or PM.
        Assert.Contains($">{seed.Id}  at  {issued.ToString("dd/MM/yyyy hh:mm:ss tt", Globalization.CultureInfo.InvariantCulture)}</label>", page.Html)
        Assert.DoesNotContain("display:none", page.Element("DivToken"))

        ' A second token, one minute later, must appear once Show is pressed, without reopening
        ' the page.
        Seed.Execute("INSERT INTO sample_token VALUES ($1, $2)", seed.Id & "B", issued.AddMinutes(1))
        page.PostBack("btnshow")
        Assert.Contains($">{seed.Id}B  at  ", page.Html)
    End Sub

    <Fact>
    Public Sub LineIsHiddenWithNoTokenOrWithoutDisplayToken()
        Dim seed = New Seed().Rights(True, True)
        ' With the table empty there is no token, so the line stays hidden even with
        ' DisplayToken=Y.
        Seed.Execute("DELETE FROM sample_token")
        Assert.Contains("display:none", PageSession.Open(seed, "Module=LR&DisplayToken=Y").Element("DivToken"))

        Seed.Execute("INSERT INTO sample_token VALUES ($1, $2)", seed.Id, Date.Now)
        ' A token exists, but the query string lacks DisplayToken, so the line is still hidden.
        Assert.Contains("display:none", PageSession.Open(seed).Element("DivToken"))
    End Sub
End Class
