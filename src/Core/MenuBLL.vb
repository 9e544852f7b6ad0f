Namespace Cylaza.Sysatro.CAS.Core
    Public Class MenuBLL
        ''' <summary>The user's menu rights of that kind in a module of the hospital.</summary>
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal type As String) As DataTable
            Return DataAccess.GetTable("SELECT mnc_screen FROM menu_right WHERE ho_code = @p0 AND us_code = @p1 AND mnc_module = @p2 AND mnc_type = @p3 ORDER BY mnc_screen",
                                       hoCode, userCode, moduleCode, type)
        End Function
    End Class
End Namespace
