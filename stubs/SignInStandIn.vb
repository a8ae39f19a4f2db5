' Stand-in for the wider program's sign-in, which is not part of this project: it puts the hospital code
' named by web.config's appSettings "HoCode" into the session when the session has none, as signing in would.
Public Class SignInStandIn
    Implements IHttpModule

    Public Sub Init(ByVal app As HttpApplication) Implements IHttpModule.Init
        AddHandler app.PostAcquireRequestState, AddressOf SignIn
    End Sub

    Private Sub SignIn(ByVal sender As Object, ByVal e As EventArgs)
        Dim session As HttpSessionState = CType(sender, HttpApplication).Context.Session
        If session IsNot Nothing AndAlso session("HoCode") Is Nothing Then
            session("HoCode") = ConfigurationManager.AppSettings("HoCode")
        End If
    End Sub

    Public Sub Dispose() Implements IHttpModule.Dispose
    End Sub
End Class
