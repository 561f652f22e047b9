Imports System.Data

Namespace Cylaza.Mediware.CAS.Core
    Public Class IndentPreparationBLL
        Public Function GetMedicine(ByVal stCode As String, ByVal drugFilter As String, ByVal suCode As String, ByVal a As String, ByVal b As String, ByVal c As String) As DataTable
            ' Delegates to a new PharmacyStoreBLL for each call, so the rows and columns are
            ' exactly those of PharmacyStoreBLL.GetMedicine.
            Return New PharmacyStoreBLL().GetMedicine(stCode, drugFilter, suCode, a, b, c)
        End Function
    End Class
End Namespace
