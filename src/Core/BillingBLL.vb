Namespace Cylaza.Sysatro.CAS.Core
    Public Class BillingBLL
        ''' <summary>The scheme's rates for the procedure in the hospital.</summary>
        Public Function GetCopayWithScheme(ByVal scheme As String, ByVal cacr As String, ByVal rcCode As String, ByVal pdCode As String, ByVal hoCode As String, ByVal x As String) As DataTable
            ' A quoted alias keeps the column name SCN_OPRATE in upper case, which PostgreSQL
            ' would otherwise fold to lower case; the three values bind in order to @p0, @p1 and
            ' @p2.
            Return DataAccess.GetTable("SELECT scn_oprate AS ""SCN_OPRATE"" FROM scheme_rate WHERE sc_code = @p0 AND pd_code = @p1 AND ho_code = @p2",
                                       scheme, pdCode, hoCode)
        End Function
    End Class
End Namespace
