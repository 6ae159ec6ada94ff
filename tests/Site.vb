Imports System.Net
Imports System.Web
Imports MySqlConnector

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>A browser's part against the started site: sign-in, GETs and postbacks with the form
''' fields the page rendered (as a browser posts them), and page-method calls.</summary>
Public Class Browser
    ''' <summary>
    ''' STORE_URL overrides the local default.
    ''' </summary>
    Public Shared ReadOnly Base As String = If(Environment.GetEnvironmentVariable("STORE_URL"), "http://127.0.0.1:8080")
    ''' <summary>
    ''' Each Browser keeps its own cookies, so two instances act as separate signed-in users.
    ''' </summary>
    Private ReadOnly client As New HttpClient(New HttpClientHandler With {.CookieContainer = New CookieContainer()})
    ''' <summary>
    ''' The address the last GET landed on after redirects; postbacks go there.
    ''' </summary>
    Private url As String
    Public Html As String = ""
    Public Fields As New Dictionary(Of String, String)

    ''' <summary>
    ''' ReturnUrl is escaped so the page's own query string survives as one parameter of the sign-in
    ''' request.
    ''' </summary>
    Public Sub New(userCode As String, Optional query As String = "Type=ST")
        Open("/SignIn.axd?UserCode=" & userCode & "&ReturnUrl=" & Uri.EscapeDataString("/Indent/StoreNewRequisition.aspx?" & query))
    End Sub

    Public Sub Open(path As String)
        Dim response = client.GetAsync(Base & path).Result
        url = response.RequestMessage.RequestUri.ToString()
        Load(response)
    End Sub

    ''' <summary>
    ''' Fails the test on a non-success status, with the body as the message, then rebuilds Fields
    ''' from the new page as a browser would.
    ''' </summary>
    Private Sub Load(response As HttpResponseMessage)
        Html = response.Content.ReadAsStringAsync().Result
        Assert.True(response.IsSuccessStatusCode, Html)
        Fields.Clear()
        For Each m As Match In Regex.Matches(Html, "<input\b[^>]*>")
            Dim a = Attributes(m.Value)
            ' Buttons are skipped because a browser sends one only when it is clicked; a missing
            ' type counts as text and a missing value as empty.
            If a.ContainsKey("name") AndAlso Not a.ContainsKey("disabled") AndAlso Not {"submit", "image", "button"}.Contains(a.GetValueOrDefault("type", "text")) Then Fields(a("name")) = a.GetValueOrDefault("value", "")
        Next
        ' A select sends its option marked selected, or else its first option; disabled or empty
        ' selects send nothing.
        For Each m As Match In Regex.Matches(Html, "<select\b([^>]*)>(.*?)</select>", RegexOptions.Singleline)
            Dim a = Attributes(m.Groups(1).Value)
            Dim options = Regex.Matches(m.Groups(2).Value, "<option\b([^>]*)>")
            If a.ContainsKey("disabled") OrElse options.Count = 0 Then Continue For
            Dim chosen = options.Cast(Of Match).FirstOrDefault(Function(o) o.Value.Contains("selected="))
            Fields(a("name")) = Attributes(If(chosen, options(0)).Groups(1).Value)("value")
        Next
        For Each m As Match In Regex.Matches(Html, "<textarea\b([^>]*)>(.*?)</textarea>", RegexOptions.Singleline)
            Fields(Attributes(m.Groups(1).Value)("name")) = HttpUtility.HtmlDecode(m.Groups(2).Value)
        Next
    End Sub

    Private Shared Function Attributes(tag As String) As Dictionary(Of String, String)
        Dim result As New Dictionary(Of String, String)
        ' Names may hold :, $ and -, as in the page's control names; only double-quoted values are
        ' read, a bare attribute such as disabled maps to an empty value, and keys are
        ' lower-cased.
        For Each m As Match In Regex.Matches(tag, "([\w:$-]+)(?:\s*=\s*""([^""]*)"")?")
            result(m.Groups(1).Value.ToLowerInvariant()) = HttpUtility.HtmlDecode(m.Groups(2).Value)
        Next
        Return result
    End Function

    ''' <summary>Posts the form back: target is the __EVENTTARGET (a control that posts back by script)
    ''' or the name of the button or image button that was clicked.</summary>
    Public Sub Post(Optional target As String = "", Optional button As String = "")
        ' Works on a copy, so the clicked button and the event target never stay in Fields.
        Dim form As New Dictionary(Of String, String)(Fields)
        form("__EVENTTARGET") = target
        If button <> "" Then
            ' An image button can list type and name in either order; it posts click coordinates,
            ' while other buttons post their name with a placeholder value.
            If Regex.IsMatch(Html, "<input\b[^>]*type=""image""[^>]*name=""" & Regex.Escape(button) & """") OrElse Regex.IsMatch(Html, "<input\b[^>]*name=""" & Regex.Escape(button) & """[^>]*type=""image""") Then
                form(button & ".x") = "1" : form(button & ".y") = "1"
            Else
                form(button) = "x"
            End If
        End If
        ' The page the server returns replaces Html and Fields.
        Load(client.PostAsync(url, New FormUrlEncodedContent(form)).Result)
    End Sub

    ''' <summary>The names of the grid fields ending in suffix, in row order, the entry row's last.</summary>
    Public Function Names(suffix As String) As List(Of String)
        ' Distinct keeps each name's first appearance, so the list follows row order.
        Return Regex.Matches(Html, "name=""(RptrStore\w+\$ctl\d+\$" & suffix & ")""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).Distinct().ToList()
    End Function

    ''' <summary>The values of the item grid's hidden field (e.g. hdnMedCode) for the lines shown.</summary>
    Public Function Lines(field As String) As List(Of String)
        Return Names(field).Select(Function(n) Fields(n)).ToList()
    End Function

    ''' <summary>The option values of the select.</summary>
    Public Function Options(name As String) As List(Of String)
        ' Finds the select only when name is its first attribute.
        Dim body = Regex.Match(Html, "<select name=""" & name & """.*?</select>", RegexOptions.Singleline).Value
        Return Regex.Matches(body, "<option\b[^>]*value=""([^""]*)""").Cast(Of Match).Select(Function(m) m.Groups(1).Value).ToList()
    End Function

    ''' <summary>Sets the entry row's field (e.g. txt_Qty).</summary>
    Public Sub Entry(field As String, value As String)
        Fields(Names(field).Last()) = value
    End Sub

    Public Function PageMethod(name As String, json As String) As String
        ' Shares the sign-in cookies; the raw body is returned without checking the status.
        Dim response = client.PostAsync(Base & "/Indent/StoreNewRequisition.aspx/" & name, New StringContent(json, Text.Encoding.UTF8, "application/json")).Result
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ''' <summary>Picks a store or pharmacy and a priority, as the page's script does when they are chosen.</summary>
    Public Sub Choose(code As String, name As String, Optional priority As String = "H")
        ' The pharmacy list on the page decides whether the pharmacy or the store fields are set.
        Fields(If(Fields.ContainsKey("Sel_PharmacyList"), "Sel_PharmacyList", "Sel_StoreList")) = code
        Fields(If(Fields.ContainsKey("Sel_PharmacyList"), "hdnPharCode", "hdnStoreCode")) = code
        Fields("hdnRequsetFrom") = name
        Fields("Sel_Priority") = priority : Fields("hdnPriority") = priority
    End Sub

    ''' <summary>Looks the item up through GetRetrieved, fills the entry row as the page's script does, and adds the line.</summary>
    Public Sub AddLine(code As String, unit As String, qty As String)
        ' The ASP.NET page method wraps its result in a "d" property.
        Dim item = Text.Json.JsonDocument.Parse(PageMethod("GetRetrieved", Text.Json.JsonSerializer.Serialize(New With {.paramData = New Dictionary(Of String, String) From {
            {"hoCode", Fields("hidHoCode")}, {"ouCode", Fields("hidOuCode")}, {"medCode", code}, {"stCode", Fields("hdnStoreCode")}, {"phCode", Fields("hdnPharCode")}}}))).RootElement.GetProperty("d")
        Dim v = Function(key As String) item.GetProperty(key).GetString()
        For Each pair In New List(Of (String, String)) From {("txt_MedCat", v("MgName")), ("hdnFooterMedCatCode", v("MgCode")), ("txt_MedAlias", v("MedAlias")), ("txt_MedList", v("MedDesc")),
                ("hdnFooterMedCode", v("MedCode")), ("hdnFooterQOH", v("QOH")), ("hdnFooterSQOH", v("SQOH")), ("hdnFooterAsset", v("ASSET")), ("hdnMedBoxQty", v("BOX")),
                ("hdnMedStripQty", v("MedStrips")), ("Sel_Unit", unit), ("hdnUnit", unit), ("txt_Qty", qty)}
            Entry(pair.Item1, pair.Item2)
        Next
        ' Single fails the test unless exactly one add button is on the page.
        Post(button:=Names("StoreReqImagebtnAdd").Single())
    End Sub

    ''' <summary>Whether the page asked its script to show this message.</summary>
    Public Function Says(kind As String, text As String) As Boolean
        ' A prefix match: text needs to be only the start of the message.
        Return Html.Contains("ShowError('" & kind & "','" & text)
    End Function
End Class

Public Module Db
    Public Function Table(sql As String, ParamArray values As Object()) As DataTable
        Using conn As New MySqlConnection(If(Environment.GetEnvironmentVariable("STORE_DB"), "Server=127.0.0.1;Database=mediware;User ID=mediware;Password=mediware"))
            conn.Open()
            Dim cmd As New MySqlCommand(sql, conn)
            For i = 0 To values.Length - 1
                cmd.Parameters.AddWithValue("@p" & i, values(i))
            Next
            Dim dt As New DataTable
            dt.Load(cmd.ExecuteReader())
            Return dt
        End Using
    End Function

    Public Function Scalar(sql As String, ParamArray values As Object()) As Object
        ' Reads the first cell and throws when there are no rows, which is why statements
        ' returning no rows end in SELECT 1.
        Return Table(sql, values).Rows(0)(0)
    End Function
End Module
