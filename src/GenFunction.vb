Imports System.Globalization
Imports System.IO
Imports System.Web
Imports System.Web.UI

Public Class GenFunction
    Public Sub CheckSession()
        Dim context As HttpContext = HttpContext.Current
        ' Len of a missing session value is 0, so a missing or empty UserCode sends the user to
        ' sign in. The encoded current URL is passed so the sign-in can come back here.
        If Len(context.Session("UserCode")) <= 0 Then
            context.Response.Redirect("~/Login.aspx?ReturnUrl=" & HttpUtility.UrlEncode(context.Request.RawUrl))
        End If
    End Sub

    Public Sub RunScript(ByVal page As Page, ByVal script As String, ByVal addTags As Boolean)
        ' The script text also serves as the registration key, so registering the same script
        ' twice on one page runs it once.
        ScriptManager.RegisterStartupScript(page, page.GetType(), script, script, addTags)
    End Sub

    Public Sub AddToLogFile(ByVal message As String, ByVal ex As Exception, ByVal formName As String, ByVal userCode As String)
        ' The App_Data folder is created if needed. Each call appends one line with an invariant
        ' timestamp, the message and the full exception text. formName and userCode are not
        ' written.
        Dim logDir As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "App_Data")
        Directory.CreateDirectory(logDir)
        File.AppendAllText(Path.Combine(logDir, "ErrorLog.txt"), Date.Now.ToString("yyyy-MM-dd HH:mm:ss", CultureInfo.InvariantCulture) & " " & message & " " & Convert.ToString(ex) & Environment.NewLine)
    End Sub

    Public Function ConvertToDate(ByVal text As String, ByRef result As Date, ByVal format As String) As Boolean
        ' The text must match the format exactly, read with the invariant culture; the function
        ' returns False when it does not.
        Return Date.TryParseExact(text, format, CultureInfo.InvariantCulture, DateTimeStyles.None, result)
    End Function

    Public Function GetDateString(ByVal value As Object, ByVal format As String) As String
        ' A DBNull or Nothing value gives an empty string instead of failing the CDate conversion.
        If IsDBNull(value) OrElse IsNothing(value) Then Return ""
        Return CDate(value).ToString(format, CultureInfo.InvariantCulture)
    End Function
End Class
