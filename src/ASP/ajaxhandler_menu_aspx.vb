Namespace ASP

    ''' <summary>
    ''' Page bound to ~/ajaxHandler/menu.aspx. It builds the fixed markup in code, attaches its
    ''' controls to the fields declared in ajaxHandler_menu, and leaves all request handling to that
    ''' base class.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScopeAttribute()>
    Public Class ajaxhandler_menu_aspx
        Inherits Global.ajaxHandler_menu

        ''' <summary>
        ''' Set once the shared dependency list has been built, so later constructions skip that
        ''' work.
        ''' </summary>
        Private Shared __initialized As Boolean

        ''' <summary>
        ''' Wrapped list of the markup file and code file this page depends on. It is shared by all
        ''' instances and attached to each page in FrameworkInitialize.
        ''' </summary>
        Private Shared __fileDependencies As Object

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Sub New()
            Dim dependencies() As String
            Me.AppRelativeVirtualPath = "~/ajaxHandler/menu.aspx"
            ' Only the first construction builds the list; every later instance reuses the shared
            ' value.
            If (Global.ASP.ajaxhandler_menu_aspx.__initialized = False) Then
                ReDim dependencies(1)
                dependencies(0) = "~/ajaxHandler/menu.aspx"
                dependencies(1) = "~/ajaxHandler/menu.aspx.vb"
                Global.ASP.ajaxhandler_menu_aspx.__fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                Global.ASP.ajaxhandler_menu_aspx.__initialized = True
            End If
            ' ScriptTimeout is measured in seconds and is applied on every construction, not just
            ' the first.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' False stops ASP.NET from wiring handlers by method name, so Page_Load in the base class
        ''' runs only because it declares Handles MyBase.Load.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                Return False
            End Get
        End Property

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control3() As System.Web.UI.HtmlControls.HtmlTitle
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlTitle
            __ctrl = New System.Web.UI.HtmlControls.HtmlTitle()
            Dim __parser As System.Web.UI.IParserAccessor
            __parser = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl("Untitled Page"))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControl__control2() As System.Web.UI.HtmlControls.HtmlHead
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlHead
            __ctrl = New System.Web.UI.HtmlControls.HtmlHead("head")
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlTitle
            __ctrl1 = Me.__BuildControl__control3()
            Dim __parser As System.Web.UI.IParserAccessor
            __parser = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <style type=""text/css"">" & vbCrLf & vbCrLf & vbCrLf & "table" & vbCrLf & "{" & vbCrLf & vbTab & "font-family: Tahoma,Verda" &
                    "na, Helvetica, sans-serif;" & vbCrLf & vbTab & "font-size: 11px;" & vbCrLf & vbTab & "color: #353544;" & vbCrLf & vbTab & "text-decorati" &
                    "on: none;" & vbCrLf & "}" & vbCrLf & vbCrLf & "    </style>" & vbCrLf))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControluxHParentMenuId() As System.Web.UI.WebControls.HiddenField
            Dim __ctrl As System.Web.UI.WebControls.HiddenField
            __ctrl = New System.Web.UI.WebControls.HiddenField()
            Me.uxHParentMenuId = __ctrl
            __ctrl.ID = "uxHParentMenuId"
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Function __BuildControlform1() As System.Web.UI.HtmlControls.HtmlForm
            Dim __ctrl As System.Web.UI.HtmlControls.HtmlForm
            __ctrl = New System.Web.UI.HtmlControls.HtmlForm()
            Me.form1 = __ctrl
            __ctrl.ID = "form1"
            Dim __parser As System.Web.UI.IParserAccessor
            __parser = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    <div>" & vbCrLf & "    " & vbCrLf & "                     "))
            Dim __ctrl1 As System.Web.UI.WebControls.HiddenField
            __ctrl1 = Me.__BuildControluxHParentMenuId()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "    " & vbCrLf & "    </div>" & vbCrLf & "    "))
            Return __ctrl
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Private Sub __BuildControlTree(ByVal __ctrl As Global.ASP.ajaxhandler_menu_aspx)
            __ctrl.Theme = "bank_theme1"
            Me.InitializeCulture()
            Dim __parser As System.Web.UI.IParserAccessor
            __parser = CType(__ctrl, System.Web.UI.IParserAccessor)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & vbCrLf & "<!DOCTYPE html PUBLIC ""-//W3C//DTD XHTML 1.0 Transitional//EN"" ""http://www.w" &
                        "3.org/TR/xhtml1/DTD/xhtml1-transitional.dtd"">" & vbCrLf & vbCrLf & "<html xmlns=""http://www.w3.or" &
                        "g/1999/xhtml"">" & vbCrLf))
            Dim __ctrl1 As System.Web.UI.HtmlControls.HtmlHead
            __ctrl1 = Me.__BuildControl__control2()
            __parser.AddParsedSubObject(__ctrl1)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "<body>" & vbCrLf & "    "))
            Dim __ctrl2 As System.Web.UI.HtmlControls.HtmlForm
            __ctrl2 = Me.__BuildControlform1()
            __parser.AddParsedSubObject(__ctrl2)
            __parser.AddParsedSubObject(New System.Web.UI.LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            Me.__BuildControlTree(Me)
            Me.AddWrappedFileDependencies(Global.ASP.ajaxhandler_menu_aspx.__fileDependencies)
            Me.Request.ValidateInput()
        End Sub

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Overrides Function GetTypeHashCode() As Integer
            ' Fixed integer for this page type. ASP.NET uses it when validating view state, so
            ' changing it invalidates view state issued earlier.
            Return 538658815
        End Function

        <System.Diagnostics.DebuggerNonUserCodeAttribute()>
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
