Namespace ASP
' The site's application class, as the page compiler makes it from an empty global.asax.
<System.Runtime.CompilerServices.CompilerGlobalScope()> _
Public Class global_asax
    Inherits System.Web.HttpApplication
End Class
End Namespace
