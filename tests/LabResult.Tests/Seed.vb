''' <summary>
''' Rows that one test inserts for a hospital and user of its own, so that tests do not see each
''' other's bills.
''' </summary>
Public Class Seed
    Public Shared ReadOnly ConnectionString As String = If(Environment.GetEnvironmentVariable("LABRESULT_DB"),
        "Host=127.0.0.1;Port=5432;Database=labresult;Username=labresult;Password=labresult")
    Private Shared ReadOnly Numbers As New Random()

    Public ReadOnly Id As String = "T" & Guid.NewGuid().ToString("N").Substring(0, 10).ToUpperInvariant()
    Public ReadOnly Property HoCode As String
        Get
            Return Id & "H"
        End Get
    End Property
    Public ReadOnly Property UserCode As String
        Get
            Return Id & "U"
        End Get
    End Property

    Public Shared Sub Execute(sql As String, ParamArray values() As Object)
        Using connection As New NpgsqlConnection(ConnectionString)
            connection.Open()
            Using command As New NpgsqlCommand(sql, connection)
                For Each value In values
                    command.Parameters.Add(New NpgsqlParameter With {.Value = If(value, DBNull.Value)})
                Next
                command.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    Public Function Rights(ip As Boolean, op As Boolean) As Seed
        If ip Then Execute("INSERT INTO user_right VALUES ($1, $2, 'LR', 'S', 'IP_SAMPLE_COLLECTION')", HoCode, UserCode)
        If op Then Execute("INSERT INTO user_right VALUES ($1, $2, 'LR', 'S', 'OP_SAMPLE_COLLECTION')", HoCode, UserCode)
        Return Me
    End Function

    Public Function Parameters(days As Integer, serviceNoSearch As String) As Seed
        Execute("INSERT INTO lab_outlet VALUES ($1, $2)", HoCode, Id & "L")
        Execute("INSERT INTO lab_parameter VALUES ($1, $2, $3, $4)", HoCode, Id & "L", days, serviceNoSearch)
        Return Me
    End Function

    ''' <summary>A procedure group given to the user for a module; returns its code.</summary>
    Public Function Group(name As String, Optional moduleCode As String = "LR") As String
        Dim code = Id & name
        Execute("INSERT INTO procedure_group VALUES ($1, $2)", code, name)
        Execute("INSERT INTO user_procedure_group VALUES ($1, $2, $3)", moduleCode, UserCode, code)
        Return code
    End Function

    ''' <summary>A nursing station of the hospital; returns its code.</summary>
    Public Function Station(name As String) As String
        Dim code = Id & name
        Execute("INSERT INTO nursing_station VALUES ($1, $2, $3)", code, name, HoCode)
        Return code
    End Function

    ''' <summary>A patient type with the VVIP/VIP category ('VV', 'VI' or ''); returns its code.</summary>
    Public Function PatientType(name As String, category As String) As String
        Execute("INSERT INTO patient_type VALUES ($1, $2)", Id & name, category)
        Return Id & name
    End Function

    ''' <summary>A patient with a new all-digit number; returns the number as stored.</summary>
    Public Function Patient(name As String, Optional mobile As String = Nothing, Optional vulnerable As Integer = 0, Optional contagious As Integer = 0) As String
        Dim ptNo As String
        SyncLock Numbers
            ptNo = Numbers.Next(10000000, 99999999).ToString().PadLeft(10, "0"c)
        End SyncLock
        Execute("INSERT INTO patient VALUES ($1, $2, $3, $4, $5)", ptNo, name, mobile, vulnerable, contagious)
        Return ptNo
    End Function

    ''' <summary>A bill of the hospital, made at minutes past midnight of today plus days.</summary>
    Public Function Bill(billNo As String, ipop As String, minutes As Integer, Optional days As Integer = 0, Optional ptNo As String = Nothing,
                         Optional ptCode As String = Nothing, Optional pgCode As String = Nothing, Optional nsCode As String = Nothing,
                         Optional emergency As String = "N", Optional urgent As String = Nothing, Optional serviceNo As String = Nothing) As Seed
        Execute("INSERT INTO bill (ho_code, bill_no, bill_date, ipop, pt_no, pt_code, pg_code, ns_code, emergency, urgent, service_no) VALUES ($1, $2, $3, $4, $5, $6, $7, $8, $9, $10, $11)",
                HoCode, billNo, Date.Today.AddDays(days).AddMinutes(minutes), ipop, ptNo, ptCode, pgCode, nsCode, emergency, urgent, serviceNo)
        Return Me
    End Function
End Class
