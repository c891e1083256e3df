Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.Hosting
Imports System.Web.UI

Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' What the store's pages share: the sign-in check, dates as text, client scripts and the log file.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Sends a request with no signed-in user to the sign-in (SignInUrl in web.config), which
        ''' comes back to this page's address.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If context.Session("UserCode") Is Nothing Then
                context.Response.Redirect(ConfigurationManager.AppSettings("SignInUrl") & "?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
            End If
        End Sub

        Public Function GetDateString(ByVal value As Date, ByVal format As String) As String
            Return value.ToString(format, CultureInfo.InvariantCulture)
        End Function

        ''' <summary>
        ''' Parses text in exactly that format; text that does not parse leaves value as it was.
        ''' </summary>
        Public Sub ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String)
            Dim parsed As Date
            If Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, parsed) Then
                value = parsed
            End If
        End Sub

        ''' <summary>
        ''' The browser runs the script once the response has loaded, after a full load and after
        ''' a partial postback alike, in the order registered. A set-up script runs once however
        ''' often a request registers it; every message runs.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal setUp As Boolean)
            ScriptManager.RegisterStartupScript(page, page.GetType(), If(setUp, script, Guid.NewGuid().ToString()), script, True)
        End Sub

        ''' <summary>
        ''' Appends a dated entry with the message and the exception to the log file, in the folder
        ''' and file given or else in LogFolder of web.config and ErrorLog.txt. Never throws.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal folder As String, ByVal fileName As String)
            Try
                If folder = "" Then folder = ConfigurationManager.AppSettings("LogFolder")
                If fileName = "" Then fileName = "ErrorLog.txt"
                If folder.StartsWith("~") Then folder = HostingEnvironment.MapPath(folder)
                Directory.CreateDirectory(folder)
                File.AppendAllText(Path.Combine(folder, fileName),
                                   Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & Environment.NewLine &
                                   ex.GetType().FullName & ": " & ex.Message & Environment.NewLine & ex.StackTrace & Environment.NewLine & Environment.NewLine)
            Catch
            End Try
        End Sub

    End Class

End Namespace
