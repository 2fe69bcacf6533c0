''' <summary>
''' The Account Statement page: the accounts of the client named by the ClientId query-string value,
''' and the statement of the selected account for a period, shown on screen, saved as Excel or PDF,
''' or mailed to the client.
''' </summary>
Public Class AccountStatement
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The page's controls, which the .aspx markup declares; the fields declared WithEvents are the
    ''' ones whose events the handlers below take through Handles clauses.
    ''' </summary>
    Protected vldSummary As ValidationSummary
    Protected uxMessageInfo As Label
    Protected WithEvents uxAccoutDetailsGrid As GridView
    Protected WithEvents rdobydate As RadioButton
    Protected WithEvents rdoMonth As RadioButton
    Protected WithEvents rdoSixMonth As RadioButton
    Protected lbltrdatetran As Label
    Protected lblstartdate As Label
    ''' <summary>
    ''' SelectedDate parses the typed text in the page culture that InitializeCulture sets, so
    ''' "10/12/2026" reads as 10 December 2026.
    ''' </summary>
    Protected uxFromDate As UserControls_DatePicker
    Protected lblEnddate As Label
    Protected uxToDate As UserControls_DatePicker
    Protected trdate As HtmlTableRow
    Protected ddlMonth As DropDownList
    Protected ddlyear As DropDownList
    ''' <summary>
    ''' trdate and trmonth are switched by Visible, and a row with Visible False is not rendered at
    ''' all, so its fields are absent from the page.
    ''' </summary>
    Protected trmonth As HtmlTableRow
    Protected WithEvents uxStatementExportFormat As DropDownList
    Protected WithEvents uxStatement As Button
    Protected WithEvents uxCancel As Button
    Protected uxPrint As UserControls_ui_Print
    Protected WithEvents uxStatementGrid As GridView
    Protected WithEvents uxExport As Button
    Protected WithEvents uxSendToMail As Button
    Protected uxStatementDiv As HtmlGenericControl
    ''' <summary>
    ''' Holds the client's address across postbacks, because Page_Load reads the client only on the
    ''' first request; an empty value means there is no address, and uxSendToMail_Click then refuses
    ''' to send.
    ''' </summary>
    Protected uxClientEmailAddress As HiddenField

    ''' <summary>Dates are read and shown in the bank's culture, e.g. 31/12/2026.</summary>
    Protected Overrides Sub InitializeCulture()
        ' With en-GB, dates are parsed day first and the title's MMM gives English month names,
        ' e.g. 01-Feb-2024.
        Culture = "en-GB"
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        ' The message is hidden on every request, so it shows only for the request in which
        ' ShowMessage set it.
        uxMessageInfo.Visible = False
        ' On a postback the account grid, the years list and the hidden address come back from
        ' view state; binding them again would undo the row's radio choice and any shown balance.
        If IsPostBack Then Return
        rdobydate.Checked = True
        Dim client As DataTable = StatementData.GetClient(Request.QueryString("ClientId"))
        ' A ClientId that is unknown or missing gets no row, so the accounts and years stay
        ' unbound and no account can be chosen.
        If client.Rows.Count = 0 Then
            ShowMessage("No client was found for this ClientId.")
            Return
        End If
        uxClientEmailAddress.Value = Convert.ToString(client.Rows(0)("EmailAddress"))
        BindAccounts()
        ddlyear.DataSource = StatementData.GetStatementYears(Request.QueryString("ClientId"))
        ddlyear.DataTextField = "StatementYear"
        ddlyear.DataBind()
    End Sub

    ''' <summary>
    ''' Queries the accounts again on each call; it serves the first load and every change of page.
    ''' </summary>
    Private Sub BindAccounts()
        uxAccoutDetailsGrid.DataSource = StatementData.GetAccounts(Request.QueryString("ClientId"))
        uxAccoutDetailsGrid.DataBind()
    End Sub

    Protected Sub uxAccoutDetailsGrid_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles uxAccoutDetailsGrid.PageIndexChanging
        ' The grid does not rebind itself when it pages, so the new index is set and the data are
        ' bound again.
        uxAccoutDetailsGrid.PageIndex = e.NewPageIndex
        BindAccounts()
    End Sub

    ''' <summary>Show Balance and Hide Balance both send "Edit"; the row never enters edit mode.</summary>
    Protected Sub uxAccoutDetailsGrid_RowEditing(ByVal sender As Object, ByVal e As GridViewEditEventArgs) Handles uxAccoutDetailsGrid.RowEditing
        ' Cancelling keeps the row out of edit mode; RowCommand, which the grid raises for the
        ' same click, does the work.
        e.Cancel = True
    End Sub

    ''' <summary>Show Balance puts the row's balance in its place and shows Hide Balance; Hide Balance undoes it.</summary>
    Protected Sub uxAccoutDetailsGrid_RowCommand(ByVal sender As Object, ByVal e As GridViewCommandEventArgs) Handles uxAccoutDetailsGrid.RowCommand
        ' Paging and any other commands are left to their own handlers.
        If e.CommandName <> "Edit" Then Return
        ' The link button's naming container is its GridViewRow, so FindControl looks only inside
        ' the clicked row.
        Dim row As Control = CType(e.CommandSource, Control).NamingContainer
        ' Both links send "Edit", so only the sender's ID tells Show Balance from Hide Balance.
        Dim showing As Boolean = CType(e.CommandSource, Control).ID = "uxShowBalance"
        ' Showing puts the hidden balance, e.g. 100808.75, in place of the link text, and hiding
        ' puts "Show Balance" back; a rebind, as when the grid pages, recreates the rows and so
        ' resets them.
        CType(row.FindControl("uxShowBalance"), LinkButton).Text =
            If(showing, CType(row.FindControl("hdBalance"), HiddenField).Value, "Show Balance")
        row.FindControl("uxHideBalance").Visible = showing
    End Sub

    ''' <summary>The checked row's account is the one the statement is made for.</summary>
    Protected Sub uxselectrdo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs)
        Dim radio As RadioButton = CType(sender, RadioButton)
        ' Unchecking a radio raises CheckedChanged as well, and only the radio that is now checked
        ' should name the account.
        If Not radio.Checked Then Return
        ' The account is kept in ViewState until another row is checked; uxStatement_Click asks
        ' for an account when none is stored.
        ViewState("AccountId") = CType(radio.NamingContainer.FindControl("hidgridaccountId"), HiddenField).Value
        ' Any statement on show belongs to the account chosen before, so it is hidden.
        HideStatement()
    End Sub

    Protected Sub rdo_CheckedChanged(ByVal sender As Object, ByVal e As EventArgs) Handles rdobydate.CheckedChanged, rdoMonth.CheckedChanged, rdoSixMonth.CheckedChanged
        ' By date shows the two date boxes and By month shows the month and year lists; the
        ' six-month choice needs neither, so both rows are hidden.
        trdate.Visible = rdobydate.Checked
        trmonth.Visible = rdoMonth.Checked
    End Sub

    Protected Sub uxStatement_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxStatement.Click
        Dim fromDate, toDate As Date
        ' Hiding first means that a failed check leaves no earlier statement on screen.
        HideStatement()
        If ViewState("AccountId") Is Nothing Then
            ShowMessage("Please select an account.")
            Return
        ElseIf rdobydate.Checked Then
            ' SelectedDate is Nothing when a box is empty and also when its text is not a date.
            If uxFromDate.SelectedDate Is Nothing OrElse uxToDate.SelectedDate Is Nothing Then
                ShowMessage("Please enter the start date and the end date.")
                Return
            End If
            fromDate = uxFromDate.SelectedDate.Value
            toDate = uxToDate.SelectedDate.Value
            ' Equal dates pass, which gives a one-day statement.
            If fromDate > toDate Then
                ShowMessage("The start date must not be after the end date.")
                Return
            End If
        ElseIf rdoMonth.Checked Then
            ' "0" is the value of the lists' prompt item, so it means nothing was chosen.
            If ddlMonth.SelectedValue = "0" OrElse ddlyear.SelectedValue = "0" Then
                ShowMessage("Please select the month and the year.")
                Return
            End If
            fromDate = New Date(CInt(ddlyear.SelectedValue), CInt(ddlMonth.SelectedValue), 1)
            ' The month's last day comes from the next month's first day less one, e.g. month 2 of
            ' 2024 gives 01/02/2024 to 29/02/2024.
            toDate = fromDate.AddMonths(1).AddDays(-1)
        Else
            toDate = Date.Today
            ' AddMonths keeps the day where it can and otherwise takes the month's last day, e.g.
            ' 31/08/2024 gives a start of 29/02/2024; both ends are included by GetStatement.
            fromDate = toDate.AddMonths(-6)
        End If
        ' The period is stored for the later postbacks, which page, export, mail and title the
        ' statement from ViewState alone.
        ViewState("FromDate") = fromDate
        ViewState("ToDate") = toDate
        ' A page index kept from an earlier statement could lie beyond the end of this one.
        uxStatementGrid.PageIndex = 0
        ' The grid is bound even when the period has no rows; the message is then shown and the
        ' statement stays hidden.
        If BindStatement().Rows.Count = 0 Then
            ShowMessage("There are no transactions in this period.")
            Return
        End If
        uxStatementDiv.Visible = True
        uxPrint.Visible = True
        ' The export button follows the format already chosen, so it matches the list as soon as
        ' the statement appears.
        ShowExport()
    End Sub

    Private Function BindStatement() As DataTable
        ' Each call queries again with the account and period that ViewState holds, so the grid
        ' always shows the period last made.
        Dim table As DataTable = StatementData.GetStatement(ViewState("AccountId"), ViewState("FromDate"), ViewState("ToDate"))
        uxStatementGrid.DataSource = table
        uxStatementGrid.DataBind()
        Return table
    End Function

    Private Function StatementTitle() As String
        ' ViewState holds the dates as Date values, so the format strings apply, e.g. "Account
        ' Statement 01-Feb-2024 to 29-Feb-2024".
        Return String.Format("Account Statement {0:dd-MMM-yyyy} to {1:dd-MMM-yyyy}", ViewState("FromDate"), ViewState("ToDate"))
    End Function

    Private Sub HideStatement()
        uxStatementDiv.Visible = False
        uxPrint.Visible = False
    End Sub

    Private Sub ShowMessage(ByVal text As String)
        uxMessageInfo.Text = text
        uxMessageInfo.Visible = True
    End Sub

    Protected Sub uxStatementGrid_PageIndexChanging(ByVal sender As Object, ByVal e As GridViewPageEventArgs) Handles uxStatementGrid.PageIndexChanging
        uxStatementGrid.PageIndex = e.NewPageIndex
        BindStatement()
    End Sub

    Protected Sub uxCancel_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxCancel.Click
        ' Redirecting to the same URL keeps the ClientId but starts a fresh request without view
        ' state, so the page returns to its first-load state.
        Response.Redirect(Request.RawUrl)
    End Sub

    Protected Sub uxStatementExportFormat_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles uxStatementExportFormat.SelectedIndexChanged
        ShowExport()
    End Sub

    ''' <summary>Offers uxExport, captioned with the format, for every format but Display On Screen.</summary>
    Private Sub ShowExport()
        ' Value "0" is Display On Screen; the button's caption is the chosen item's text, e.g.
        ' "Save as PDF Format".
        uxExport.Visible = uxStatementExportFormat.SelectedValue <> "0"
        uxExport.Text = uxStatementExportFormat.SelectedItem.Text
    End Sub

    Protected Sub uxExport_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxExport.Click
        ' Without paging the grid binds every row of the period; the response ends before the page
        ' renders, so this setting never reaches the screen.
        uxStatementGrid.AllowPaging = False
        Dim table As DataTable = BindStatement()
        ' Clearing the buffer keeps anything already written out of the file.
        Response.Clear()
        Select Case uxStatementExportFormat.SelectedValue
            ' "4" sends the grid's rendered HTML table under the Excel content type.
            Case "4"
                SendAs("application/vnd.ms-excel", "Statement.xls")
                Response.Write(GridHtml())
            ' "8" sends tab-separated text: the column names, then one line per row; a null value
            ' joins as an empty field, e.g. a deposit with no cheque or withdrawal ends "Cash
            ' deposit", three tabs, "3000.00", a tab, then the closing balance.
            Case "8"
                SendAs("application/vnd.ms-excel", "Statement.xls")
                Response.Write(String.Join(vbTab, table.Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName)) & vbCrLf)
                For Each row As DataRow In table.Rows
                    Response.Write(String.Join(vbTab, row.ItemArray) & vbCrLf)
                Next
            ' "5" takes the text of the grid's header row and then each data row, in the order
            ' StatementPdf expects, with the header first.
            Case "5"
                SendAs("application/pdf", "Statement.pdf")
                Dim rows As New List(Of String())
                For Each row As GridViewRow In {uxStatementGrid.HeaderRow}.Concat(uxStatementGrid.Rows.Cast(Of GridViewRow)())
                    ' HtmlDecode turns an empty cell's &nbsp; into a non-breaking space, which
                    ' Trim removes, so the cell becomes empty.
                    rows.Add(row.Cells.Cast(Of TableCell)().Select(Function(c) HttpUtility.HtmlDecode(c.Text).Trim()).ToArray())
                Next
                Response.BinaryWrite(StatementPdf.Write(StatementTitle(), rows))
        End Select
        ' Ending the response here stops the page from writing its own markup after the file.
        Response.End()
    End Sub

    Private Sub SendAs(ByVal contentType As String, ByVal fileName As String)
        Response.ContentType = contentType
        ' "attachment" makes the browser save the response under this file name rather than show
        ' it.
        Response.AddHeader("Content-Disposition", "attachment; filename=" & fileName)
    End Sub

    ''' <summary>The statement grid's HTML, for the Excel file and the mail.</summary>
    Private Function GridHtml() As String
        Dim writer As New StringWriter()
        ' Rendering one control outside the page's form is allowed only because
        ' VerifyRenderingInServerForm is overridden with an empty body.
        uxStatementGrid.RenderControl(New HtmlTextWriter(writer))
        Return writer.ToString()
    End Function

    ''' <summary>The statement grid is also rendered outside the form, by GridHtml.</summary>
    Public Overrides Sub VerifyRenderingInServerForm(ByVal control As Control)
    End Sub

    Protected Sub uxSendToMail_Click(ByVal sender As Object, ByVal e As EventArgs) Handles uxSendToMail.Click
        ' Convert.ToString gave "" for a null or empty address when the page first loaded.
        If uxClientEmailAddress.Value = "" Then
            ShowMessage("The client has no e-mail address: no e-Statement was sent.")
            Return
        End If
        ' The mail must carry the whole period, not just the page on screen.
        uxStatementGrid.AllowPaging = False
        BindStatement()
        Using message As New MailMessage()
            message.To.Add(uxClientEmailAddress.Value)
            message.Subject = StatementTitle()
            message.Body = GridHtml()
            message.IsBodyHtml = True
            ' Mono's SmtpClient takes only the server and the sender from Web.config: the delivery too.
            Dim settings As SmtpSection = CType(ConfigurationManager.GetSection("system.net/mailSettings/smtp"), SmtpSection)
            Dim client As New SmtpClient()
            ' The delivery method and pickup folder are copied from the configured smtp section
            ' onto the client, so a pickup-folder setting writes the mail as a file there.
            client.DeliveryMethod = settings.DeliveryMethod
            client.PickupDirectoryLocation = settings.SpecifiedPickupDirectory.PickupDirectoryLocation
            client.Send(message)
        End Using
        ' The grid pages again over the rows it already holds.
        uxStatementGrid.AllowPaging = True
        uxStatementGrid.DataBind()
        ' This message runs only when Send returns without throwing.
        ShowMessage("The e-Statement was sent to " & uxClientEmailAddress.Value & ".")
    End Sub
End Class
