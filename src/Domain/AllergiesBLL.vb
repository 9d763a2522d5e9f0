Namespace Cylaza.Sysatro.CAS.Domain

    Public Class AllergiesBLL

        ''' <summary>
        ''' Up to maxRows of the patient's allergies of one type: "D" allergy, "X" intolerance.
        ''' </summary>
        Public Function RetrieveAsDt(ByVal ptNo As String, ByVal maxRows As Integer, ByVal allergyType As String) As DataTable
            Return DataAccess.GetDataTable("SELECT allergen FROM patient_allergy WHERE pt_no = @pt AND allergy_type = @type LIMIT @max",
                New NpgsqlParameter("pt", ptNo), New NpgsqlParameter("type", allergyType), New NpgsqlParameter("max", maxRows))
        End Function

    End Class

End Namespace
