''' <summary>
''' A browser's visit to the running site: signs in through the stand-in, opens the Sample
''' Collection page and posts it back with the page's own fields, as the browser does.
''' </summary>
Public Class PageSession
    Public Shared ReadOnly Site As String = If(Environment.GetEnvironmentVariable("SITE_URL"), "http://127.0.0.1:8080")
    Public Const PagePath As String = "/LabResult/SampleCollectionHome.aspx"

    Private ReadOnly Client As HttpClient
    Public Url As String
    Public Html As String

    Public Sub New()
        Client = New HttpClient(New HttpClientHandler With {.CookieContainer = New Net.CookieContainer()})
        ' Mono renders the focus script for a browser it knows only.
        Client.DefaultRequestHeaders.UserAgent.ParseAdd("Mozilla/5.0 (X11; Linux x86_64) AppleWebKit/537.36 (KHTML, like Gecko) Chrome/120.0 Safari/537.36")
    End Sub

    Public Shared Function Open(seed As Seed, Optional query As String = "Module=LR") As PageSession
        Dim session As New PageSession()
        session.Get(Site & "/stubs/Login.aspx?UserCode=" & seed.UserCode & "&HoCode=" & seed.HoCode & "&UserName=Tester&ReturnUrl=" &
                    Uri.EscapeDataString(PagePath & "?" & query))
        Return session
    End Function

    Public Function [Get](address As String) As String
        Dim response = Client.GetAsync(address).Result
        Url = response.RequestMessage.RequestUri.ToString()
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ''' <summary>The form's fields: hidden and text inputs, and the checked radio button of each group.</summary>
    Public Function Fields() As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        For Each input As Match In Regex.Matches(Html, "<input ([^>]*)>")
            Dim attributes = Regex.Matches(input.Groups(1).Value, "(\w+)=""([^""]*)""").ToDictionary(Function(a) a.Groups(1).Value, Function(a) Net.WebUtility.HtmlDecode(a.Groups(2).Value))
            If Not attributes.ContainsKey("name") Then Continue For
            Dim type = If(attributes.GetValueOrDefault("type"), "text")
            If type = "radio" AndAlso attributes.ContainsKey("checked") OrElse type = "hidden" OrElse type = "text" Then
                result(attributes("name")) = If(attributes.GetValueOrDefault("value"), "")
            End If
        Next
        Return result
    End Function

    ''' <summary>
    ''' Posts the form back through the control named target (btnshow or btndummy), with changes
    ''' given as pairs of a field's last name part and its value; a radio group's name takes the
    ''' id of the button to check (such as "Type", "RadIp").
    ''' </summary>
    Public Function PostBack(target As String, ParamArray changes() As String) As String
        Dim form = Fields()
        Dim prefix = form.Keys.First(Function(k) k.EndsWith("$txtFdate")).Replace("txtFdate", "")
        For i = 0 To changes.Length - 1 Step 2
            form(prefix & changes(i)) = changes(i + 1)
        Next
        form("__EVENTTARGET") = prefix & target
        Dim response = Client.PostAsync(Url, New FormUrlEncodedContent(form)).Result
        Html = response.Content.ReadAsStringAsync().Result
        Return Html
    End Function

    ''' <summary>The bill numbers in the list, top to bottom.</summary>
    Public Function Bills() As List(Of String)
        Return Regex.Matches(Html, "id='hidBillNo' type='hidden' runat='server' value='([^']*)'").Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    ''' <summary>The list's row of a bill.</summary>
    Public Function Row(billNo As String) As String
        Return Regex.Match(Html, "<tr onclick='CollectSample\(this\);'>((?!</tr>).)*value='" & billNo & "'.*?</tr>", RegexOptions.Singleline).Value
    End Function

    ''' <summary>The number that a server element with this id shows.</summary>
    Public Function Count(id As String) As Integer
        Return CInt(Regex.Match(Html, "_" & id & """[^>]*>(\d+)<").Groups(1).Value)
    End Function

    ''' <summary>The value of the form field whose name ends with this part.</summary>
    Public Function Value(name As String) As String
        Return Fields().First(Function(f) f.Key.EndsWith("$" & name)).Value
    End Function

    ''' <summary>The scripts that the server registered for this answer.</summary>
    Public Function Scripts() As String
        Return String.Join(vbLf, Regex.Matches(Html, "<script type=""text/javascript"">//<!\[CDATA\[(.*?)//\]\]></script>", RegexOptions.Singleline).Select(Function(m) m.Groups(1).Value))
    End Function

    ''' <summary>The start tag of the server element with this id.</summary>
    Public Function Element(id As String) As String
        Return Regex.Match(Html, "<[^<>]*id=""[^""]*_" & id & """[^>]*>").Value
    End Function
End Class
