Namespace Cylaza.Mediware.CAS.Domain

    Public Class MenuBLL

        Public Function GetModuleName(ByVal moduleCode As String) As DataTable
            ' One row holding modl_name, or no row for an unknown moduleCode.
            Return GetTable("SELECT modl_name FROM module WHERE modl_code = @p0", moduleCode)
        End Function

        ' The menus of type menuType that the user has a right to, by group and order; an empty position takes every position.
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal menuType As String, ByVal position As String) As DataTable
            ' The join keeps a menu only if user_menu grants it to this user in this hospital. The
            ' test @p4 = '' lets an empty position match every position, and so does Nothing,
            ' which GetTable turns into an empty string. For the supervisor, type R gives
            ' 101,102,103,201,202, and position MM leaves out 101.
            Return GetTable("SELECT m.menu_group_id AS MenuGroupId, m.menu_group AS MenuGroup, m.menu_id AS MenuId, m.menu_name AS MenuName," &
                " m.menu_url AS MenuUrl, m.report_code AS ReportCode, m.module AS Module, m.wmc_toolbutton, m.cmenu_uniqueid" &
                " FROM menu m JOIN user_menu u ON u.menu_id = m.menu_id AND u.ho_code = @p0 AND u.user_code = @p1" &
                " WHERE m.module = @p2 AND m.menu_type = @p3 AND (@p4 = '' OR m.menu_position = @p4)" &
                " ORDER BY m.menu_group_id, m.menu_order, m.menu_id", hoCode, userCode, moduleCode, menuType, position)
        End Function

    End Class

End Namespace
