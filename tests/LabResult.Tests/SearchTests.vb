''' <summary>The search boxes and the patient type, through the search icon (btndummy).</summary>
Public Class SearchTests

    <Fact>
    Public Sub EachSearchBoxNarrowsTheList()
        Dim seed = New Seed().Rights(True, True)
        Dim ptNo = seed.Patient("Ravi Kumar", mobile:="9840012345")
        ' Bill 000020 has no patient, only service number SV77. Each search below should single
        ' out one bill.
        seed.Bill("000010", "O", 10, ptNo:=ptNo).Bill("000020", "O", 20, serviceNo:="SV77").Bill("000030", "O", 30, ptNo:=seed.Patient("Meena"))
        Dim page = PageSession.Open(seed)

        ' Name search is case-insensitive containment, so "ravi k" finds Ravi Kumar. txtID takes
        ' the patient number as stored.
        For Each search In {({"txtBillID", "000020"}, "000020"), ({"txtID", ptNo}, "000010"), ({"txtPatName", "ravi k"}, "000010"),
                            ({"txtSeriveNo", "SV77"}, "000020"), ({"txtmobileno", "9840012345"}, "000010")}
            page.PostBack("btndummy", search.Item1(0), search.Item1(1))
            Assert.Equal({search.Item2}, page.Bills())
            ' PostBack resends every field, so the box is emptied before the next search.
            page.PostBack("btndummy", search.Item1(0), "")
        Next
        Assert.Equal(3, page.Bills().Count)
    End Sub

    <Fact>
    Public Sub PatientTypeKeepsItsBillsAndAnEmptyBoxClearsIt()
        Dim seed = New Seed().Rights(True, True)
        Dim staff = seed.PatientType("Staff", "")
        seed.Bill("000001", "I", 10, ptCode:=staff).Bill("000002", "O", 20, ptCode:=seed.PatientType("General", ""))
        Dim page = PageSession.Open(seed)

        ' Both the name box and the hidden code get the type's code.
        page.PostBack("btndummy", "txtserpattype", staff, "hidptype", staff)
        Assert.Equal({"000001"}, page.Bills())

        ' Emptying the name box alone should clear the hidden code too and bring both bills back.
        page.PostBack("btndummy", "txtserpattype", "")
        Assert.Equal("", page.Value("hidptype"))
        Assert.Equal({"000002", "000001"}, page.Bills())
    End Sub

    <Fact>
    Public Sub PatientTypeHoldsForAUserWithOneRightAndProcedureGroups()
        Dim seed = New Seed().Rights(True, False)
        Dim blood = seed.Group("Blood")
        Dim staff = seed.PatientType("Staff", "")
        seed.Bill("000001", "I", 10, ptCode:=staff, pgCode:=blood, urgent:="H")
        ' Both bills are urgent H in the user's group, so only the patient type separates them
        ' under the HP badge.
        seed.Bill("000002", "I", 20, ptCode:=seed.PatientType("General", ""), pgCode:=blood, urgent:="H")
        Dim page = PageSession.Open(seed)

        page.PostBack("btndummy", "txtserpattype", staff, "hidptype", staff)
        Assert.Equal({"000001"}, page.Bills())

        page.PostBack("btndummy", "Type", "radHPSum")
        Assert.Equal({"000001"}, page.Bills())
    End Sub
End Class
