Imports System.IO
Imports System.Net.Http
Imports System.Text.RegularExpressions
Imports Xunit

''' <summary>
''' Opens the sign-in page through the site that ./start runs, as a browser would.
''' </summary>
Public Class TempPinCodePageTests

    ''' <summary>
    ''' Falls back to port 8080 when PORT is unset, so the site must already be listening there
    ''' before any test runs.
    ''' </summary>
    Private Shared ReadOnly PageUrl As String = "http://127.0.0.1:" & If(Environment.GetEnvironmentVariable("PORT"), "8080") & "/logins/temppincode.aspx"

    ''' <summary>
    ''' Reads the expected PIN from the same web.config the page reads through AppSettings, four
    ''' folders above the test output; First throws if no add element has the TempPinCode key.
    ''' </summary>
    Private Shared ReadOnly Pin As String = XDocument.Load(Path.Combine(AppContext.BaseDirectory, "../../../../src/web.config")).
        Descendants("add").First(Function(setting) setting.@key = "TempPinCode").@value

    Private ReadOnly _client As New HttpClient()

    <Fact>
    Public Async Function PageShowsTheSignInDialog() As Task
        Dim html As String = Await _client.GetStringAsync(PageUrl)

        ' The title span only needs some text, which Page_Load sets on the first GET.
        Assert.Matches("<span id=""DialogTitleLabel"">[^<]+</span>", html)
        Assert.Contains("<img src=""/images/logos/dialog_logo.png"" id=""Logo""", html)
        Assert.Contains("<span id=""LoginLabel""", html)
        ' Enter in the PIN box calls clickLogonButton and returns false, so the browser never
        ' submits the form by itself.
        Assert.Matches("<input type=""password"" name=""PinCode"" id=""PinCode""[^>]*onkeydown=""if \(event.keyCode == 13\) \{ clickLogonButton\(\); return false; \}""", html)
        Assert.Contains("<a id=""LogonButton"" class=""stLink2"" href=""javascript:__doPostBack(&#39;LogonButton&#39;,&#39;&#39;)"">Logon</a>", html)
        ' The markup starts the status at Awaiting Login, and only a postback changes it.
        Assert.Matches(">Status: Awaiting Login</span>\s*<br />\s*</td>\s*</tr>\s*</table>\s*</div>\s*</td>\s*</tr>\s*</table>\s*</div>", html)
        Assert.Matches("function clickLogonButton\(\) \{\s*__doPostBack\('LogonButton', ''\);\s*\}", html)
    End Function

    <Fact>
    Public Async Function LogonAcceptsTheConfiguredPin() As Task
        Assert.Equal("Status: PIN Accepted", Await LogOn(Pin))
    End Function

    <Theory>
    <InlineData("not-the-pin")>
    <InlineData("")>
    Public Async Function LogonRefusesAWrongOrEmptyPin(pinCode As String) As Task
        ' Both values reach the Else branch of LogonButton_Click: one by mismatch, the empty one
        ' by the non-empty check.
        Assert.Equal("Status: Invalid PIN", Await LogOn(pinCode))
    End Function

    ''' <summary>
    ''' Posts the page back as the Logon button and clickLogonButton() both do, and reads the status.
    ''' </summary>
    Private Async Function LogOn(pinCode As String) As Task(Of String)
        ' A fresh GET supplies the view state and event validation that the postback must send
        ' back for ASP.NET to raise the button event.
        Dim html As String = Await _client.GetStringAsync(PageUrl)
        Dim fields As New Dictionary(Of String, String) From {
            {"__EVENTTARGET", "LogonButton"}, {"__EVENTARGUMENT", ""}, {"PinCode", pinCode}}
        ' The backreference requires id to equal name, and each match copies its hidden value into
        ' fields.
        For Each hidden As Match In Regex.Matches(html, "name=""(__VIEWSTATE|__EVENTVALIDATION)"" id=""\1"" value=""([^""]*)""")
            fields(hidden.Groups(1).Value) = hidden.Groups(2).Value
        Next
        Dim response As HttpResponseMessage = Await _client.PostAsync(PageUrl, New FormUrlEncodedContent(fields))
        Dim answer As String = Await response.Content.ReadAsStringAsync()
        ' Yields an empty string when no status span is found, so the assertions fail instead of
        ' throwing.
        Return Regex.Match(answer, "<span id=""StatusLabel""[^>]*>([^<]*)</span>").Groups(1).Value
    End Function
End Class
