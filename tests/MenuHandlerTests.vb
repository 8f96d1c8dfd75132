Imports System.Net
Imports System.Net.Http
Imports Xunit

' Requests ajaxHandler/menu.aspx on the site that ./serve serves.
Public Class MenuHandlerTests

    ''' <summary>
    ''' One shared client serves every test; the base address ends in a slash, so relative
    ''' "menu.aspx?..." paths resolve under ajaxHandler/.
    ''' </summary>
    Private Shared ReadOnly client As New HttpClient With {.BaseAddress = New Uri("http://127.0.0.1:8080/ajaxHandler/")}

    Private Shared Function GetBody(query As String) As String
        ' GetStringAsync throws on a non-success status, so GetBody only suits requests expected
        ' to succeed.
        Return client.GetStringAsync("menu.aspx?" & query).Result
    End Function

    Private Shared Function GetStatus(query As String) As HttpStatusCode
        ' GetAsync does not throw on error statuses, so failing requests can be checked by code.
        Return client.GetAsync("menu.aspx?" & query).Result.StatusCode
    End Function

    <Fact>
    Public Sub MenuAnswersTheSubmenusTheSignedInUserMayOpenAsAttributes()
        Dim body = GetBody("menuid=1")
        Assert.Contains("<Menu MenuId=""11"" ParentMenuId=""1"" MenuName=""Balances"" />", body)
        Assert.Contains("<Menu MenuId=""12"" ParentMenuId=""1"" MenuName=""Statements"" />", body)
        ' The submenu named Closures must be absent from the answer.
        Assert.DoesNotContain("Closures", body)
    End Sub

    <Fact>
    Public Sub MenuWithoutIdAnswersAServerError()
        ' An empty menuid is expected to fail rather than answer an empty list.
        Assert.Equal(HttpStatusCode.InternalServerError, GetStatus("menuid="))
    End Sub

    <Fact>
    Public Sub ChosenSubmenuAnswersThePage()
        Assert.Contains("id=""uxHParentMenuId""", GetBody("chMenuId=11&parentMenuId=1"))
    End Sub

    <Fact>
    Public Sub KnownAccountAnswersThePageAndUnknownOneAServerError()
        Assert.Contains("id=""uxHParentMenuId""", GetBody("accountId=100&orgElementId=5"))
        ' Same account with another org element must fail, not answer the page.
        Assert.Equal(HttpStatusCode.InternalServerError, GetStatus("accountId=100&orgElementId=6"))
    End Sub

    <Fact>
    Public Sub KillAnswersAnEmptyBody()
        ' Kill must answer an empty body.
        Assert.Equal("", GetBody("source=kill"))
    End Sub
End Class
