Imports System.Web

Namespace Cylaza.Mediware.CAS.Domain

    Public Class MRDBLL

        ' Outlets of outletType for the module: scope "C" takes them all (to look a name up), any other scope only
        ' those that the signed-in user may work in; a non-empty ouCode narrows either to that outlet.
        Public Function GetMRDOutlets(ByVal scope As String, ByVal outletType As String, ByVal moduleCode As String, ByVal ouCode As String) As DataTable
            Return GetTable("SELECT o.ou_code, o.ouc_desc FROM outlet o WHERE o.ou_type = @p0 AND o.module = @p1 AND (@p2 = '' OR o.ou_code = @p2)" &
                " AND (@p3 = 'C' OR o.ou_code IN (SELECT ou_code FROM user_outlet WHERE user_code = @p4)) ORDER BY o.ouc_desc",
                outletType, moduleCode, ouCode, scope, HttpContext.Current.Session("UserCode"))
        End Function

        Public Function CheckVerifyRights(ByVal hoCode As String, ByVal userCode As String, ByVal moduleCode As String, ByVal right As String) As String
            Dim dt As DataTable = GetTable("SELECT 1 FROM user_right WHERE ho_code = @p0 AND user_code = @p1 AND module = @p2 AND right_code = @p3",
                hoCode, userCode, moduleCode, right)
            Return IIf(dt.Rows.Count > 0, "Y", "N")
        End Function

    End Class

    Public Class UserProfileBLL

        ' The user whose name and password match: UserCode, UserName, UserRealName, Designation, HoCode, DoCode,
        ' OutletCode; no row when either is wrong.
        Public Function ValidateUser(ByVal userName As String, ByVal password As String) As DataTable
            Return GetTable("SELECT user_code AS UserCode, user_name AS UserName, real_name AS UserRealName, designation AS Designation," &
                " ho_code AS HoCode, do_code AS DoCode, outlet_code AS OutletCode FROM user_profile" &
                " WHERE upper(user_name) = upper(@p0) AND password = crypt(@p1, password)", userName, password)
        End Function

    End Class

    Public Class NurseStationBLL
    End Class

    Public Class SpecialityBLL
    End Class

End Namespace
