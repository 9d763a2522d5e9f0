Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' The bills waiting for sample collection, and the token line.
    ''' </summary>
    Public Class SampleCollectionBLL

        ''' <summary>One row (lasttoken, billdate) for the last token issued; no row when there is none.</summary>
        Public Function GetTokenNumber() As DataTable
            Return DataAccess.GetDataTable("SELECT token_no AS lasttoken, bill_date AS billdate FROM sample_token ORDER BY bill_date DESC LIMIT 1")
        End Function

        ''' <summary>
        ''' The hospital's bills from the start of fromDate to the end of toDate. Empty text adds no
        ''' condition. patientNo, billNo, serviceNo and mobile must be equal; patientName is contained,
        ''' in any case; ipop "I" or "O" keeps that kind only. nsCodes and pgCodes come as the page
        ''' builds them ('A','B'); an OP bill has no nursing station and is kept by any station list.
        ''' The page passes "", "Y" and "" for notUsed1, notUsed2 and notUsed3, which add no condition.
        ''' </summary>
        Public Function GetCurrentDayBill(ByVal patientNo As String, ByVal hoCode As String, ByVal notUsed1 As String, ByVal nsCodes As String, ByVal pgCodes As String,
                                          ByVal fromDate As Date, ByVal toDate As Date, ByVal notUsed2 As String, ByVal billNo As String, ByVal patientName As String,
                                          ByVal ipop As String, ByVal serviceNo As String, ByVal mobile As String, ByVal notUsed3 As String) As DataTable
            Const sql As String = "SELECT b.ipop AS ""OPIP"", b.ipop AS ""BMC_IPOP"", b.pt_code AS ""BMC_PTCODE"", COALESCE(t.pt_type, '') AS ""PTC_PTTYPE"", " &
                "b.emergency AS ""BMC_ER"", b.urgent AS ""TSC_URGENT"", b.bill_no AS ""BillNo"", b.bill_slno AS ""BillSlno"", b.bill_date AS ""BillDate"", " &
                "b.bill_type AS ""BillType"", b.pt_no AS ""PtNo"", p.pt_name AS ""PtName"", COALESCE(p.vl_diseases, 0) AS ""VL_DISEASES"", " &
                "COALESCE(p.cn_diseases, 0) AS ""CN_DISEASES"", n.nsc_desc AS ""NURSTATIONS"", b.bed_no AS ""bedno"", b.counter AS ""Counter"" " &
                "FROM bill b LEFT JOIN patient p ON p.pt_no = b.pt_no LEFT JOIN patient_type t ON t.pt_code = b.pt_code " &
                "LEFT JOIN nursing_station n ON n.ns_code = b.ns_code " &
                "WHERE b.ho_code = @ho AND b.bill_date >= @from AND b.bill_date < @to " &
                "AND (@ptno = '' OR b.pt_no = @ptno) AND (@billno = '' OR b.bill_no = @billno) " &
                "AND (@serviceno = '' OR b.service_no = @serviceno) AND (@mobile = '' OR p.mobile = @mobile) " &
                "AND (@name = '' OR strpos(lower(p.pt_name), lower(@name)) > 0) AND (@ipop NOT IN ('I', 'O') OR b.ipop = @ipop) " &
                "AND (cardinality(@ns) = 0 OR b.ipop = 'O' OR b.ns_code = ANY(@ns)) AND (cardinality(@pg) = 0 OR b.pg_code = ANY(@pg)) " &
                "ORDER BY b.bill_date DESC"
            Return DataAccess.GetDataTable(sql, New NpgsqlParameter("ho", hoCode), New NpgsqlParameter("from", fromDate.Date), New NpgsqlParameter("to", toDate.Date.AddDays(1)),
                New NpgsqlParameter("ptno", Text(patientNo)), New NpgsqlParameter("billno", Text(billNo)), New NpgsqlParameter("serviceno", Text(serviceNo)),
                New NpgsqlParameter("mobile", Text(mobile)), New NpgsqlParameter("name", Text(patientName)), New NpgsqlParameter("ipop", Text(ipop)),
                New NpgsqlParameter("ns", CodeList(nsCodes)), New NpgsqlParameter("pg", CodeList(pgCodes)))
        End Function

        Private Shared Function Text(ByVal value As String) As String
            Return If(value, "").Trim()
        End Function

        ''' <summary>'A','B' becomes the array {A, B}.</summary>
        Private Shared Function CodeList(ByVal codes As String) As String()
            Return Text(codes).Split(","c).Select(Function(code) code.Trim().Trim("'"c)).Where(Function(code) code <> "").ToArray()
        End Function

    End Class

End Namespace
