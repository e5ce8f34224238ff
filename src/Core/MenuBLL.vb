Namespace Cylaza.Sysatro.CAS.Core

    ''' <summary>Menus, user menu rights and module names.</summary>
    Public Class MenuBLL
        ''' <summary>
        ''' The menus of one module and type ("TM" top, "MM" side) that the user holds the given
        ''' right to in the hospital, ordered by MenuGroupId and then MenuId.
        ''' </summary>
        Public Function GetUserMenuData(ByVal hoCode As String, ByVal userCode As String, ByVal userName As String, ByVal moduleCode As String, ByVal rightType As String, ByVal menuType As String) As DataTable
            Return DataAccess.GetDataTable("SELECT M.MenuId, M.MenuName, M.MenuUrl, M.Module, M.MenuGroupId, G.MenuGroup, M.ReportCode, M.WMC_TOOLBUTTON" & _
                                           " FROM MENU M JOIN MENU_GROUP G ON G.MenuGroupId = M.MenuGroupId JOIN USER_MENU_RIGHTS R ON R.MenuId = M.MenuId" & _
                                           " WHERE R.MH_CODE = @p0 AND R.UserCode = @p1 AND M.Module = @p2 AND R.RightType = @p3 AND M.MenuType = @p4" & _
                                           " ORDER BY M.MenuGroupId, M.MenuId", Nothing, hoCode, userCode, moduleCode, rightType, menuType)
        End Function

        Public Function GetModuleName(ByVal moduleCode As String) As DataTable
            Return DataAccess.GetDataTable("SELECT MODL_NAME FROM MODULES WHERE MODL_CODE = @p0", Nothing, moduleCode)
        End Function
    End Class

End Namespace
