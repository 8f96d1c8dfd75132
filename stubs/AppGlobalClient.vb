' Stand-in for the proxy of the help-desk's Application Global web service, which can't be had here.
' It answers from the data file AppGlobal.xml beside the site's assembly in bin/.
Imports System.Data
Imports System.IO
Imports System.Web

Namespace MelleLio.WsHelpDesk.Proxy

    Public Class AppGlobalClient

        Private data As DataSet = New DataSet

        Public Sub New()
            data.ReadXml(Path.Combine(HttpRuntime.BinDirectory, "AppGlobal.xml"))
        End Sub

        ' The menus whose parent is menuId and that userId may open.
        Public Function GetMenusByLoginUser(ByVal menuId As Integer, ByVal userId As Integer, ByVal parentLoginId As Integer) As DataSet
            Dim menus As DataTable = data.Tables("Menu").Clone()
            For Each menu As DataRow In data.Tables("Menu").Rows
                If CInt(menu("ParentMenuId")) = menuId Then
                    For Each right As DataRow In data.Tables("UserMenu").Rows
                        If CInt(right("UserId")) = userId AndAlso CInt(right("MenuId")) = CInt(menu("MenuId")) Then menus.ImportRow(menu)
                    Next
                End If
            Next
            Dim result As DataSet = New DataSet
            result.Tables.Add(menus)
            Return result
        End Function

        ' The account's head id and type code, in that order, in the first column; no rows when the account isn't under that org element.
        Public Function GetAccountBasicDetails(ByVal accountId As Integer, ByVal orgElementId As Integer) As DataSet
            Dim details As DataTable = New DataTable("AccountDetails")
            details.Columns.Add("Value")
            For Each account As DataRow In data.Tables("Account").Rows
                If CInt(account("AccountId")) = accountId AndAlso CInt(account("OrgElementId")) = orgElementId Then
                    details.Rows.Add(account("HeadId"))
                    details.Rows.Add(account("TypeCode"))
                End If
            Next
            Dim result As DataSet = New DataSet
            result.Tables.Add(details)
            Return result
        End Function
    End Class
End Namespace
