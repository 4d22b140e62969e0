Public Class ReceiptPageTests
    Implements IClassFixture(Of Site)

    Private ReadOnly site As Site

    Public Sub New(ByVal site As Site)
        Me.site = site
    End Sub

    ''' <summary>
    ''' Gives "" when no span with that id matches, or when its text holds a tag. The id enters the
    ''' pattern unescaped, so it must contain no regex characters.
    ''' </summary>
    Private Shared Function Label(ByVal html As String, ByVal id As String) As String
        Return Regex.Match(html, "<span id=""" & id & """[^>]*>([^<]*)</span>").Groups(1).Value
    End Function

    <Fact>
    Public Sub SignedInVisitorSeesTheSubmissionThatTheirProfileNames()
        Dim html As String = site.Html("/mailfaxreceipt.aspx", site.SignIn("ann"))
        Assert.Contains("CydeTec Rebates - Mail/Fax Submission Receipt", html)
        Assert.Contains("<span id=""lnkPrintPage"" onclick=""window.print(); return false;"">", html)
        Dim expected As New Dictionary(Of String, String) From {
            {"lblFName", "Ann"}, {"lblLName", "Lee"}, {"lblAddress", "1 Main St"}, {"lblCity", "Springfield"}, {"lblState", "IL"},
            {"lblZipcode", "62701"}, {"lblPhone", "555-0101"}, {"lblPoBox", "PO 9"}, {"lblVehicleYear", "2020"}, {"lblVehicleMake", "Ford"},
            {"lblVehicleModel", "Focus"}, {"lblTireModel", "Grip X"}, {"lblTireSize", "205/55R16"}, {"lblSubmissionType", "MailFax"},
            {"lblObsaliaPromoNumber", "P-77"}, {"lblBarCode", "Submission ID: 42"}, {"lblFaxNumber", "1-800-555-0100"}}
        For Each pair As KeyValuePair(Of String, String) In expected
            Assert.Equal(pair.Value, Label(html, pair.Key))
        Next
    End Sub

    <Fact>
    Public Sub OnlyATokenOfOneHidesBothSurveyRows()
        Dim cookies As CookieContainer = site.SignIn("ann")
        ' token=1 must hide both rows: exactly two matches of trSurvey plus one digit carrying
        ' display:none.
        Assert.Equal(2, Regex.Matches(site.Html("/mailfaxreceipt.aspx?token=1", cookies), "<tr id=""trSurvey\d"" style=""display:none;"">").Count)
        ' No token, another number and a non-number all leave both rows visible with no style
        ' attribute.
        For Each query As String In {"", "?token=2", "?token=abc"}
            Dim html As String = site.Html("/mailfaxreceipt.aspx" & query, cookies)
            Assert.Contains("<tr id=""trSurvey1"">", html)
            Assert.Contains("<tr id=""trSurvey2"">", html)
        Next
    End Sub

    <Fact>
    Public Sub VisitorWhoIsNotSignedInIsSentToTheLoginPage()
        Using response As HttpWebResponse = site.Fetch("/mailfaxreceipt.aspx", New CookieContainer())
            Assert.Equal(HttpStatusCode.Found, response.StatusCode)
            Assert.Equal("/mobile/cydetec/Login.aspx", response.Headers("Location"))
        End Using
    End Sub

    <Fact>
    Public Sub SurveyButtonSendsTheVisitorToTheSurvey()
        Dim cookies As CookieContainer = site.SignIn("ann")
        Dim html As String = site.Html("/mailfaxreceipt.aspx", cookies)
        ' The __VIEWSTATE and __EVENTVALIDATION values from the GET are sent back so ASP.NET
        ' accepts btnSurvey as a click. A missing field is posted empty.
        Dim form As String = String.Join("&", From name In {"__VIEWSTATE", "__EVENTVALIDATION"}
                                              Select name & "=" & Uri.EscapeDataString(Regex.Match(html, "id=""" & name & """ value=""([^""]*)""").Groups(1).Value))
        Using response As HttpWebResponse = site.Fetch("/mailfaxreceipt.aspx", cookies, form & "&btnSurvey=Take+the+survey")
            Assert.Equal(HttpStatusCode.Found, response.StatusCode)
            Assert.EndsWith("/survey1.aspx", response.Headers("Location"))
        End Using
    End Sub

    <Fact>
    Public Sub ASubmissionOfAnotherUserIsNotShown()
        ' Blank labels are expected because the presenter fills them only when SubmissionID,
        ' CartID and UserID all match one row.
        Dim html As String = site.Html("/mailfaxreceipt.aspx", site.SignIn("eve"))
        Assert.Equal("", Label(html, "lblFName"))
        Assert.Equal("", Label(html, "lblBarCode"))
    End Sub
End Class
