' Stand-in for the session helper of the help-desk common library and its User business object, which can't be had here.
' Signing in is not part of this code: the signed-in user's id is the appSetting HelpDesk_UserId of web.config.
Imports System.Web
Imports System.Web.Configuration
Imports MelleLio.WsHelpDesk.BusinessObjects

Namespace MelleLio.WsHelpDesk.Common

    Public Class SessionHelper

        ' The org element of the account selected in this session.
        Public Shared Property SelectedAccountOrgElementId() As Integer
            Get
                Return CInt(HttpContext.Current.Session("HelpDesk_SelectedAccountOrgElementId"))
            End Get
            Set(ByVal value As Integer)
                HttpContext.Current.Session("HelpDesk_SelectedAccountOrgElementId") = value
            End Set
        End Property

        Public Shared ReadOnly Property User() As User
            Get
                Return New User With {.UserId = CInt(WebConfigurationManager.AppSettings("HelpDesk_UserId"))}
            End Get
        End Property
    End Class
End Namespace

Namespace MelleLio.WsHelpDesk.BusinessObjects

    ' The signed-in user.
    Public Class User
        Public Property UserId As Integer
    End Class
End Namespace
