Namespace ASP
''' <summary>
''' The application class that the page's ApplicationInstance names. No Global.asax file points at
''' it: under Mono that fails, because Mono gives its own generated class this name.
''' </summary>
<System.Runtime.CompilerServices.CompilerGlobalScope()>
Public Class global_asax
    Inherits System.Web.HttpApplication
End Class
End Namespace
