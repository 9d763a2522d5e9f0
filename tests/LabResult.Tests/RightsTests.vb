''' <summary>What the IP and OP sample collection rights let the user see.</summary>
Public Class RightsTests

    <Theory>
    <InlineData(True, False, "000001", "TypeIPButton")>
    <InlineData(False, True, "000002", "TypeOPButton")>
    <InlineData(False, False, Nothing, Nothing)>
    Public Sub UserSeesOnlyTheBillsAndButtonsOfTheRightsHeHolds(ip As Boolean, op As Boolean, bill As String, button As String)
        ' Each row gives a pair of rights and the one bill and type button they should show; with
        ' no right, nothing shows.
        Dim seed = New Seed().Rights(ip, op)
        seed.Bill("000001", "I", 10).Bill("000002", "O", 20)

        Dim page = PageSession.Open(seed)

        Assert.Equal(If(bill Is Nothing, {}, {bill}), page.Bills())
        Assert.Equal(If(button Is Nothing, {}, {button}), Regex.Matches(page.Html, "_(Type\w+Button)""").Select(Function(m) m.Groups(1).Value))
        ' Only a user holding just the OP right gets the station picker hidden.
        Assert.Equal(op AndAlso Not ip, page.Element("divNStations").Contains("display:none"))
    End Sub
End Class
