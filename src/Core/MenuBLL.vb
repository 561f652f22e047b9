Imports System.Data

Namespace Cylaza.Mediware.CAS.Core
    Public Class MenuBLL
        ' The rights (CMENU_UNIQUEID) that the user holds in a module.
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal menuType As String, ByVal parentMenu As String) As DataTable
            ' A null hoCode or userCode is sent as empty text instead of becoming DBNull in
            ' AddParams. Only the cmenu_uniqueid column is read, and GetTable upper-cases it to
            ' CMENU_UNIQUEID. userName and parentMenu play no part in the query.
            Return PharmacyStoreBLL.GetTable("SELECT cmenu_uniqueid FROM ps_userrights WHERE ho_code = @p0 AND us_code = @p1 AND cmenu_module = @p2 AND cmenu_type = @p3",
                If(hoCode, ""), If(userCode, ""), moduleCode, menuType)
        End Function
    End Class
End Namespace
