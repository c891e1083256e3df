Imports System.Diagnostics
Imports System.IO
Imports System.Net
Imports System.Text
Imports System.Threading
Imports System.Web.Script.Serialization

''' <summary>
''' The page in Debian's headless Chromium, driven through chromedriver (WebDriver): its scripts,
''' before and after a partial postback of UpdatePanel1.
''' </summary>
Public Class BrowserTests
    Implements IDisposable

    ''' <summary>
    ''' Address of the WebDriver server; its port has to match the --port argument the constructor
    ''' starts chromedriver with.
    ''' </summary>
    Private Const Driver As String = "http://localhost:9515"
    Private ReadOnly _driver As Process
    Private ReadOnly _json As New JavaScriptSerializer
    ''' <summary>
    ''' Stays Nothing until the constructor has created the browser session, which is why Dispose
    ''' checks it before deleting the session.
    ''' </summary>
    Private _session As String

    ''' <summary>
    ''' Loads the test data, starts the driver, and polls /status until it answers before asking for
    ''' a browser session, because a session request to a driver that is not yet listening would
    ''' fail.
    ''' </summary>
    Public Sub New()
        PageClient.LoadData()
        _driver = Process.Start(New ProcessStartInfo("chromedriver", "--port=9515") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        ' Up to 50 tries 200 ms apart, about ten seconds; if the driver never answers, the loop
        ' ends quietly and the session request below throws instead.
        For i As Integer = 1 To 50
            Try
                Send("GET", "/status", Nothing)
                Exit For
            Catch ex As WebException
                Thread.Sleep(200)
            End Try
        Next
        ' A new profile folder under the temp path on each run, so no cookies or cache from an
        ' earlier run reach the page.
        Dim options As New Dictionary(Of String, Object) From {{"args", {"--headless", "--no-sandbox", "--disable-gpu", "--disable-quic", "--no-first-run",
            "--disable-background-networking", "--disable-component-update", "--disable-sync", "--user-data-dir=" & Path.Combine(Path.GetTempPath(), Guid.NewGuid().ToString())}}}
        Dim capabilities As New Dictionary(Of String, Object) From {{"alwaysMatch", New Dictionary(Of String, Object) From {{"goog:chromeOptions", options}}}}
        _session = CStr(Send("POST", "/session", New Dictionary(Of String, Object) From {{"capabilities", capabilities}})("sessionId"))
    End Sub

    ''' <summary>
    ''' Posts the body as JSON when there is one, and returns only the value member of the driver's
    ''' reply; an error status from the driver surfaces as a WebException from GetResponse.
    ''' </summary>
    Private Function Send(ByVal method As String, ByVal path As String, ByVal body As Object) As Object
        Dim request As HttpWebRequest = CType(WebRequest.Create(Driver & path), HttpWebRequest)
        request.Method = method
        If body IsNot Nothing Then
            Dim data As Byte() = Encoding.UTF8.GetBytes(_json.Serialize(body))
            request.ContentType = "application/json"
            request.GetRequestStream().Write(data, 0, data.Length)
        End If
        Using response As WebResponse = request.GetResponse()
            Return _json.Deserialize(Of Dictionary(Of String, Object))(New StreamReader(response.GetResponseStream()).ReadToEnd())("value")
        End Using
    End Function

    ''' <summary>Runs the script in the page and gives back what it returns.</summary>
    Private Function Run(ByVal script As String) As Object
        ' The driver runs the script as a function body, so only a script that uses return gives
        ' back a value; any other script yields null.
        Return Send("POST", "/session/" & _session & "/execute/sync", New Dictionary(Of String, Object) From {{"script", script}, {"args", New Object() {}}})
    End Function

    ''' <summary>Waits until the script returns true, as after a partial postback.</summary>
    Private Sub WaitFor(ByVal script As String)
        ' Polls up to 100 times 100 ms apart; True.Equals treats null or any non-Boolean reply as
        ' not yet, and after about ten seconds the script text becomes the timeout message.
        For i As Integer = 1 To 100
            If True.Equals(Run("return " & script)) Then Return
            Thread.Sleep(100)
        Next
        Throw New TimeoutException(script)
    End Sub

    <Fact>
    Public Sub ScriptsWorkBeforeAndAfterPartialPostbacks()
        PageClient.KeepThroughLevelThree("quc_slno < 4")
        ' Signs in through the sign-in page with a user code and a store counter, which redirects
        ' to Level Four, so the browser's session holds UserCode for the page's check.
        Send("POST", "/session/" & _session & "/url", New Dictionary(Of String, Object) From {{"url", PageClient.Site & "/SignIn.aspx?UserCode=U1&StoreCounter=1&ReturnUrl=" & WebUtility.UrlEncode("/PharmacyStore/LevelSelection.aspx?lvl=L4")}})
        WaitFor("$.fn.dataTable.isDataTable('#tblGeneric1') && $.fn.dataTable.isDataTable('#tblCategory') && $('#txtFrom').hasClass('hasDatepicker')")

        ' OK with no category ticked: the message shows, and the lists come back searchable.
        Run("$('#txtFrom').val('01/03/2026'); $('#btnselect').click();")
        WaitFor("$('#divErrorMessage').is(':visible') && $('#spnMessageText').text() == 'Please select atleast one category'")
        ' Shows that the startup scripts ran again after the partial postback: both tables are
        ' DataTables once more and the To field has its datepicker.
        WaitFor("$.fn.dataTable.isDataTable('#tblGeneric1') && $.fn.dataTable.isDataTable('#tblCategory') && $('#txtTo').hasClass('hasDatepicker')")
        Assert.Equal("Warning", Run("return $('#spnMessageKind').text()"))

        ' Select all and Reset.
        Run("$('.SelAll1 input').click(); $('.selectallcategory1 input').click(); $('.selectallcategory1 input').click();")
        Assert.Equal(2L, CLng(Run("return $('.chkboxClassCate input:checked').length")))
        Run("$('.SelAllGeneric input').click();")
        Assert.Equal(4L, CLng(Run("return $('.chkboxClassGeneric input:checked').length")))
        Run("$('#txtFrom').val('01/03/2026'); $('#btnReset').click();")
        ' Reset is checked by every box in divReorderUpdation being unticked and by the From field
        ' going back to today's date.
        Assert.Equal(0L, CLng(Run("return $('#divReorderUpdation input:checked').length")))
        Assert.Equal(Date.Today.ToString("dd/MM/yyyy", Globalization.CultureInfo.InvariantCulture), Run("return $('#txtFrom').val()"))

        ' OK with category AB and generic G3 ticked: the codes reach the server through
        ' hdnGencode1 and hdnCatcode, and only G3's line comes back.
        Run("$('#txtFrom').val('01/03/2026'); $('tr[data-catcode=""AB""] input').click(); $('tr[data-gencode=""G3""] input').click(); $('#btnselect').click();")
        ' The item table exists only once the postback with the chosen category and generic has
        ' come back.
        WaitFor("$('#tblItems').length == 1")
        Assert.Equal("3", Run("return $('#tblItems input[name$=""hdnQucSlNo""]').map(function () { return this.value; }).get().join(',')"))
        Run("$('#chkAllItems, .SelAllItems').first().click();")
        Assert.Equal(True, Run("return $('.chkboxItemsClass').length == 1 && $('.chkboxItemsClass:checked').length == 1"))
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Ends the browser session before the driver process is killed.
        If _session IsNot Nothing Then Send("DELETE", "/session/" & _session, Nothing)
        _driver.Kill()
    End Sub

End Class
