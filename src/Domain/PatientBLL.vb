Namespace Cylaza.Sysatro.CAS.Domain

    Public Class PatientBLL

        ''' <summary>
        ''' A patient number as it is stored: trimmed and upper-cased, and an all-digit number
        ''' left-padded with zeros to 10 characters (1234 gives 0000001234).
        ''' </summary>
        Public Function PatientNumberConvert(ByVal patientNo As String) As String
            Dim converted As String = patientNo.Trim().ToUpperInvariant()
            If converted.Length > 0 AndAlso converted.All(Function(c) c >= "0"c AndAlso c <= "9"c) Then
                converted = converted.PadLeft(10, "0"c)
            End If
            Return converted
        End Function

    End Class

End Namespace
