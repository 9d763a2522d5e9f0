''' <summary>The focus, the marks of a row and the single result.</summary>
Public Class RowTests

    <Theory>
    <InlineData("Module=LR&SearchSelection=PN", "txtPatName")>
    <InlineData("Module=LR", "txtBillID")>
    Public Sub FocusFollowsSearchSelection(query As String, box As String)
        Dim page = PageSession.Open(New Seed().Rights(True, True), query)

        ' PN in SearchSelection focuses the patient name box; otherwise focus goes to the bill
        ' box.
        Assert.Matches("WebForm_AutoFocus\('\w*_" & box & "'\)", page.Scripts())
    End Sub

    <Fact>
    Public Sub RowsCarryTheirMarks()
        Dim seed = New Seed().Rights(True, True)
        Dim allergic = seed.Patient("Venkatanarasimha Raghavan", vulnerable:=1)
        Dim intolerant = seed.Patient("Lata", contagious:=2)
        ' Seed.Execute binds values by position, giving type D to the first patient and X to the
        ' second. Both rows expect the allergy mark.
        Seed.Execute("INSERT INTO patient_allergy VALUES ($1, 'D', 'Penicillin'), ($2, 'X', 'Lactose')", allergic, intolerant)
        seed.Bill("000001", "I", 10, ptNo:=allergic, ptCode:=seed.PatientType("Vip", "VI"), emergency:="Y", urgent:="H")
        seed.Bill("000002", "I", 20, ptNo:=intolerant, ptCode:=seed.PatientType("Vvip", "VV"))
        seed.Bill("000003", "O", 30, ptNo:=seed.Patient("Plain"))

        Dim page = PageSession.Open(seed)

        Dim first = page.Row("000001")
        Assert.Contains("alt='VIP'", first)
        Assert.Contains("id='imgEmergency'", first)
        Assert.Contains("class='Vulnerable'", first)
        Assert.Contains("title='High Priority Requests'><b>HP</b></div>", first)
        Assert.Contains("class='Allergy'", first)
        ' The 25-character name is cut to its first 20 characters plus "...".
        Assert.Contains(vbLf & "Venkatanarasimha Rag..." & vbLf, first)
        Dim second = page.Row("000002")
        Assert.Contains("alt='VVIP'", second)
        ' The contagious patient's mark carries both class names.
        Assert.Contains("class='Contagious Vulnerable'", second)
        Assert.Contains("class='Allergy'", second)
        ' The plain OP bill should carry no mark at all.
        Assert.DoesNotMatch("alt='VV?IP'|imgEmergency|Vulnerable|HPSUM|class='Allergy'", page.Row("000003"))
    End Sub

    <Fact>
    Public Sub SingleResultOpensItselfOnlyWhileNotClicked()
        Dim seed = New Seed().Rights(True, True)
        seed.Bill("000001", "O", 10).Bill("000002", "O", 20)
        Dim page = PageSession.Open(seed)
        Const click = "$('#tblMasterItems tbody tr:first').click();"
        ' Two bills are listed, so no script clicks the first row.
        Assert.DoesNotContain(click, page.Scripts())

        ' Bill box "1" leaves one result, and its row should be clicked open.
        page.PostBack("btnshow", "txtBillID", "1")
        Assert.Contains(click, page.Scripts())

        ' The bill box keeps 1, since PostBack resends the form's fields, and hidtrclicked Y
        ' should stop the automatic click.
        page.PostBack("btnshow", "hidtrclicked", "Y")
        Assert.Equal({"000001"}, page.Bills())
        Assert.DoesNotContain(click, page.Scripts())
    End Sub
End Class
