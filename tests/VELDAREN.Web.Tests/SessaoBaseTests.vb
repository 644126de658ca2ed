Imports System.IO
Imports System.Web
Imports System.Web.SessionState
Imports Xunit

''' <summary>
''' SessaoBase(Of T) on real ASP.NET sessions. This is an assembly of its own: under Mono the first
''' HttpRequest swaps the process's configuration system for System.Web's, after which the other
''' tests' appSettings would read Nothing.
''' </summary>
Public Class SessaoBaseTests

    Public Class Carrinho
        Inherits SessaoBase(Of Carrinho)

        Public Sub New(ByVal sessao As HttpSessionState)
            MyBase.New(sessao)
        End Sub
    End Class

    Private Shared Function NovaSessao(ByVal id As String) As HttpContext
        Dim contexto As New HttpContext(New HttpRequest("", "http://localhost/", ""), New HttpResponse(New StringWriter()))
        SessionStateUtility.AddHttpSessionStateToContext(contexto, New HttpSessionStateContainer(id, New SessionStateItemCollection(),
            New HttpStaticObjectsCollection(), 20, True, HttpCookieMode.UseCookies, SessionStateMode.InProc, False))
        Return contexto
    End Function

    <Fact>
    Public Sub Current_KeepsOneObjectPerSession()
        HttpContext.Current = NovaSessao("sessao-a")
        Dim primeiro As Carrinho = Carrinho.Current()
        Assert.Same(primeiro, Carrinho.Current())
        Assert.Same(primeiro, HttpContext.Current.Session("Classe_Carrinho"))

        HttpContext.Current = NovaSessao("sessao-b")
        Dim outro As Carrinho = Carrinho.Current()
        Assert.NotNull(outro)
        Assert.NotSame(primeiro, outro)
    End Sub

End Class
