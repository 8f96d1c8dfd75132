Imports Pelravia.Bank
Imports System.Web.SessionState
Imports System.Xml
Imports System.IO
Imports System.Security.Cryptography
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data
Imports System.Data.SqlClient
Imports MelleLio.WsHelpDesk.Common
Imports MelleLio.WsHelpDesk.Logging
Imports MelleLio.WsHelpDesk.Proxy
Imports MelleLio.WsHelpDesk.BusinessObjects
Imports System.Web.Security.AntiXss

'This ajaxhandler file is called by the clientside javascript code when using AJAX to load the data
Public Class ajaxHandler_menu
    Inherits System.Web.UI.Page
    Implements IRequiresSessionState

    '''<summary>
    '''uxHParentMenuId control.
    '''</summary>
    Protected WithEvents uxHParentMenuId As Global.System.Web.UI.WebControls.HiddenField

    '''<summary>
    '''form1 control.
    '''</summary>
    Protected WithEvents form1 As Global.System.Web.UI.HtmlControls.HtmlForm

    ''' <summary>
    ''' Proxy for the Application Global WebService
    ''' </summary>
    ''' <remarks></remarks>
    Private proxyAppGlo As AppGlobalClient = New AppGlobalClient()

    ''' <summary>
    ''' Typed view of the request's profile; the cast fails if the configured profile is not a
    ''' DefaultProfile.
    ''' </summary>
    Protected Shadows ReadOnly Property Profile() As System.Web.Profile.DefaultProfile
        Get
            Return CType(Context.Profile, System.Web.Profile.DefaultProfile)
        End Get
    End Property

    ''' <summary>
    ''' Typed view of the application instance, cast to the global_asax class.
    ''' </summary>
    Protected Shadows ReadOnly Property ApplicationInstance() As ASP.global_asax
        Get
            Return CType(Context.ApplicationInstance, ASP.global_asax)
        End Get
    End Property

    ''' <summary>
    ''' Checks the request parameters in a fixed order: source=kill, then chMenuId, then accountId,
    ''' and otherwise a menu lookup. Only the last path reaches the XML output below; the others
    ''' store session values and leave early.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim str As String = String.Empty
        Try
            If Not String.IsNullOrEmpty(Request("source")) Then
                If Request("source") = "kill" Then
                    Session.Clear()
                    Session.Abandon()
                    ' Response.End aborts the request thread, so the Exit Sub after it is normally
                    ' not reached.
                    Response.End()
                    Exit Sub
                End If
            End If

            If Not String.IsNullOrEmpty(Request("chMenuId")) Then
                'Storing The Menu Id in session value for SubMenu navigation using the menuid
                Session.Add("HelpDesk_ActiveChildMenuId", Request("chMenuId"))
                ' Stored even when parentMenuId is absent, in which case the session holds Nothing
                ' for that key.
                Session.Add("HelpDesk_ActiveParentMenuId", Request("parentMenuId"))
                Exit Sub
            ElseIf Not String.IsNullOrEmpty(Request("accountId")) Then
                Dim adsAccountDetails As DataSet

                Session.Add("HelpDesk_AccountId", Request("accountId"))
                SessionHelper.SelectedAccountOrgElementId = Request("orgElementId")

                ' CInt throws on an empty or non-numeric orgElementId, and the exception passes
                ' through the Catch below unchanged.
                adsAccountDetails = proxyAppGlo.GetAccountBasicDetails(CInt(Session("HelpDesk_AccountId")), CInt(Request("orgElementId")))

                ' Takes column 0 of the first two rows of table 0: row 0 gives the account head id
                ' and row 1 the type code, so a result with fewer than two rows throws.
                Session.Add("HelpDesk_AccountHeadId", adsAccountDetails.Tables(0).Rows(0).Item(0).ToString())
                Session.Add("HelpDesk_AccountTypeCode", adsAccountDetails.Tables(0).Rows(1).Item(0).ToString())
                Exit Sub
            Else
                'Storing The Menu Id in session value for SubMenu navigation using the menuid
                Session.Add("HelpDesk_ActiveParentMenuId", Request("menuid"))
                Dim menuId As String = Request("menuid")
                Dim menuList As DataSet
                menuList = proxyAppGlo.GetMenusByLoginUser(CInt(menuId), SessionHelper.User.UserId, CInt(Session("ParentLoginId")))
                ' With no tables or no rows, str stays empty and an empty text/xml body is sent.
                If (menuList.Tables.Count > 0) Then
                    If (menuList.Tables(0).Rows.Count > 0) Then
                        'In the below for each, we are changing the xml structure for generating the menu
                        For Each mytable As DataTable In menuList.Tables
                            For Each mycolumn As DataColumn In mytable.Columns
                                ' Attribute mapping makes GetXml write each column as an attribute
                                ' of its row element, so a MenuId of 5 becomes MenuId="5" rather
                                ' than a child element.
                                mycolumn.ColumnMapping = MappingType.Attribute
                            Next
                        Next
                        str = menuList.GetXml
                    End If
                End If
            End If

        Catch ex As Exception
            Throw
        End Try

        ' A negative Expires marks the response as already expired, so the browser fetches fresh
        ' menu XML on each call.
        Response.Expires = -1
        Response.ContentType = "text/xml"

        Response.Write(str)
        ' Ending here stops the page from rendering its own HTML markup after the XML.
        Response.End()
    End Sub

End Class
