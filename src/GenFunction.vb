Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

''' <summary>Common functions of the hospital system's screens.</summary>
Public Class GenFunction

    ''' <summary>Sends a browser whose session holds no signed-in user to the sign-in page.</summary>
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        If context.Session Is Nothing OrElse Convert.ToString(context.Session("UserCode")) = "" Then
            context.Response.Redirect("~/Login.aspx", True)
        End If
    End Sub

    ''' <summary>Appends a dated line with the message and the exception to the site's error log.</summary>
    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal user As String, ByVal screen As String)
        Dim folder As String = System.Configuration.ConfigurationManager.AppSettings("ErrorLogFolder")
        If folder.StartsWith("~") Then
            folder = System.Web.Hosting.HostingEnvironment.MapPath(folder)
        End If
        Directory.CreateDirectory(folder)
        File.AppendAllText(Path.Combine(folder, "ErrorLog_" & DateTime.Now.ToString("yyyyMMdd") & ".txt"),
                           DateTime.Now.ToString("dd/MM/yyyy HH:mm:ss") & " | " & user & " | " & screen & " | " & message & " | " & Convert.ToString(ex) & Environment.NewLine)
    End Sub

    ''' <summary>Parses text written exactly in the given format.</summary>
    Public Function ConvertToDate(ByVal text As String, ByRef value As DateTime, ByVal format As String) As Boolean
        Return DateTime.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
    End Function

    ''' <summary>
    ''' Registers a script with the page's ScriptManager; addScriptTag runs it when the document is ready.
    ''' Callers pass single statements without a closing semicolon: it is added, as the blocks are joined.
    ''' </summary>
    Public Sub RunScript(ByVal page As Page, ByVal Script As String, ByVal addScriptTag As Boolean)
        If (addScriptTag) Then
            Script = "$(document).ready(function() {   " + Script + "});"
        End If
        System.Web.UI.ScriptManager.RegisterClientScriptBlock(page, page.GetType(), DateTime.Now.ToString("yyyyMMddHHmmss") & Rnd(1500), Script & ";", True)
    End Sub

End Class
