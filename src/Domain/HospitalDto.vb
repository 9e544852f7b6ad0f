Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>A hospital's settings.</summary>
    Public Class HospitalDto
        ''' <summary>How many decimals amounts are shown with.</summary>
        Public Property HospitalDecimal As Integer
    End Class
End Namespace
