' Stand-in for the bank's session helper (Pelravia.Bank.SessionHelper): the signed-in user's values,
' kept in the current ASP.NET session. The sign-in stand-in (LoginStandIn) sets them.
Imports System.Web

Namespace Pelravia.Bank

    Public Class SessionUser
        Public Property UserId As String
    End Class

    Public NotInheritable Class SessionHelper

        Public Shared Property User As SessionUser
            Get
                Return CType(HttpContext.Current.Session("SessionHelper_User"), SessionUser)
            End Get
            Set(ByVal value As SessionUser)
                HttpContext.Current.Session("SessionHelper_User") = value
            End Set
        End Property

        Public Shared Property LoggedInClientId As String
            Get
                Return CStr(HttpContext.Current.Session("SessionHelper_LoggedInClientId"))
            End Get
            Set(ByVal value As String)
                HttpContext.Current.Session("SessionHelper_LoggedInClientId") = value
            End Set
        End Property

        Public Shared Property IsProfilePasswordRequired As Boolean
            Get
                Return CBool(HttpContext.Current.Session("SessionHelper_IsProfilePasswordRequired"))
            End Get
            Set(ByVal value As Boolean)
                HttpContext.Current.Session("SessionHelper_IsProfilePasswordRequired") = value
            End Set
        End Property

    End Class

End Namespace
