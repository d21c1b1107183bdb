' STAND-IN, not part of the screen: the hospital system's sign-in and the menu page that calls the screen.
' GET ~/Login.aspx asks user code and HO code; POST stores them in the session (UserCode, HoCode) as the
' real sign-in does and answers the calling page, which opens the screen in an iframe inside the jQuery UI
' dialog #CallingPageDiv (the dialog that the screen's Close button closes). No password is checked.
Imports System.Web
Imports System.Web.SessionState

Public Class LoginStandIn
    Implements IHttpHandler, IRequiresSessionState

    Public ReadOnly Property IsReusable As Boolean Implements IHttpHandler.IsReusable
        Get
            Return True
        End Get
    End Property

    Public Sub ProcessRequest(ByVal context As HttpContext) Implements IHttpHandler.ProcessRequest
        Dim message As String = ""
        context.Response.ContentType = "text/html"
        If context.Request.HttpMethod = "POST" Then
            Dim userCode As String = context.Request.Form("UserCode").Trim()
            If userCode <> "" Then
                context.Session("UserCode") = userCode
                context.Session("HoCode") = context.Request.Form("HoCode").Trim()
                context.Response.Write(Page("Laundry", CallingPage(userCode)))
                Return
            End If
            message = "<p class=""error"">Enter a user code.</p>"
        End If
        context.Response.Write(Page("Sign in", message &
            "<form method=""post"" action=""Login.aspx"">" &
            "<p><label>User code <input name=""UserCode"" id=""UserCode"" autofocus></label></p>" &
            "<p><label>HO code <input name=""HoCode"" id=""HoCode"" value=""HO1""></label></p>" &
            "<p><input type=""submit"" id=""btnLogin"" value=""Sign in""></p></form>"))
    End Sub

    Private Function CallingPage(ByVal userCode As String) As String
        Return "<p>Signed in as " & HttpUtility.HtmlEncode(userCode) & "</p>" &
            "<button type=""button"" id=""btnUniformWash"">Uniform Collection/Return for Washing</button>" &
            "<div id=""CallingPageDiv"" title=""Uniform Collection/Return for Washing"" style=""display:none;padding:0""></div>" &
            "<script>$('#btnUniformWash').click(function () {" &
            "$('#CallingPageDiv').html('<iframe src=""Laundry/UniformCollectionORreturnWash.aspx"" style=""width:100%;height:100%;border:0""></iframe>')" &
            ".dialog({ modal: true, width: $(window).width() - 40, height: $(window).height() - 40, close: function () { $(this).empty(); } });" &
            "});</script>"
    End Function

    Private Function Page(ByVal title As String, ByVal body As String) As String
        Return "<!DOCTYPE html><html><head><title>" & title & "</title><link rel=""icon"" href=""Img/favicon.ico"">" &
            "<link rel=""stylesheet"" href=""jqueryui/css/cupertino/jquery-ui-1.10.0.custom.css"">" &
            "<script src=""node_modules/jquery/dist/jquery.min.js""></script>" &
            "<script src=""node_modules/jquery-ui-dist/jquery-ui.min.js""></script>" &
            "<style>.error{color:#c00}</style></head><body>" & body & "</body></html>"
    End Function

End Class
