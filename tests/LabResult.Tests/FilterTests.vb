''' <summary>The All / IP / OP switch, the summary badges and the pickers.</summary>
Public Class FilterTests

    <Fact>
    Public Sub TypeSwitchRestrictsTheListAndHidesStationsForOP()
        ' Both rights are granted, so IP and OP bills both list. The bills at 10 and 20 minutes
        ' past midnight make 000002 the newer one, shown first.
        Dim seed = New Seed().Rights(True, True)
        seed.Bill("000001", "I", 10).Bill("000002", "O", 20)
        Dim page = PageSession.Open(seed)

        ' Each case pairs the hidCuripop value and the radio button to check with the bills
        ' expected, newest first.
        For Each choice In {({"I", "radIPMain"}, {"000001"}), ({"ALL", "RadMainAll"}, {"000002", "000001"}), ({"O", "RadOPMain"}, {"000002"})}
            ' The pair "ALL" and an id checks that button in the radio group named ALL, because
            ' PostBack sets a group's name to a button id.
            page.PostBack("btndummy", "hidCuripop", choice.Item1(0), "ALL", choice.Item1(1))
            Assert.Equal(choice.Item2, page.Bills())
            ' Only the OP choice should put display:none on the station picker's start tag.
            Assert.Equal(choice.Item1(0) = "O", page.Element("divNStations").Contains("display:none"))
        Next
    End Sub

    <Fact>
    Public Sub SummaryBadgesFilterTheListCountWithinItAndAreHighlighted()
        Dim seed = New Seed().Rights(True, True)
        Dim vip = seed.PatientType("Vip", "VI")
        seed.Bill("000001", "I", 10, ptCode:=vip, urgent:="H").Bill("000002", "O", 20, emergency:="Y")
        seed.Bill("000003", "I", 30, ptCode:=seed.PatientType("Vvip", "VV")).Bill("000004", "O", 40)
        Dim page = PageSession.Open(seed)

        ' Each badge pairs its radio id in the Type group with the class it should highlight. VIP
        ' and VVIP come from the patient type categories VI and VV, and HP from urgent H.
        For Each badge In {({"RadIp", "IPSUB"}, {"000003", "000001"}), ({"RadOP", "OPSUB"}, {"000004", "000002"}),
                           ({"radHPSum", "HPSub"}, {"000001"}), ({"radVIPSum", "vipSub"}, {"000001"}),
                           ({"RadVVIPSum", "vvipsub"}, {"000003"}), ({"radEmerg", "emrgSUB"}, {"000002"})}
            page.PostBack("btndummy", "Type", badge.Item1(0))
            Assert.Equal(badge.Item2, page.Bills())
            Assert.Equal(badge.Item2.Length, page.Count("divtotReq"))
            ' Counts are taken within the filtered list, so the IP and OP counts add up to its
            ' length.
            Assert.Equal(badge.Item2.Length, page.Count("divIp") + page.Count("divOP"))
            Assert.Contains($"$('.{badge.Item1(1)}').addClass('SummaryActive');", page.Scripts())
        Next
    End Sub

    <Fact>
    Public Sub PickersLimitTheListToTheChosenCodes()
        Dim seed = New Seed().Rights(True, True)
        Dim blood = seed.Group("Blood")
        Dim urine = seed.Group("Urine")
        Dim east = seed.Station("East")
        Dim west = seed.Station("West")
        seed.Bill("000001", "I", 10, pgCode:=blood, nsCode:=east).Bill("000002", "I", 20, pgCode:=urine, nsCode:=west)
        seed.Bill("000003", "O", 30, pgCode:=blood)
        Dim page = PageSession.Open(seed)
        Assert.Equal(3, page.Bills().Count)

        ' hdnNSCode holds procedure group codes, quoted and comma-ended as CodeList expects, so
        ' choosing only urine keeps 000002.
        page.PostBack("btndummy", "hdnNSCode", $"'{urine}',")
        Assert.Equal({"000002"}, page.Bills())

        ' With both groups and the East station, 000002 drops out as a West bill, while OP bill
        ' 000003 has no station and is still kept.
        page.PostBack("btndummy", "hdnNSCode", $"'{blood}','{urine}',", "hidNurSations", $"'{east}',")
        Assert.Equal({"000003", "000001"}, page.Bills())
    End Sub
End Class
