Imports System.IO
Imports System.Net
Imports System.Text.RegularExpressions

''' <summary>
''' The served page as a browser drives it: signs in through the stand-in, keeps the session cookie, and posts back
''' the form's fields with __EVENTTARGET as the page's __doPostBack does.
''' </summary>
Public Class Browser
    Public Const Site As String = "http://127.0.0.1:8080"
    Public Const PagePath As String = "/PharmacyStore/GRNListView.aspx"
    Public Const Prefix As String = "ctl00$DoctorContentPlaceHolder$"
    Private ReadOnly Cookies As New CookieContainer
    Public Html As String
    Public Status As HttpStatusCode
    Public Location As String

    Public Sub New(Optional ByVal data As TestData = Nothing)
        If data IsNot Nothing Then SignIn(data.Counter, data.User)
    End Sub

    Public Sub SignIn(ByVal counter As String, ByVal user As String)
        Send("GET", "/Login.ashx?HoCode=" & TestData.Ho & "&UserCode=" & user & "&UserName=Tester&StoreCounter=" & counter)
    End Sub

    Public Function Send(ByVal method As String, ByVal path As String, Optional ByVal contentType As String = Nothing, Optional ByVal body As String = Nothing, Optional ByVal followRedirect As Boolean = True) As String
        Dim request = CType(WebRequest.Create(Site & path), HttpWebRequest)
        request.Method = method
        request.CookieContainer = Cookies
        request.AllowAutoRedirect = followRedirect
        If body IsNot Nothing Then
            request.ContentType = contentType
            Using writer As New StreamWriter(request.GetRequestStream())
                writer.Write(body)
            End Using
        End If
        Dim response As HttpWebResponse
        Try
            response = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            response = CType(ex.Response, HttpWebResponse)
        End Try
        Using response
            Status = response.StatusCode
            Location = response.Headers("Location")
            Html = New StreamReader(response.GetResponseStream()).ReadToEnd()
        End Using
        Return Html
    End Function

    ''' <summary>Posts the form back with the page's fields, the target's event and the given fields (name, value, ...).</summary>
    Public Function PostBack(ByVal target As String, ByVal ParamArray fields() As String) As String
        Dim form As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim name = Attribute(input.Value, "name"), type = Attribute(input.Value, "type")
            If name <> "" AndAlso Not {"button", "image", "radio", "checkbox"}.Contains(type) Then form(name) = Attribute(input.Value, "value")
        Next
        form("__EVENTTARGET") = If(target = "", "", Prefix & target)
        For i = 0 To fields.Length - 1 Step 2
            form(If(fields(i).StartsWith("__"), "", Prefix) & fields(i)) = fields(i + 1)
        Next
        Return Send("POST", PagePath, "application/x-www-form-urlencoded",
                    String.Join("&", form.Select(Function(f) Uri.EscapeDataString(f.Key) & "=" & Uri.EscapeDataString(f.Value))))
    End Function

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Return WebUtility.HtmlDecode(Regex.Match(tag, "\s" & name & "=""([^""]*)""").Groups(1).Value)
    End Function

    ''' <summary>The value of the input whose id ends with the name.</summary>
    Public Function Field(ByVal name As String) As String
        Return Attribute(Regex.Match(Html, "<input [^>]*id=""[^""]*_" & name & """[^>]*>").Value, "value")
    End Function

    ''' <summary>The trimmed text of the element whose id ends with the name.</summary>
    Public Function Text(ByVal name As String) As String
        Return Regex.Match(Html, "id=""[^""]*_" & name & """[^>]*>([^<]*)<").Groups(1).Value.Trim()
    End Function

    Public Function Has(ByVal name As String) As Boolean
        Return Regex.IsMatch(Html, "id=""[^""]*_" & name & """")
    End Function

    ''' <summary>The serials of the GRN rows (the print icon's data-pucslno) or of the temporary rows (data-GrcSlNo).</summary>
    Public Function Rows(ByVal attributeName As String) As Integer()
        Return Regex.Matches(Html, attributeName & "=['""](\d+)['""]").Cast(Of Match)().Select(Function(m) CInt(m.Groups(1).Value)).ToArray()
    End Function
End Class
