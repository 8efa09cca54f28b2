Namespace Cylaza.Mediware.CAS.Domain
    ' A doctor's current consultation data restriction, as the page read it, to be cancelled.
    Public Class DoctorDto
        Public Property cancelDoCode As String
        Public Property cancelDepCode As String
        Public Property cancelUsCode As String
        Public Property cancelEntDate As Date
        Public Property cancelDhcMhCode As String
        Public Property cancelDhdEditDate As Date
    End Class
End Namespace
