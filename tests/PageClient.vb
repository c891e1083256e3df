Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions
Imports Npgsql

<Assembly: CollectionBehavior(DisableTestParallelization:=True)>

''' <summary>
''' Uses the page as a browser does, against the host that host/start starts: signs in through the
''' sign-in stand-in, opens the page at a level, and posts its form back with the fields of the
''' last answer, the boxes ticked and the button clicked.
''' </summary>
Public Class PageClient

    Public Const Site As String = "http://localhost:8080"
    Public Const ConnectionString As String = "Host=localhost;Database=pharmacystore;Username=pharmacystore;Password=pharmacystore"

    Private ReadOnly _cookies As New CookieContainer
    Private _url As String
    Private _fields As Dictionary(Of String, String)

    Public Property Html As String
    Public Property Status As HttpStatusCode
    Public Property Location As String

    ''' <summary>Loads tests/data.sql into the database.</summary>
    Public Shared Sub LoadData()
        Execute(File.ReadAllText(Path.Combine(Path.GetDirectoryName(GetType(PageClient).Assembly.Location), "data.sql")))
    End Sub

    Public Shared Sub Execute(ByVal sql As String)
        Using con As New NpgsqlConnection(ConnectionString)
            con.Open()
            Using cmd As New NpgsqlCommand(sql, con)
                cmd.ExecuteNonQuery()
            End Using
        End Using
    End Sub

    ''' <summary>Marks the lines that meet the condition as kept at Levels One to Three.</summary>
    Public Shared Sub KeepThroughLevelThree(ByVal condition As String)
        Execute("INSERT INTO selection_level SELECT quc_slno, itc_slno, level, 'Y', 'N', '', 'P', 'U1', now() FROM quotation_line, unnest(ARRAY['L1', 'L2', 'L3']) AS level WHERE " & condition)
    End Sub

    ''' <summary>Signs in and opens the page at the level.</summary>
    Public Shared Function Open(ByVal level As String) As PageClient
        Dim client As New PageClient
        client.Send(Site & "/SignIn.aspx?UserCode=U1&StoreCounter=1&ReturnUrl=" & WebUtility.UrlEncode("/PharmacyStore/LevelSelection.aspx?lvl=" & level), Nothing)
        Return client
    End Function

    Public Sub Send(ByVal url As String, ByVal body As String, Optional ByVal follow As Boolean = True)
        Dim request As HttpWebRequest = CType(WebRequest.Create(url), HttpWebRequest)
        request.CookieContainer = _cookies
        request.AllowAutoRedirect = follow
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Dim data As Byte() = Encoding.UTF8.GetBytes(body)
            request.GetRequestStream().Write(data, 0, data.Length)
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
            _url = response.ResponseUri.ToString()
            Html = New StreamReader(response.GetResponseStream()).ReadToEnd()
        End Using
        _fields = New Dictionary(Of String, String)
        For Each tag As Match In Regex.Matches(Html, "<input[^>]*>|<select[^>]*>.*?</select>", RegexOptions.Singleline)
            Dim name As String = Attribute(tag.Value, "name")
            Dim type As String = If(Attribute(tag.Value, "type"), "select")
            If name Is Nothing OrElse type = "submit" OrElse (type = "checkbox" AndAlso Not tag.Value.Contains("checked")) Then Continue For
            If type = "select" Then
                Dim selected As Match = Regex.Match(tag.Value, "<option selected=""selected"" value=""([^""]*)""")
                _fields(name) = If(selected.Success, selected.Groups(1).Value, Attribute(Regex.Match(tag.Value, "<option[^>]*>").Value, "value"))
            Else
                _fields(name) = If(Attribute(tag.Value, "value"), If(type = "checkbox", "on", ""))
            End If
        Next
    End Sub

    Private Shared Function Attribute(ByVal tag As String, ByVal name As String) As String
        Dim found As Match = Regex.Match(tag, "\s" & name & "=""([^""]*)""")
        Return If(found.Success, WebUtility.HtmlDecode(found.Groups(1).Value), Nothing)
    End Function

    ''' <summary>Sets a field of the form, as typing or ticking a box does.</summary>
    Public Sub SetField(ByVal name As String, ByVal value As String)
        _fields(name) = value
    End Sub

    Public Sub Untick(ByVal name As String)
        _fields.Remove(name)
    End Sub

    Public Function Field(ByVal name As String) As String
        Return If(_fields.ContainsKey(name), _fields(name), Nothing)
    End Function

    ''' <summary>
    ''' The naming prefix of the row whose hidden fields hold these values, for example the
    ''' generic row "rptGeneric$ctl02$" with hdnGenericCode G1, or a line's row by hdnQucSlNo and
    ''' hdnItcSlNo.
    ''' </summary>
    Public Function Row(ByVal ParamArray hiddens() As String) As String
        For Each name As String In _fields.Keys.Where(Function(n) n.EndsWith("$" & hiddens(0)))
            Dim prefix As String = name.Substring(0, name.Length - hiddens(0).Length)
            If Enumerable.Range(0, hiddens.Length \ 2).All(Function(i) Field(prefix & hiddens(2 * i)) = hiddens(2 * i + 1)) Then Return prefix
        Next
        Throw New InvalidOperationException("No row with " & String.Join(" ", hiddens))
    End Function

    Public Function Line(ByVal qucSlNo As Integer, ByVal itcSlNo As Integer) As String
        Return Row("hdnQucSlNo", qucSlNo.ToString(), "hdnItcSlNo", itcSlNo.ToString())
    End Function

    ''' <summary>The lines shown, or only the ticked ones, as "quotation/item".</summary>
    Public Function Lines(Optional ByVal tickedOnly As Boolean = False) As String()
        Return _fields.Keys.Where(Function(n) n.EndsWith("$hdnQucSlNo") AndAlso (Not tickedOnly OrElse _fields.ContainsKey(n.Replace("$hdnQucSlNo", "$chkSelect")))).Select(Function(n) _fields(n) & "/" & Field(n.Replace("$hdnQucSlNo", "$hdnItcSlNo"))).ToArray()
    End Function

    ''' <summary>Posts the form back with the button clicked.</summary>
    Public Sub Click(ByVal button As String)
        Dim body As New List(Of String)
        For Each pair As KeyValuePair(Of String, String) In _fields
            body.Add(WebUtility.UrlEncode(pair.Key) & "=" & WebUtility.UrlEncode(pair.Value))
        Next
        Dim value As Match = Regex.Match(Html, "<input type=""submit"" name=""" & Regex.Escape(button) & """ value=""([^""]*)""")
        body.Add(button & "=" & WebUtility.UrlEncode(WebUtility.HtmlDecode(value.Groups(1).Value)))
        Send(_url, String.Join("&", body))
    End Sub

    ''' <summary>
    ''' Whether every element of the page, outside its scripts, is closed in the order it was
    ''' opened. (Mono's own script tags keep the page as a whole from parsing as XML.)
    ''' </summary>
    Public Function IsWellFormed() As Boolean
        Dim open As New Stack(Of String)
        Dim markup As String = Regex.Replace(Html, "<script.*?</script>|<!--.*?-->", "", RegexOptions.Singleline)
        For Each tag As Match In Regex.Matches(markup, "<(/?)([a-zA-Z][a-zA-Z0-9]*)([^>]*)>")
            Dim name As String = tag.Groups(2).Value.ToLowerInvariant()
            If {"input", "link", "meta", "br"}.Contains(name) OrElse tag.Groups(3).Value.EndsWith("/") Then Continue For
            If tag.Groups(1).Value = "" Then
                open.Push(name)
            ElseIf open.Count = 0 OrElse open.Pop() <> name Then
                Return False
            End If
        Next
        Return open.Count = 0
    End Function

    ''' <summary>The messages the page asks the browser to show, as Kind: text.</summary>
    Public Function Messages() As String()
        Return Regex.Matches(Html, "ShowError\('(\w+)','([^']*)'\)").Cast(Of Match)().Select(Function(m) m.Groups(1).Value & ": " & m.Groups(2).Value).ToArray()
    End Function

End Class
