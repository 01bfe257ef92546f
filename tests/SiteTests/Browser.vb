Imports System.Net
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' One visitor of a site, with its own cookies, that posts a Web Forms page back as a browser does:
''' the page's hidden fields, then the named controls' values.
''' </summary>
Public Class Browser
    Private ReadOnly Client As HttpClient
    Public Property Url As Uri
    Public Property Html As String
    Public Property Status As HttpStatusCode

    Public Sub New(ByVal site As String)
        Client = New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()}) With {
            .BaseAddress = New Uri(Environment.GetEnvironmentVariable(site & "_URL"))}
    End Sub

    ''' <summary>The page's text as a reader sees it, tags left out.</summary>
    Public ReadOnly Property Text As String
        Get
            Return Regex.Replace(WebUtility.HtmlDecode(Regex.Replace(Html, "<script.*?</script>|<[^>]+>", " ", RegexOptions.Singleline)), "\s+", " ")
        End Get
    End Property

    Public Function Open(ByVal path As String) As String
        Return Take(Client.GetAsync(path).Result)
    End Function

    Public Function Post(ByVal ParamArray idsAndValues() As String) As String
        Return PostWithPicture(Nothing, idsAndValues)
    End Function

    ''' <summary>Each control is named by its ID, the last part of its name in the form.</summary>
    Public Function PostWithPicture(ByVal upload As String, ByVal ParamArray idsAndValues() As String) As String
        Dim form As New MultipartFormDataContent()
        For Each m As Match In Regex.Matches(Html, "<input type=""hidden"" name=""([^""]*)"" id=""[^""]*"" value=""([^""]*)""")
            form.Add(New StringContent(WebUtility.HtmlDecode(m.Groups(2).Value)), m.Groups(1).Value)
        Next
        For i As Integer = 0 To idsAndValues.Length - 1 Step 2
            form.Add(New StringContent(idsAndValues(i + 1)), FieldName(idsAndValues(i)))
        Next
        If upload IsNot Nothing Then
            form.Add(New ByteArrayContent(New Byte() {&HFF, &HD8, &HFF, &HD9}), FieldName(upload), "picture.jpg")
        End If
        Return Take(Client.PostAsync(Url, form).Result)
    End Function

    Public Function FieldName(ByVal id As String) As String
        For Each m As Match In Regex.Matches(Html, "name=""([^""]+)""")
            If m.Groups(1).Value = id OrElse m.Groups(1).Value.EndsWith("$" & id) Then Return m.Groups(1).Value
        Next
        Throw New ArgumentException("no field " & id & " on " & Url.ToString())
    End Function

    ''' <summary>The ID and the value that a CheckBoxList posts for the box with the given label.</summary>
    Public Function CheckBox(ByVal label As String) As (String, String)
        Dim m As Match = Regex.Match(Html, "name=""(?:[^""]*\$)?([^""$]+\$\d+)"" value=""([^""]*)"" /><label for=""[^""]*"">" & Regex.Escape(label) & "</label>")
        Assert.True(m.Success, label & " is not offered")
        Return (m.Groups(1).Value, m.Groups(2).Value)
    End Function

    Public Function Bytes(ByVal path As String) As Byte()
        Return Client.GetByteArrayAsync(path).Result
    End Function

    Private Function Take(ByVal response As HttpResponseMessage) As String
        Url = response.RequestMessage.RequestUri
        Status = response.StatusCode
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ''' <summary>Posts a name and password to the Login control of the open page; true when it takes them.</summary>
    Public Function LogIn(ByVal name As String, ByVal password As String) As Boolean
        Post("UserName", name, "Password", password, "LoginButton", "Log In")
        Return Not Text.Contains("Your login attempt was not successful")
    End Function

    ''' <summary>Changes the signed-in member's password through the ChangePassword control, then continues.</summary>
    Public Sub ChangePassword(ByVal page As String, ByVal oldPassword As String, ByVal newPassword As String)
        Open(page)
        Post("CurrentPassword", oldPassword, "NewPassword", newPassword, "ConfirmNewPassword", newPassword, "ChangePasswordPushButton", "Change Password")
        Post("ContinuePushButton", "Continue")
    End Sub

    Public Shared Function NewName() As String
        Return "m" & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    ''' <summary>Registers a new member through the site's CreateUserWizard, which signs them in.</summary>
    Public Function Register(ByVal page As String, Optional ByVal password As String = "Passw0rd!") As String
        Dim name As String = NewName()
        Open(page)
        Post("UserName", name, "Password", password, "ConfirmPassword", password, "Email", name & "@example.org", "StepNextButtonButton", "Create User")
        Return name
    End Function
End Class
