Namespace Cylaza.Sysatro.CAS.Domain
    ''' <summary>The tests that one save marks as delivered to outside labs.</summary>
    Public Class OutSideTestDto
        Public Property itemlist As List(Of OutSideTestDetailsDto)
    End Class

    ''' <summary>One billed test, the outside lab it goes to and that lab's scheme rate for it.</summary>
    Public Class OutSideTestDetailsDto
        Public Property BMCSlno As String
        Public Property PDCode As String
        Public Property SubPDCode As String
        Public Property LBCode As String
        Public Property Schemerate As Decimal
    End Class
End Namespace
