''' <summary>
''' Opens the page on the running site and posts it back as a browser does: every field of the last
''' page (hidden and text inputs, checked radios, selected options) goes back with the postback.
''' </summary>
Public Class Browser
    Public Const Page As String = "http://127.0.0.1:8080/AccountStatement.aspx"
    ''' <summary>The name prefix of the page's controls inside the master page.</summary>
    Public Const P As String = "ctl00$CPH_HelpDesk$"

    Private ReadOnly http As New HttpClient()
    Private url As String
    Public Response As HttpResponseMessage
    Public Html As String
    Public Fields As Dictionary(Of String, String)

    Public Sub New(ByVal query As String)
        url = Page & query
        Load(http.GetAsync(url).Result)
    End Sub

    ''' <summary>Posts back as the control named P and target does through __doPostBack.</summary>
    Public Sub PostBack(ByVal target As String, Optional ByVal argument As String = "")
        Fields("__EVENTTARGET") = P & target
        Fields("__EVENTARGUMENT") = argument
        Post(Fields)
    End Sub

    ''' <summary>Clicks the submit button named P and button.</summary>
    Public Sub Click(ByVal button As String)
        Dim tag As String = Regex.Match(Html, "<input type=""submit"" name=""" & Regex.Escape(P & button) & """[^>]*>").Value
        Assert.NotEqual("", tag)
        Dim form As New Dictionary(Of String, String)(Fields)
        form(P & button) = Attribute(tag, "value")
        Post(form)
    End Sub

    ''' <summary>Checks the account radio of the grid row ctlNN, as RadioCheck does, and posts back.</summary>
    Public Sub SelectAccount(ByVal row As String)
        For Each name As String In Fields.Keys.Where(Function(k) k.EndsWith("$uxselectrdo")).ToList()
            Fields.Remove(name)
        Next
        Fields(P & "uxAccoutDetailsGrid$" & row & "$uxselectrdo") = "uxselectrdo"
        PostBack("uxAccoutDetailsGrid$" & row & "$uxselectrdo")
    End Sub

    ''' <summary>Checks one of the period radios (group Account) and posts back.</summary>
    Public Sub SelectPeriod(ByVal radio As String)
        Fields(P & "Account") = radio
        PostBack(radio)
    End Sub

    Private Sub Post(ByVal form As Dictionary(Of String, String))
        Load(http.PostAsync(url, New FormUrlEncodedContent(form)).Result)
    End Sub

    Private Sub Load(ByVal answer As HttpResponseMessage)
        Response = answer
        Html = answer.Content.ReadAsStringAsync().Result
        Fields = New Dictionary(Of String, String)()
        For Each input As Match In Regex.Matches(Html, "<input [^>]*>")
            Dim name As String = Attribute(input.Value, "name")
            Dim type As String = Attribute(input.Value, "type")
            If name Is Nothing OrElse type = "submit" OrElse type = "button" OrElse (type = "radio" AndAlso Not input.Value.Contains("checked=")) Then Continue For
            Fields(name) = If(Attribute(input.Value, "value"), "")
        Next
        For Each list As Match In Regex.Matches(Html, "<select name=""([^""]+)""[\s\S]*?</select>")
            Dim selected As Match = Regex.Match(list.Value, "<option selected=""selected"" value=""([^""]*)""")
            If Not selected.Success Then selected = Regex.Match(list.Value, "<option value=""([^""]*)""")
            Fields(list.Groups(1).Value) = selected.Groups(1).Value
        Next
    End Sub

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ''' <summary>The visible text of the message label, or Nothing when it is hidden.</summary>
    Public ReadOnly Property Message() As String
        Get
            Dim found As Match = Regex.Match(Html, "id=""ctl00_CPH_HelpDesk_uxMessageInfo""[^>]*>([^<]*)<")
            Return If(found.Success, found.Groups(1).Value, Nothing)
        End Get
    End Property
End Class
