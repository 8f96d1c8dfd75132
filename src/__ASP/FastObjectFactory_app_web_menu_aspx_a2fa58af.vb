Namespace __ASP

    Friend Class FastObjectFactory_app_web_menu_aspx_a2fa58af

        Private Sub New()
        End Sub

        ''' <summary>
        ''' Returns a new page instance on each call; the private constructor keeps this class
        ''' itself from being instantiated.
        ''' </summary>
        Public Shared Function Create_ASP_ajaxhandler_menu_aspx() As Object
            Return New Global.ASP.ajaxhandler_menu_aspx()
        End Function
    End Class
End Namespace
