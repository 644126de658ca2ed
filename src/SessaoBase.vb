' Keeps one instance of T per web session, stored under a key built from T's type name and created
' on first access from the current request's session.
Imports System.Web

Public Class SessaoBase(Of T)
    Private _webSession As System.Web.SessionState.HttpSessionState

    Public Sub New(ByVal p_websession As System.Web.SessionState.HttpSessionState)
        _webSession = p_websession

    End Sub

    Public Shared Function Current() As T
        Dim ws As System.Web.SessionState.HttpSessionState = System.Web.HttpContext.Current.Session
        Dim result As T = Nothing
        result = DirectCast(ws("Classe_" & GetType(T).Name), T)
        If result Is Nothing Then
            ' T must have a public constructor taking the session state, since Activator passes
            ' the session as its only argument.
            result = CType(Activator.CreateInstance(GetType(T), ws), T)
            ws.Add("Classe_" & GetType(T).Name, result)
        End If

        Return result
    End Function
End Class
