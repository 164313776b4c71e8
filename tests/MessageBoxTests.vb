' One test a job of the message box page (shared/JOBS.md), through HTTP to the site that ./serve serves.
Public Class MessageBoxTests
    Implements IClassFixture(Of SiteFixture)

    ''' <summary>
    ''' xUnit builds one SiteFixture for the whole class, so every test talks to the same running
    ''' server and HttpClient.
    ''' </summary>
    Private ReadOnly site As SiteFixture

    Public Sub New(site As SiteFixture)
        Me.site = site
    End Sub

    Private Function Request(query As String) As HttpResponseMessage
        ' The relative URI "?query" keeps the page path and replaces only the query; the status is
        ' not checked here, so callers can assert on error responses.
        Return site.Client.GetAsync(New Uri(site.PageAddress, "?" & query)).Result
    End Function

    Private Function Open(query As String) As String
        ' Any status other than 200 fails the test before the body is read.
        Dim response = Request(query)
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Return response.Content.ReadAsStringAsync().Result
    End Function

    ' Checks that the page shows the icon and that its URL answers with a PNG.
    Private Sub AssertIcon(page As String, icon As String)
        ' If no Image1 tag with a src attribute is found, Groups(1).Value is an empty string and
        ' the next assertion fails.
        Dim src As String = Regex.Match(page, "id=""Image1"" src=""([^""]*)""").Groups(1).Value
        Assert.Equal("../images/" & icon, src)
        ' The src is resolved against the page address, so "../images/Info.png" under
        ' /UserControls/MessageBox.aspx requests /images/Info.png.
        Dim response = site.Client.GetAsync(New Uri(site.PageAddress, src)).Result
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Assert.Equal("image/png", response.Content.Headers.ContentType.MediaType)
    End Sub

    Private Shared Sub AssertOkAlone(page As String)
        ' The OK button closes the window with a true return value, and neither a second button
        ' nor a details link may appear.
        Assert.Contains("value=""OK"" onclick=""window.returnValue = true; window.close();", page)
        Assert.DoesNotContain("id=""Button2""", page)
        Assert.DoesNotContain("id=""uxShowHideDetails""", page)
    End Sub

    <Fact>
    Public Sub InformationShowsInfoIconTextAndOk()
        ' messageType 0 is the information case.
        Dim page As String = Open("messageType=0&text=Transfer%20done")
        AssertIcon(page, "Info.png")
        Assert.Contains("<span id=""uxText"">Transfer done</span>", page)
        AssertOkAlone(page)
    End Sub

    <Fact>
    Public Sub WarningShowsWarningIconAndOk()
        Dim page As String = Open("messageType=2&text=Low%20balance")
        AssertIcon(page, "warning.png")
        AssertOkAlone(page)
    End Sub

    <Fact>
    Public Sub ErrorShowsDetailsLinkAndHiddenDetails()
        ' Entities are decoded first so the regex patterns below can use plain characters.
        Dim page As String = WebUtility.HtmlDecode(Open("messageType=1&text=Transfer%20failed&details=Account%20closed"))
        AssertIcon(page, "Error.png")
        Assert.Contains("value=""OK""", page)
        ' Returning false from the click handler keeps the link from navigating.
        Assert.Matches("id=""uxShowHideDetails"" onclick=""toggleVisibility\('uxDetails'\);return false;""[^>]*>Show/Hide Details</a>", page)
        ' The details text sits in a textarea that starts hidden.
        Assert.Matches("id=""uxDetails"" style=""[^""]*visibility:hidden;[^""]*"">\s*Account closed</textarea>", page)
        ' The toggle script must be defined within the head, so only the text before "</head>" is
        ' searched.
        Assert.Contains("function toggleVisibility(id)", page.Substring(0, page.IndexOf("</head>")))
    End Sub

    <Fact>
    Public Sub ConfirmShowsYesAndNo()
        Dim page As String = Open("messageType=3&text=Delete%3F")
        AssertIcon(page, "Confirm.png")
        Assert.Contains("value=""Yes"" onclick=""window.returnValue = true; window.close();", page)
        Assert.Contains("value=""No"" onclick=""window.returnValue = false; window.close();", page)
        Assert.DoesNotContain("id=""uxShowHideDetails""", page)
    End Sub

    <Fact>
    Public Sub PlainMessageShowsNoIconAndEncodesMarkup()
        ' An omitted messageType and messageType 4 must give the same plain page.
        For Each query As String In {"", "messageType=4&"}
            ' The text decodes to "Delete <b>all</b>?"; the page must show it HTML-encoded rather
            ' than as markup.
            Dim page As String = Open(query & "text=Delete%20%3Cb%3Eall%3C%2Fb%3E%3F")
            Assert.Contains("id=""Image1"" src=""""", page)
            Assert.Contains("<span id=""uxText"">Delete &lt;b&gt;all&lt;/b&gt;?</span>", page)
            AssertOkAlone(page)
        Next
        ' A non-numeric messageType must make the server answer 500.
        Assert.Equal(HttpStatusCode.InternalServerError, Request("messageType=x&text=a").StatusCode)
    End Sub
End Class
