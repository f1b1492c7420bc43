Imports System.Configuration
Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Namespace Cylaza.Mediware
    ''' <summary>
    ''' The page's shared helpers: session check, client scripts, dates and the error log.
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Sends a request whose session holds no UserCode to the sign-in page and ends it there.
        ''' </summary>
        Public Sub CheckSession()
            Dim context As HttpContext = HttpContext.Current
            If String.IsNullOrEmpty(context.Session("UserCode")) Then
                context.Response.Redirect(ConfigurationManager.AppSettings("LoginUrl"), True)
            End If
        End Sub

        ''' <summary>
        ''' Registers the script through ScriptManager under a key of its own, so that it runs after full and
        ''' partial postbacks alike: as a startup script when isStartup is True, else as a script block.
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal isStartup As Boolean)
            Dim key As String = Guid.NewGuid().ToString()
            If isStartup Then
                ScriptManager.RegisterStartupScript(page, page.GetType(), key, script, True)
            Else
                ScriptManager.RegisterClientScriptBlock(page, page.GetType(), key, script, True)
            End If
        End Sub

        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, value)
        End Function

        ''' <summary>
        ''' Appends a dated line with the message, the exception and the two notes where not empty to the log
        ''' file that the LogFile setting names under App_Data.
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal note1 As String, ByVal note2 As String)
            Dim line As New Text.StringBuilder(Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture))
            line.Append(" ").Append(message)
            line.Append(" ").Append(ex.ToString().Replace(Environment.NewLine, " | "))
            If Not String.IsNullOrEmpty(note1) Then line.Append(" ").Append(note1)
            If Not String.IsNullOrEmpty(note2) Then line.Append(" ").Append(note2)
            File.AppendAllText(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data", ConfigurationManager.AppSettings("LogFile")), line.ToString() & Environment.NewLine)
        End Sub

        Public Function GetDateString(ByVal value As Object, ByVal format As String) As String
            If value Is Nothing OrElse IsDBNull(value) Then Return ""
            Return CDate(value).ToString(format, CultureInfo.InvariantCulture)
        End Function
    End Class
End Namespace
