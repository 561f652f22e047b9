Namespace Cylaza.Mediware.CAS.Core
    Public Class LabResultBLL
    End Class
End Namespace
