Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' A doctor as the speciality page saves it: the head of department, or a doctor ticked under
    ''' the speciality with a rank.
    ''' </summary>
    Public Class DoctorDto
        Public Property DoCode As String
        Public Property DepartmentCode As String
        Public Property DocQualification As String
        Public Property SpCode As String
        Public Property DocPhone As String
        Public Property DocEmail As String
        Public Property DocRegNo As String
        Public Property DocRank As String
    End Class
End Namespace
