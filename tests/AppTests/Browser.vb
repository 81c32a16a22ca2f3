' Uses the running site as a browser without script does: it posts the form back whole, with its hidden
' fields, view state and ticked boxes, and an image button's click as its .x and .y.
Public Class Browser

    Public Shared ReadOnly Site As String = ConfigurationManager.AppSettings("Site")
    Private ReadOnly Client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer})
    Public Url As String
    Public Page As String

    Public Function Open(ByVal Path As String) As String
        Dim Response As HttpResponseMessage = Client.GetAsync(Site & Path).Result
        Url = Response.RequestMessage.RequestUri.ToString()
        Page = Response.Content.ReadAsStringAsync().Result
        Return Page
    End Function

    ' Signs in through the sign-in form that the page sent the browser to.
    Public Sub SignIn(ByVal DoCode As String, Optional ByVal UserCode As String = "DR01")
        Post(New Dictionary(Of String, String) From {{"UserCode", UserCode}, {"DoCode", DoCode}, {"HoCode", "H01"}})
    End Sub

    ' The form's fields as the browser posts them; with Posted False, the disabled ones too.
    Public Function Fields(Optional ByVal Posted As Boolean = True) As Dictionary(Of String, String)
        Dim Values As New Dictionary(Of String, String)
        For Each Input As Match In Regex.Matches(Page, "<input[^>]*>")
            Dim Name As String = Attribute(Input.Value, "name"), Type As String = If(Attribute(Input.Value, "type"), "text")
            If Name Is Nothing OrElse {"image", "button", "submit"}.Contains(Type) Then Continue For
            If Type = "checkbox" AndAlso Not Input.Value.Contains("checked") Then Continue For
            If Posted AndAlso Input.Value.Contains("disabled=") Then Continue For
            Values(Name) = If(Attribute(Input.Value, "value"), If(Type = "checkbox", "on", ""))
        Next
        For Each Area As Match In Regex.Matches(Page, "<textarea[^>]*name=""([^""]*)""[^>]*>(.*?)</textarea>", RegexOptions.Singleline)
            Values(Area.Groups(1).Value) = WebUtility.HtmlDecode(Area.Groups(2).Value)
        Next
        Return Values
    End Function

    Private Shared Function Attribute(ByVal Tag As String, ByVal Name As String) As String
        Dim Found As Match = Regex.Match(Tag, " " & Name & "=""([^""]*)""")
        Return If(Found.Success, WebUtility.HtmlDecode(Found.Groups(1).Value), Nothing)
    End Function

    ' Posts the form back with these fields changed; Nothing takes a field out, as an unticked box.
    Public Function Post(ByVal Changes As Dictionary(Of String, String)) As String
        Dim Values As Dictionary(Of String, String) = Fields()
        For Each Change In Changes
            If Change.Value Is Nothing Then Values.Remove(Change.Key) Else Values(Change.Key) = Change.Value
        Next
        Return Send(Url, Values)
    End Function

    ' Clicks an image button by the end of its name, in the row whose field ends in Key holds Value.
    Public Function Click(ByVal Button As String, Optional ByVal Key As String = Nothing, Optional ByVal Value As String = Nothing,
                          Optional ByVal Changes As Dictionary(Of String, String) = Nothing) As String
        Dim Name As String = Control(Button, Key, Value)
        Dim All As New Dictionary(Of String, String)(If(Changes, New Dictionary(Of String, String)))
        All(Name & ".x") = "5"
        All(Name & ".y") = "5"
        Return Post(All)
    End Function

    ' The full name of the control whose name ends in Id, in the row (naming container) where Key holds Value.
    Public Function Control(ByVal Id As String, Optional ByVal Key As String = Nothing, Optional ByVal Value As String = Nothing) As String
        Dim Names = Regex.Matches(Page, "name=""([^""]*\$" & Regex.Escape(Id) & ")""").Cast(Of Match).Select(Function(m) m.Groups(1).Value)
        If Key Is Nothing Then Return Names.First()
        Dim Row As String = Fields().First(Function(f) f.Key.EndsWith("$" & Key) AndAlso f.Value = Value).Key
        Return Names.First(Function(n) n.StartsWith(Row.Substring(0, Row.LastIndexOf("$"c) + 1)))
    End Function

    ' The values of the fields named Id, or whose names end in $Id, in page order.
    Public Function FieldValues(ByVal Id As String) As String()
        Return Fields(False).Where(Function(f) f.Key = Id OrElse f.Key.EndsWith("$" & Id)).Select(Function(f) f.Value).ToArray()
    End Function

    Private Function Send(ByVal Target As String, ByVal Form As Dictionary(Of String, String)) As String
        Dim Body As String = String.Join("&", Form.Select(Function(f) WebUtility.UrlEncode(f.Key) & "=" & WebUtility.UrlEncode(f.Value)))
        Dim Response As HttpResponseMessage = Client.PostAsync(Target, New StringContent(Body, Text.Encoding.UTF8, "application/x-www-form-urlencoded")).Result
        Url = Response.RequestMessage.RequestUri.ToString()
        Page = Response.Content.ReadAsStringAsync().Result
        Return Page
    End Function

End Class
