Imports Cylaza.Sysatro.CAS.Domain

Namespace Cylaza.Sysatro.CAS.Core
    ''' <summary>What to look for; with nothing set, everything.</summary>
    Public Class Criteria
    End Class

    Public Class HospitalBLL
        Public Function Retrieve(ByVal crit As Criteria) As List(Of HospitalDto)
            Dim hospitals As New List(Of HospitalDto)
            ' Every hospital row is read in ho_code order, so the first item is the hospital with
            ' the lowest code; with no rows the list is empty, not Nothing.
            For Each row As DataRow In DataAccess.GetTable("SELECT hon_decimal FROM hospital ORDER BY ho_code").Rows
                ' Only the decimal count is filled in.
                hospitals.Add(New HospitalDto With {.HospitalDecimal = CInt(row("hon_decimal"))})
            Next
            Return hospitals
        End Function
    End Class
End Namespace
