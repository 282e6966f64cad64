Namespace Cylaza.Mediware.CAS.Core

    ''' <summary>
    ''' General functions that the pages share
    ''' </summary>
    Public Class GenFunction

        ''' <summary>
        ''' Runs the script in the browser once the response arrives, on full and async postbacks alike
        ''' (ended with ";": a full page runs its scripts as one, which Mono joins as they are)
        ''' </summary>
        Public Sub RunScript(ByVal page As Page, ByVal script As String)
            ScriptManager.RegisterStartupScript(page, page.GetType(), Guid.NewGuid().ToString(), script & ";", True)
        End Sub

        ''' <summary>
        ''' Parses the text in exactly that format; True when it parsed
        ''' </summary>
        Public Function ConvertToDate(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return Date.TryParseExact(text, format, CultureInfo.CurrentCulture, DateTimeStyles.None, value)
        End Function

        Public Function ConvertToTime(ByVal text As String, ByRef value As Date, ByVal format As String) As Boolean
            Return ConvertToDate(text, value, format)
        End Function

        ''' <summary>
        ''' Appends the message and the exception to the log file that the setting LogFile names
        ''' </summary>
        Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception)
            File.AppendAllText(HttpContext.Current.Server.MapPath(ConfigurationManager.AppSettings("LogFile")),
                               Now.ToString("s") & " " & message & Environment.NewLine & ex.ToString() & Environment.NewLine)
        End Sub

        ''' <summary>
        ''' Sends a visitor who has not signed in to the sign-in page that the setting SignInPage names
        ''' </summary>
        Public Sub CheckSession()
            If HttpContext.Current.Session("UserCode") Is Nothing Then
                HttpContext.Current.Response.Redirect(ConfigurationManager.AppSettings("SignInPage"))
            End If
        End Sub

    End Class

End Namespace
