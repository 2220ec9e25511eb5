Namespace Cylaza.Sysatro.CAS.Domain
    Public Class FixedHeadDTO
        Public Property PC_CODE As String
        ''' <summary>
        ''' Held as text; the insert casts it to integer.
        ''' </summary>
        Public Property PCN_ORDER As String
    End Class
End Namespace
