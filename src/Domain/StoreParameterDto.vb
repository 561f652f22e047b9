Namespace Cylaza.Mediware.CAS.Domain
    ''' <summary>
    ''' Both values stay 0 when LoadCommonParameters finds no matching store row.
    ''' </summary>
    Public Class StoreParameterDto
        Public Property HON_INVENTORYDECIMAL As Integer
        Public Property PSN_GRNQTYDECIMAL As Integer
    End Class
End Namespace
