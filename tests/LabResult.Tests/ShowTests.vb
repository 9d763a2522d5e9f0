Imports System.Globalization

''' <summary>The Show button.</summary>
Public Class ShowTests
    ''' <summary>
    ''' Formats today shifted by offset days as dd/MM/yyyy with the invariant culture, the text the
    ''' date boxes hold; for example Day(-2) is the day before yesterday.
    ''' </summary>
    Private Shared Function Day(offset As Integer) As String
        Return Date.Today.AddDays(offset).ToString("dd/MM/yyyy", CultureInfo.InvariantCulture)
    End Function

    <Fact>
    Public Sub ReversedRangeWarnsAndResetsTheBoxesWithoutReloading()
        Dim seed = New Seed().Rights(True, True)
        seed.Bill("000001", "I", 10)
        Dim page = PageSession.Open(seed)
        ' The bill is deleted after the page has loaded, so the assertion that 000001 is still
        ' listed shows Show did not query again.
        Seed.Execute("DELETE FROM bill WHERE ho_code = $1", seed.HoCode)

        ' The From date is two days ahead and the To date two days back, a reversed range.
        page.PostBack("btnshow", "txtFdate", Day(2), "txtTdate", Day(-2))

        Assert.Contains("ShowError('Warning','From date should not be greater than To date');", page.Scripts())
        ' After the warning the boxes reset to yesterday and today.
        Assert.Equal(Day(-1), page.Value("txtFdate"))
        Assert.Equal(Day(0), page.Value("txtTdate"))
        Assert.Equal({"000001"}, page.Bills())
    End Sub

    <Fact>
    Public Sub BillNumberIsPaddedAndPatientIdConverted()
        Dim seed = New Seed().Rights(True, True)
        Dim ptNo = seed.Patient("Asha Rao")
        seed.Bill("000123", "O", 10, ptNo:=ptNo).Bill("001230", "O", 20, ptNo:=ptNo).Bill("000124", "O", 30)
        Dim page = PageSession.Open(seed)

        ' "123" is padded to six digits as 000123, so neither 001230 nor 000124 matches.
        page.PostBack("btnshow", "txtBillID", "123")
        Assert.Equal({"000123"}, page.Bills())

        ' The patient number is posted without its leading zeros; the box gets the full number
        ' back and both of that patient's bills are listed, in this order.
        page.PostBack("btnshow", "txtBillID", "", "txtID", ptNo.TrimStart("0"c))
        Assert.Equal(ptNo, page.Value("txtID"))
        Assert.Equal({"001230", "000123"}, page.Bills())

        ' Surrounding spaces are trimmed and letters upper-cased, so " ab12 " becomes "AB12".
        page.PostBack("btnshow", "txtID", " ab12 ")
        Assert.Equal("AB12", page.Value("txtID"))
    End Sub

    <Fact>
    Public Sub UnreadableFromDateFallsBackToToday()
        Dim seed = New Seed().Rights(True, True)
        ' Bill 000002 is dated yesterday, so a From date of today excludes it.
        seed.Bill("000001", "O", 10).Bill("000002", "O", 10, days:=-1)
        Dim page = PageSession.Open(seed)

        ' 31 February does not exist, so the From date falls back to today.
        page.PostBack("btnshow", "txtFdate", "31/02/2026")

        Assert.Equal(Day(0), page.Value("txtFdate"))
        Assert.Equal({"000001"}, page.Bills())
    End Sub
End Class
