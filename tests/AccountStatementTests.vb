''' <summary>
''' The page's jobs, each through the running site that start.sh serves on the sample data.
''' Account 1001 (grid row ctl02) has eight transactions in the last six months and one older;
''' account 1002 (row ctl03) has none; client 2 has no e-mail address.
''' </summary>
Public Class AccountStatementTests
    ''' <summary>
    ''' The folder that the mail test reads its mail files from; the test counts files before and
    ''' after, so mail already there does not matter.
    ''' </summary>
    Private Const MailFolder As String = "/tmp/accountstatement-mail"

    ''' <summary>Client 1's account 1001 selected and its last six months on screen.</summary>
    Private Shared Function ShowStatement(Optional ByVal client As String = "1") As Browser
        Dim browser As New Browser("?ClientId=" & client)
        ' ctl02 is the first data row, which holds account 1001.
        browser.SelectAccount("ctl02")
        browser.SelectPeriod("rdoSixMonth")
        browser.Click("uxStatement")
        Return browser
    End Function

    ''' <summary>That statement saved in the format given.</summary>
    Private Shared Function Export(ByVal format As String) As Browser
        Dim browser As Browser = ShowStatement()
        browser.Fields(Browser.P & "uxStatementExportFormat") = format
        ' The postback runs ShowExport, which brings up the export button for the format before it
        ' is clicked.
        browser.PostBack("uxStatementExportFormat")
        browser.Click("uxExport")
        Return browser
    End Function

    <Fact>
    Public Sub PageOpensWithItsControlsInOrderAndItsMarkupBalanced()
        Dim browser As New Browser("?ClientId=1")
        Dim html As String = browser.Html
        Assert.Equal(HttpStatusCode.OK, browser.Response.StatusCode)
        Assert.Matches("<title>\s*Account Statement\s*</title>", html)
        Assert.Contains("href=""App_Themes/bank_theme1/bank.css""", html)
        Dim marks As String() = {"function RadioCheck(rb)", "id=""ctl00_CPH_HelpDesk_uxAccoutDetailsGrid""",
            "id=""ctl00_CPH_HelpDesk_rdobydate""", "id=""ctl00_CPH_HelpDesk_rdoMonth""", "id=""ctl00_CPH_HelpDesk_rdoSixMonth""",
            "id=""ctl00_CPH_HelpDesk_trdate""", "id=""ctl00_CPH_HelpDesk_uxStatementExportFormat""",
            "id=""ctl00_CPH_HelpDesk_uxStatement""", "id=""ctl00_CPH_HelpDesk_uxCancel"""}
        ' Each mark must appear after the one before it, which checks the controls' order on the
        ' page.
        For i As Integer = 1 To marks.Length - 1
            Assert.True(html.IndexOf(marks(i - 1)) < html.IndexOf(marks(i)), marks(i - 1) & " before " & marks(i))
        Next
        Assert.Matches("<div class=""col-xs-3"">\s*<span class=""radio""><input id=""ctl00_CPH_HelpDesk_rdobydate""", html)
        ' Every closing tag closes the element opened last.
        Dim open As New Stack(Of String)()
        ' Opening tags are pushed and each closing tag must match the one popped, e.g.
        ' "<table><tr></tr></table>" passes; \b keeps a longer tag name from matching as one of
        ' these.
        For Each tag As Match In Regex.Matches(html, "<(/?)(div|fieldset|legend|table|tr|td|form|script)\b")
            If tag.Groups(1).Value = "" Then
                open.Push(tag.Groups(2).Value)
            Else
                Assert.Equal(tag.Groups(2).Value, open.Pop())
            End If
        Next
        ' No element may be left open at the end.
        Assert.Empty(open)
    End Sub

    <Fact>
    Public Sub ClientsAccountsAndAddressAreListedAndAnUnknownClientIsTold()
        Dim browser As New Browser("?ClientId=1")
        Assert.Contains(">0011-SB-1001</td><td>Savings</td><td>Fort</td>", browser.Html)
        Assert.Equal("1001", browser.Fields(Browser.P & "uxAccoutDetailsGrid$ctl02$hidgridaccountId"))
        ' The balance is the sum of deposits less withdrawals over all nine of the account's
        ' transactions, the same figure that ends the exported statement.
        Assert.Equal("100808.75", browser.Fields(Browser.P & "uxAccoutDetailsGrid$ctl02$hdBalance"))
        Assert.Equal("asha.rao@example.com", browser.Fields(Browser.P & "uxClientEmailAddress"))
        Assert.Null(browser.Message)
        ' An unknown ClientId and a missing one both find no client.
        For Each query As String In {"?ClientId=99", ""}
            browser = New Browser(query)
            Assert.Equal("No client was found for this ClientId.", browser.Message)
            ' No account radio is rendered when the accounts are left unbound.
            Assert.DoesNotContain("uxselectrdo", browser.Html)
        Next
    End Sub

    <Fact>
    Public Sub AccountGridPagesToTheRestOfTheAccounts()
        Dim browser As New Browser("?ClientId=1")
        Assert.DoesNotContain("0014-SB-1007", browser.Html)
        ' "Page$2" is the grid's postback argument for its second page.
        browser.PostBack("uxAccoutDetailsGrid", "Page$2")
        Assert.Contains("0013-CA-1006", browser.Html)
        Assert.Contains("0014-SB-1007", browser.Html)
        Assert.DoesNotContain("0011-SB-1001", browser.Html)
    End Sub

    <Fact>
    Public Sub ShowBalanceShowsItAndHideBalanceHidesIt()
        Dim browser As New Browser("?ClientId=1")
        browser.PostBack("uxAccoutDetailsGrid$ctl02$uxShowBalance")
        ' The first row's link now shows the balance in place of its text.
        Assert.Matches("uxShowBalance_0""[^>]*>100808.75</a>", browser.Html)
        Assert.Contains(">Hide Balance</a>", browser.Html)
        ' Five rows are on the first page, so one toggled row leaves four "Show Balance" links;
        ' after hiding there are five again.
        Assert.Equal(4, Regex.Matches(browser.Html, ">Show Balance</a>").Count)
        browser.PostBack("uxAccoutDetailsGrid$ctl02$uxHideBalance")
        Assert.Equal(5, Regex.Matches(browser.Html, ">Show Balance</a>").Count)
        Assert.DoesNotContain(">Hide Balance</a>", browser.Html)
    End Sub

    <Fact>
    Public Sub StatementShowsTheSelectedAccountsTransactionsWithClosingBalances()
        Dim browser As Browser = ShowStatement()
        Assert.Null(browser.Message)
        Assert.Contains("id=""ctl00_CPH_HelpDesk_uxStatementGrid""", browser.Html)
        ' The first row of the period: the salary on top of the older opening deposit.
        Dim first As String = Date.Today.AddDays(-90).ToString("dd-MMM-yyyy", Globalization.CultureInfo.InvariantCulture)
        Assert.Matches("<td[^>]*>" & first & "</td><td[^>]*>2</td><td[^>]*>" & first & "</td><td[^>]*>Transfer</td><td[^>]*>Salary</td>" &
            "<td[^>]*>&nbsp;</td><td[^>]*>&nbsp;</td><td[^>]*>42000.00</td><td[^>]*>92000.00</td>", browser.Html)
        Assert.Contains("id=""ctl00_CPH_HelpDesk_uxPrint_uxPrintButton""", browser.Html)
        ' Choosing another account takes the statement away.
        browser.SelectAccount("ctl03")
        ' Checking another account's radio runs HideStatement.
        Assert.DoesNotContain("uxStatementGrid", browser.Html)
    End Sub

    <Fact>
    Public Sub StatementGridPagesFiveRowsAtATime()
        Dim browser As Browser = ShowStatement()
        ' The eight rows page five and then three, so the electricity bill is on page one and the
        ' insurance premium and cash deposit on page two.
        Assert.Contains(">Electricity bill<", browser.Html)
        Assert.DoesNotContain(">Insurance premium<", browser.Html)
        browser.PostBack("uxStatementGrid", "Page$2")
        Assert.Contains(">Insurance premium<", browser.Html)
        Assert.Contains(">Cash deposit<", browser.Html)
        Assert.DoesNotContain(">Electricity bill<", browser.Html)
    End Sub

    <Fact>
    Public Sub PrintButtonPrintsTheStatementGridAlone()
        Dim browser As Browser = ShowStatement()
        Dim button As String = Regex.Match(browser.Html, "<input [^>]*id=""ctl00_CPH_HelpDesk_uxPrint_uxPrintButton""[^>]*>").Value
        ' The quotes in the onclick script are HTML-encoded as &#39; in the rendered attribute.
        Assert.Contains("getElementById(&#39;ctl00_CPH_HelpDesk_uxStatementGrid&#39;).outerHTML", button)
        Assert.Contains("print()", button)
    End Sub

    <Fact>
    Public Sub PeriodRadiosShowTheirRows()
        Dim browser As New Browser("?ClientId=1")
        ' The page opens with By date checked, so the month row is not rendered at all.
        Assert.DoesNotContain("ctl00_CPH_HelpDesk_trmonth", browser.Html)
        browser.SelectPeriod("rdoMonth")
        Assert.Contains("ctl00_CPH_HelpDesk_trmonth", browser.Html)
        Assert.DoesNotContain("ctl00_CPH_HelpDesk_trdate", browser.Html)
        browser.SelectPeriod("rdoSixMonth")
        Assert.DoesNotContain("ctl00_CPH_HelpDesk_trmonth", browser.Html)
        Assert.DoesNotContain("ctl00_CPH_HelpDesk_trdate", browser.Html)
        browser.SelectPeriod("rdobydate")
        Assert.Contains("ctl00_CPH_HelpDesk_trdate", browser.Html)
    End Sub

    <Fact>
    Public Sub StatementCoversTheDatesOrTheMonthChosen()
        Dim browser As New Browser("?ClientId=1")
        browser.SelectAccount("ctl02")
        ' Dates are typed day first to match the page's en-GB parsing; from 12 to 8 days back
        ' there is one transaction, the card payment for groceries.
        browser.Fields(Browser.P & "uxFromDate$txtDate") = Date.Today.AddDays(-12).ToString("dd/MM/yyyy")
        browser.Fields(Browser.P & "uxToDate$txtDate") = Date.Today.AddDays(-8).ToString("dd/MM/yyyy")
        browser.Click("uxStatement")
        Assert.Contains(">Groceries<", browser.Html)
        Assert.Single(Regex.Matches(browser.Html, "<td[^>]*>Card</td>"))
        Assert.DoesNotContain(">Cash deposit<", browser.Html)
        ' The opening deposit, 400 days back, lies outside six months, so it is reached by
        ' choosing its month and year.
        Dim opening As Date = Date.Today.AddDays(-400)
        browser.SelectPeriod("rdoMonth")
        browser.Fields(Browser.P & "ddlMonth") = opening.Month.ToString()
        browser.Fields(Browser.P & "ddlyear") = opening.Year.ToString()
        browser.Click("uxStatement")
        Assert.Contains(">Opening deposit<", browser.Html)
        Assert.DoesNotContain(">Groceries<", browser.Html)
    End Sub

    <Fact>
    Public Sub MistakesAreToldAndNoStatementIsShown()
        Dim browser As New Browser("?ClientId=1")
        browser.Click("uxStatement")
        Assert.Equal("Please select an account.", browser.Message)
        browser.SelectAccount("ctl02")
        browser.Click("uxStatement")
        Assert.Equal("Please enter the start date and the end date.", browser.Message)
        ' Read day first, 10 December comes after 1 December, so the start is after the end.
        browser.Fields(Browser.P & "uxFromDate$txtDate") = "10/12/2026"
        browser.Fields(Browser.P & "uxToDate$txtDate") = "01/12/2026"
        browser.Click("uxStatement")
        Assert.Equal("The start date must not be after the end date.", browser.Message)
        browser.SelectPeriod("rdoMonth")
        ' The month and year lists are still on their "0" prompt items.
        browser.Click("uxStatement")
        Assert.Equal("Please select the month and the year.", browser.Message)
        ' Account 1002 has no transactions, so no period finds any.
        browser.SelectAccount("ctl03")
        browser.SelectPeriod("rdoSixMonth")
        browser.Click("uxStatement")
        Assert.Equal("There are no transactions in this period.", browser.Message)
        Assert.DoesNotContain("uxStatementGrid", browser.Html)
    End Sub

    <Fact>
    Public Sub YearsAreTheYearsOfTheClientsTransactionsListedOnce()
        Dim browser As New Browser("?ClientId=1")
        browser.SelectPeriod("rdoMonth")
        Dim years As String() = Regex.Matches(Regex.Match(browser.Html, "<select name=""ctl00\$CPH_HelpDesk\$ddlyear""[\s\S]*?</select>").Value,
            "value=""(\d+)""").Select(Function(m) m.Groups(1).Value).ToArray()
        ' This year and the opening deposit's year, merged by Distinct when they are the same,
        ' e.g. {"2026", "2025"}; the prompt's "0" comes first.
        Dim expected As String() = {Date.Today.Year, Date.Today.AddDays(-400).Year}.Distinct().Select(Function(y) y.ToString()).ToArray()
        Assert.Equal({"0"}.Concat(expected), years)
    End Sub

    <Fact>
    Public Sub CancelReturnsToTheOpeningStateForTheSameClient()
        Dim browser As Browser = ShowStatement()
        browser.Click("uxCancel")
        Assert.DoesNotContain("uxStatementGrid", browser.Html)
        Assert.Contains("0011-SB-1001", browser.Html)
        ' A fresh load checks By date again and leaves every account radio unchecked.
        Assert.Matches("id=""ctl00_CPH_HelpDesk_rdobydate""[^>]*checked=""checked""", browser.Html)
        Assert.DoesNotContain("checked=""checked"" onclick=""RadioCheck", browser.Html)
    End Sub

    <Fact>
    Public Sub ChoosingAFormatOffersTheExportButton()
        Dim browser As Browser = ShowStatement()
        Assert.DoesNotContain("uxExport", browser.Html)
        browser.Fields(Browser.P & "uxStatementExportFormat") = "5"
        browser.PostBack("uxStatementExportFormat")
        ' The button's caption is the chosen format's text.
        Assert.Matches("name=""ctl00\$CPH_HelpDesk\$uxExport"" value=""Save as PDF Format""", browser.Html)
        browser.Fields(Browser.P & "uxStatementExportFormat") = "0"
        browser.PostBack("uxStatementExportFormat")
        Assert.DoesNotContain("uxExport", browser.Html)
    End Sub

    <Fact>
    Public Sub ExportSendsTheWholeStatementAsExcelDataOrPdf()
        Dim browser As Browser = Export("4")
        Assert.Equal("application/vnd.ms-excel", browser.Response.Content.Headers.ContentType.MediaType)
        ' The unpaged grid renders in a div with nine rows: the header and the eight transactions
        ' of the last six months.
        Assert.StartsWith("<div>", browser.Html.TrimStart())
        Assert.Equal(9, Regex.Matches(browser.Html, "<tr").Count)

        browser = Export("8")
        ' A header line and eight data lines make nine.
        Dim lines As String() = browser.Html.TrimEnd().Split(vbCrLf)
        Assert.Equal("Tr Date" & vbTab & "Tr No" & vbTab & "Value Date" & vbTab & "ModeOfTransaction" & vbTab & "Narration" & vbTab &
            "Cheque No" & vbTab & "Withdrawal" & vbTab & "Deposit" & vbTab & "Closing Balance", lines(0))
        Assert.Equal(9, lines.Length)
        ' The last transaction has no cheque number or withdrawal, so those fields are empty, and
        ' its closing balance equals the account balance shown in the account grid.
        Assert.EndsWith(vbTab & "Cash deposit" & vbTab & vbTab & vbTab & "3000.00" & vbTab & "100808.75", lines(8))

        browser = Export("5")
        Assert.Equal("application/pdf", browser.Response.Content.Headers.ContentType.MediaType)
        ' Every PDF file begins with "%PDF".
        Assert.StartsWith("%PDF", browser.Html)
    End Sub

    <Fact>
    Public Sub SendToMailMailsTheStatementToTheClientOrTellsThereIsNoAddress()
        IO.Directory.CreateDirectory(MailFolder)
        Dim before As Integer = IO.Directory.GetFiles(MailFolder).Length
        Dim browser As Browser = ShowStatement()
        browser.Click("uxSendToMail")
        Assert.Equal("The e-Statement was sent to asha.rao@example.com.", browser.Message)
        ' The newest file by write time is taken as the mail just sent.
        Dim mail As String = IO.File.ReadAllText(IO.Directory.GetFiles(MailFolder).OrderBy(Function(f) IO.File.GetLastWriteTime(f)).Last())
        Assert.Contains("To: asha.rao@example.com", mail)
        Assert.Contains(">Cash deposit<", mail)
        Assert.Equal(before + 1, IO.Directory.GetFiles(MailFolder).Length)

        browser = ShowStatement("2")
        browser.Click("uxSendToMail")
        Assert.Equal("The client has no e-mail address: no e-Statement was sent.", browser.Message)
        ' A client without an address gets no mail, so the count does not change.
        Assert.Equal(before + 1, IO.Directory.GetFiles(MailFolder).Length)
    End Sub
End Class
