Namespace Cylaza.Sysatro.CAS.Domain

    ''' <summary>
    ''' Lab outlets, their parameters, user rights, procedure groups and nursing stations.
    ''' </summary>
    Public Class LabResultBLL

        ''' <summary>The hospital's lab outlet code, "" when it has none.</summary>
        Public Function GetLabOutLet(ByVal hoCode As String) As String
            Dim dt As DataTable = DataAccess.GetDataTable("SELECT lb_code FROM lab_outlet WHERE ho_code = @ho", New NpgsqlParameter("ho", hoCode))
            If dt.Rows.Count = 0 Then Return ""
            Return dt.Rows(0).Item("lb_code").ToString()
        End Function

        ''' <summary>The outlet's parameter row; 0 days and "" when there is none.</summary>
        Public Function GetLabParameter(ByVal hoCode As String, ByVal lbCode As String) As LABParameterSettingDTO
            Dim setting As New LABParameterSettingDTO
            Dim dt As DataTable = DataAccess.GetDataTable("SELECT from_date_before_days, enable_service_no_search FROM lab_parameter WHERE ho_code = @ho AND lb_code = @lb",
                New NpgsqlParameter("ho", hoCode), New NpgsqlParameter("lb", lbCode))
            If dt.Rows.Count > 0 Then
                setting.InterfaceFrmDateBeforeCrnDate = dt.Rows(0).Item("from_date_before_days")
                setting.EnableSrvceNosearch = dt.Rows(0).Item("enable_service_no_search")
            End If
            Return setting
        End Function

        ''' <summary>
        ''' How many rights rows match the hospital, user, module, right type and right name.
        ''' </summary>
        Public Function GetUserRightsCount(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal rightType As String, ByVal rightName As String) As Integer
            Dim dt As DataTable = DataAccess.GetDataTable("SELECT count(*) FROM user_right WHERE ho_code = @ho AND user_code = @user AND module = @module AND right_type = @type AND right_name = @name",
                New NpgsqlParameter("ho", hoCode), New NpgsqlParameter("user", userCode), New NpgsqlParameter("module", moduleCode),
                New NpgsqlParameter("type", rightType), New NpgsqlParameter("name", rightName))
            Return dt.Rows(0).Item(0)
        End Function

        ''' <summary>PG_CODE and PGC_DESC of the procedure groups given to the user for the module.</summary>
        Public Function GetProcedureGroups(ByVal moduleCode As String, ByVal userCode As String) As DataTable
            Return DataAccess.GetDataTable("SELECT g.pg_code AS ""PG_CODE"", g.pgc_desc AS ""PGC_DESC"" FROM procedure_group g JOIN user_procedure_group u ON u.pg_code = g.pg_code WHERE u.module = @module AND u.user_code = @user",
                New NpgsqlParameter("module", moduleCode), New NpgsqlParameter("user", userCode))
        End Function

        ''' <summary>NS_CODE and NSC_DESC of the hospital's nursing stations; code "" gives them all.</summary>
        Public Function GetNursingStationList(ByVal code As String, ByVal hoCode As String) As DataTable
            Return DataAccess.GetDataTable("SELECT ns_code AS ""NS_CODE"", nsc_desc AS ""NSC_DESC"" FROM nursing_station WHERE ho_code = @ho AND (@code = '' OR ns_code = @code)",
                New NpgsqlParameter("ho", hoCode), New NpgsqlParameter("code", code))
        End Function

    End Class

End Namespace
