Imports System.Drawing
Imports System.Globalization
Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' The page class derives from AccountStatement, so each control field that the builders below
    ''' assign, such as vldSummary or uxAccoutDetailsGrid, is an inherited member. The handler named
    ''' in the AddHandler call, uxselectrdo_CheckedChanged, is also inherited from that base. The
    ''' control tree is built in FrameworkInitialize, which runs before the page events, so these
    ''' fields already hold their controls when any handler in the base runs.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class accountstatement_aspx
        Inherits Global.AccountStatement

        ''' <summary>
        ''' This flag is Shared, so it is set once per application domain rather than once per
        ''' request. It guards the one-time work in New: reading the string resource and wrapping
        ''' the dependency list.
        ''' </summary>
        Private Shared __initialized As Boolean
        ''' <summary>
        ''' New fills this once with ReadStringResource. FrameworkInitialize then passes it to
        ''' SetStringResourcePointer on every request. __RenderContent1 writes fixed byte ranges of
        ''' it by offset and length, so the resource and those offsets must stay in step.
        ''' </summary>
        Private Shared __stringResource As Object
        ''' <summary>
        ''' Holds the wrapped list of twelve paths built in New. FrameworkInitialize adds it to each
        ''' page object through AddWrappedFileDependencies. The list is built once but registered on
        ''' every instance.
        ''' </summary>
        Private Shared __fileDependencies As Object

        ''' <summary>
        ''' Each request constructs a new page object. The constructor runs before
        ''' FrameworkInitialize, and FrameworkInitialize relies on the shared fields that the first
        ''' constructor call fills.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Public Sub New()
            ' This is the page's own app-relative path. The same path appears as dependencies(2)
            ' below.
            Me.AppRelativeVirtualPath = "~/AccountStatement.aspx"
            ' Only the first instance reads the string resource and builds the dependency list.
            ' Later instances reuse the shared fields.
            If Not __initialized Then
                ' The resource is read once and shared by all later instances. The byte offsets
                ' used by the two WriteUTF8ResourceString calls in __RenderContent1 refer to this
                ' resource.
                __stringResource = Me.ReadStringResource()
                ' In Visual Basic, a bound of 11 gives 12 slots, 0 through 11. Each slot must be
                ' filled before wrapping.
                Dim dependencies(11) As String
                ' The twelve paths come in pairs. Each of the four user controls, the master page
                ' and this page is listed with both its markup file and its .vb file: 6 pairs give
                ' 12 entries, slots 0 to 11. Adding another user control to the page means adding
                ' both of its paths and raising the bound by two.
                dependencies(0) = "~/UserControls/VerticalMenu.ascx"
                dependencies(1) = "~/AccountStatement.aspx.vb"
                dependencies(2) = "~/AccountStatement.aspx"
                dependencies(3) = "~/UserControls/HorizontalMenu.ascx"
                dependencies(4) = "~/HelpDesk.master"
                dependencies(5) = "~/UserControls/HorizontalMenu.ascx.vb"
                dependencies(6) = "~/UserControls/VerticalMenu.ascx.vb"
                dependencies(7) = "~/UserControls/PELRAVIADatePicker.ascx.vb"
                dependencies(8) = "~/UserControls/ui_Print.ascx.vb"
                dependencies(9) = "~/UserControls/ui_Print.ascx"
                dependencies(10) = "~/UserControls/PelraviaDatePicker.ascx"
                dependencies(11) = "~/HelpDesk.master.vb"
                ' A change to any listed file invalidates the compiled page.
                __fileDependencies = Me.GetWrappedFileDependencies(dependencies)
                ' The flag is set only after both shared fields are assigned. An instance that
                ' finds the flag True therefore also finds the resource and the dependency list in
                ' place.
                __initialized = True
            End If
            ' ScriptTimeout is in seconds. 30000000 s is about 347 days. ASP.NET applies it only
            ' when debug compilation is off.
            Me.Server.ScriptTimeout = 30000000
        End Sub

        ''' <summary>
        ''' Returning False means Page_Load and similar handlers are not wired up by name. They must
        ''' be attached with Handles or AddHandler.
        ''' </summary>
        Protected Overrides ReadOnly Property SupportAutoEvents() As Boolean
            Get
                ' Every event handler this class attaches, such as CheckedChanged and DataBinding,
                ' is attached with AddHandler. Those handlers therefore fire whatever this
                ' property returns.
                Return False
            End Get
        End Property

        ''' <summary>
        ''' Builds the summary of validator messages. Like every builder here, it stores the new
        ''' control in its field first, then applies the style sheet skin, then sets properties.
        ''' Values assigned after ApplyStyleSheetSkin take precedence over anything a style sheet
        ''' theme skin sets for the same property.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlvldSummary() As ValidationSummary
            Dim summary As New ValidationSummary()
            vldSummary = summary
            summary.TemplateControl = Me
            summary.ApplyStyleSheetSkin(Me)
            summary.ID = "vldSummary"
            ' In the alert, each failed validator's ErrorMessage appears on its own line under the
            ' header text.
            summary.DisplayMode = ValidationSummaryDisplayMode.BulletList
            ' Errors appear only in a browser alert. ShowSummary False keeps them out of the page
            ' body.
            summary.ShowMessageBox = True
            summary.ShowSummary = False
            ' This text is the first line of the alert, above the list of messages.
            summary.HeaderText = "Please refer following error(s)."
            Return summary
        End Function

        ''' <summary>
        ''' Builds the message label. Page code reaches it through uxMessageInfo to show status or
        ''' error text.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxMessageInfo() As Label
            Dim messageLabel As New Label()
            uxMessageInfo = messageLabel
            messageLabel.TemplateControl = Me
            messageLabel.ApplyStyleSheetSkin(Me)
            messageLabel.ID = "uxMessageInfo"
            ' While the label is hidden, this placeholder is never seen. A hidden server label
            ' renders no markup at all, so code that shows the label should also set its Text.
            ' Client script cannot find the label until the server makes it visible.
            messageLabel.Text = "Label"
            ' Hidden with placeholder text until code sets a message and shows the label.
            messageLabel.Visible = False
            messageLabel.Font.Bold = True
            messageLabel.ForeColor = Color.Red
            Return messageLabel
        End Function

        ''' <summary>
        ''' Builds the selection radio for one account row. The template calls this once per row, so
        ''' the radio is not kept in a page field, and each row owns its own instance.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control5() As RadioButton
            Dim selectRadio As New RadioButton()
            selectRadio.TemplateControl = Me
            selectRadio.ApplyStyleSheetSkin(Me)
            ' Every row's radio has this same ID. The grid row acts as a naming container, so the
            ' rendered client ids still differ from row to row.
            selectRadio.ID = "uxselectrdo"
            ' Checking the radio posts the page back at once. That is what lets the CheckedChanged
            ' handler attached below react to a single click.
            selectRadio.AutoPostBack = True
            ' The radio sets no GroupName. Its HTML name comes from its own per-row unique id, so
            ' the browser treats each grid row's radio as a separate group. Any single-selection
            ' across rows depends on RadioCheck. With AutoPostBack on, the page appends its
            ' postback call to this onclick, so RadioCheck runs first.
            CType(selectRadio, IAttributeAccessor).SetAttribute("onclick", "RadioCheck(this);")
            ' CheckedChanged fires on the postback only when the checked state differs from the
            ' state saved in view state.
            AddHandler selectRadio.CheckedChanged, AddressOf Me.uxselectrdo_CheckedChanged
            Return selectRadio
        End Function

        ''' <summary>
        ''' Builds the per-row hidden field that carries the row's AccountId to the browser and back
        ''' on each postback.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control6() As HiddenField
            Dim accountIdField As New HiddenField()
            accountIdField.TemplateControl = Me
            accountIdField.ID = "hidgridaccountId"
            ' The value is filled only while the grid is data-bound. On a postback without
            ' rebinding, the field keeps the value the browser posted back.
            AddHandler accountIdField.DataBinding, AddressOf Me.__DataBinding__control6
            Return accountIdField
        End Function

        ''' <summary>
        ''' DataBinding handler for the AccountId hidden field. It runs once for each row every time
        ''' the account grid's DataBind runs. With 12 accounts and paging at 5, it runs for only the
        ''' 5 or fewer rows on the current page.
        ''' </summary>
        Public Sub __DataBinding__control6(ByVal sender As Object, ByVal e As EventArgs)
            ' The cast holds because this handler is attached only to the HiddenField built in
            ' __BuildControl__control6. If the column holds DBNull or Nothing, Convert.ToString
            ' gives an empty string rather than throwing.
            Dim target As HiddenField = CType(sender, HiddenField)
            ' Me.Eval reads the data item currently being bound, which is the grid row's item
            ' during row binding. The data must have an AccountId column, or binding throws.
            target.Value = Convert.ToString(Me.Eval("AccountId"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Fills one select cell of the account grid. The child order is literal, radio, literal,
        ''' hidden field, literal. The radio is therefore at index 1 and the AccountId field at
        ''' index 3 of the cell's controls.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control4(ByVal __ctrl As Control)
            Dim selectRadio As RadioButton
            Dim accountIdField As HiddenField
            Dim parser As IParserAccessor = __ctrl
            ' These literals carry only the markup's line breaks and indentation. They render as
            ' whitespace between the two controls and have no other effect.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            selectRadio = __BuildControl__control5()
            parser.AddParsedSubObject(selectRadio)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                        "))
            accountIdField = __BuildControl__control6()
            parser.AddParsedSubObject(accountIdField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                                    "))
        End Sub

        ''' <summary>
        ''' Header style for the select column. The header cell is centred above the radios.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control7(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
            ' The class name is written to the header cell exactly as given.
            __ctrl.CssClass = ".selnora-th"
        End Sub

        ''' <summary>
        ''' Builds the first account grid column. It names no data field of its own and exists only
        ''' to hold the per-row radio and AccountId field.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control3() As TemplateField
            Dim field As New TemplateField()
            ' Each row gets its own copy of the radio and the AccountId hidden field.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control4), Nothing)
            __BuildControl__control7(field.HeaderStyle)
            Return field
        End Function

        ''' <summary>
        ''' Header style for the account number column, left aligned.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control9(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = ".selnora-th"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        ''' <summary>
        ''' Cell style for account numbers, left aligned so they line up under the header.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control10(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        ''' <summary>
        ''' Builds the account number column from FullAccountNumber. BoundField encodes its text as
        ''' HTML by default, so a character such as &lt; in the data shows as itself instead of
        ''' becoming markup.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control8() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Account Number"
            field.DataField = "FullAccountNumber"
            __BuildControl__control9(field.HeaderStyle)
            __BuildControl__control10(field.ItemStyle)
            Return field
        End Function

        ''' <summary>
        ''' Header style for the account type column.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control12(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = ".selnora-th"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        ''' <summary>
        ''' Builds the account type column. Only its header is styled, so its cells keep the grid's
        ''' default alignment.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control11() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Account Type"
            field.DataField = "AccountType"
            __BuildControl__control12(field.HeaderStyle)
            Return field
        End Function

        ''' <summary>
        ''' Header style for the branch column.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control14(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = ".selnora-th"
            __ctrl.HorizontalAlign = HorizontalAlign.Left
        End Sub

        ''' <summary>
        ''' Builds the branch name column. Like Account Type, it styles only its header.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control13() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Branch Name"
            field.DataField = "BranchName"
            __BuildControl__control14(field.HeaderStyle)
            Return field
        End Function

        ''' <summary>
        ''' Builds the per-row link that asks for the row's balance. It starts visible, while the
        ''' matching Hide link built below starts hidden, so a freshly bound row offers Show only.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control17() As LinkButton
            Dim showBalance As New LinkButton()
            showBalance.TemplateControl = Me
            showBalance.ApplyStyleSheetSkin(Me)
            showBalance.ID = "uxShowBalance"
            ' The attribute accessor writes this as a plain attribute on the rendered anchor. The
            ' link posts back on click through its own postback script.
            CType(showBalance, IAttributeAccessor).SetAttribute("AutoPostBack", "true")
            showBalance.Text = "Show Balance"
            ' CommandName "Edit" makes the GridView raise RowEditing as well as RowCommand. If
            ' RowEditing has no handler, the grid throws. Show and Hide share this command name.
            showBalance.CommandName = "Edit"
            ' Clicking this button does not run the page validators, so the validation message box
            ' does not appear.
            showBalance.CausesValidation = False
            Return showBalance
        End Function

        ''' <summary>
        ''' Builds the per-row hidden field for the balance. Its value is part of the rendered page
        ''' as an input of type hidden, even though no balance text is shown in the row.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control18() As HiddenField
            Dim balanceField As New HiddenField()
            balanceField.TemplateControl = Me
            balanceField.ID = "hdBalance"
            ' As with the AccountId field, the value is set only while the grid is data-bound.
            AddHandler balanceField.DataBinding, AddressOf Me.__DataBinding__control18
            Return balanceField
        End Function

        ''' <summary>
        ''' DataBinding handler for the balance field. It runs once per row on each DataBind of the
        ''' account grid.
        ''' </summary>
        Public Sub __DataBinding__control18(ByVal sender As Object, ByVal e As EventArgs)
            Dim target As HiddenField = CType(sender, HiddenField)
            ' Holds the row's Balance as text in the current culture. The data must have a Balance
            ' column, or binding throws.
            target.Value = Convert.ToString(Me.Eval("Balance"), CultureInfo.CurrentCulture)
        End Sub

        ''' <summary>
        ''' Builds the link that hides the balance again.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control19() As LinkButton
            Dim hideBalance As New LinkButton()
            hideBalance.TemplateControl = Me
            hideBalance.ApplyStyleSheetSkin(Me)
            ' Show and Hide have the same command name and neither sets a command argument, so the
            ' ID is what tells the two links apart.
            hideBalance.ID = "uxHideBalance"
            CType(hideBalance, IAttributeAccessor).SetAttribute("AutoPostBack", "true")
            hideBalance.Text = "Hide Balance"
            hideBalance.CommandName = "Edit"
            ' Starts hidden, so each row first offers only Show Balance.
            hideBalance.Visible = False
            ' Like Show Balance, this link skips page validation when clicked.
            hideBalance.CausesValidation = False
            Return hideBalance
        End Function

        ''' <summary>
        ''' Fills one balance cell. The child order is literal, Show link, literal, balance field,
        ''' literal, Hide link, literal. Show is at index 1, the balance field at 3 and Hide at 5.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control16(ByVal __ctrl As Control)
            Dim showBalance As LinkButton
            Dim balanceField As HiddenField
            Dim hideBalance As LinkButton
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            showBalance = __BuildControl__control17()
            parser.AddParsedSubObject(showBalance)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            balanceField = __BuildControl__control18()
            parser.AddParsedSubObject(balanceField)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            hideBalance = __BuildControl__control19()
            parser.AddParsedSubObject(hideBalance)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    "))
        End Sub

        ''' <summary>
        ''' Header style for the balance column, left aligned.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control20(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.CssClass = ".selnora-th"
        End Sub

        ''' <summary>
        ''' Builds the last account grid column. Its cells hold only the two links and the hidden
        ''' balance field, with no bound text.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control15() As TemplateField
            Dim field As New TemplateField()
            ' Each row gets its own Show, hidden balance and Hide controls.
            field.ItemTemplate = New CompiledBindableTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControl__control16), Nothing)
            ' Unlike the select column, this template column has header text.
            field.HeaderText = "Balance"
            __BuildControl__control20(field.HeaderStyle)
            Return field
        End Function

        ''' <summary>
        ''' Adds the five account grid columns. Their positions are fixed: select is 0, account
        ''' number 1, account type 2, branch 3 and balance 4. A row's Cells collection uses these
        ''' same indexes.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control2(ByVal __ctrl As DataControlFieldCollection)
            Dim selectField As TemplateField = __BuildControl__control3()
            __ctrl.Add(selectField)
            Dim accountNumberField As BoundField = __BuildControl__control8()
            __ctrl.Add(accountNumberField)
            Dim accountTypeField As BoundField = __BuildControl__control11()
            __ctrl.Add(accountTypeField)
            Dim branchNameField As BoundField = __BuildControl__control13()
            __ctrl.Add(branchNameField)
            Dim balanceField As TemplateField = __BuildControl__control15()
            __ctrl.Add(balanceField)
        End Sub

        ''' <summary>
        ''' Builds the account grid. Each row shows one account with a select radio and balance
        ''' links. The row's OrgElementId key and its AccountId hidden value identify the account on
        ''' postback.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxAccoutDetailsGrid() As GridView
            Dim grid As New GridView()
            ' The base class reaches the grid through this field. The render method also reads its
            ' ClientID for the RadioCheck script.
            uxAccoutDetailsGrid = grid
            grid.TemplateControl = Me
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "uxAccoutDetailsGrid"
            ' The grid spans the full width of its container.
            grid.Width = New Unit(100.0, UnitType.Percentage)
            ' Only the five columns defined below are shown, whatever other columns the bound data
            ' has. The data must still contain each column those fields name.
            grid.AutoGenerateColumns = False
            ' Five accounts per page. For example, 12 accounts give pages of 5, 5 and 2. With
            ' AllowPaging and no data source control, PageIndexChanging must be handled, or the
            ' grid throws.
            grid.PageSize = 5
            ' One key name, so each DataKeys entry holds a single value.
            Dim keyNames(0) As String
            ' DataKeys hold OrgElementId for each row and are kept across postbacks. The bound
            ' data must have that column.
            keyNames(0) = "OrgElementId"
            ' DataKeys are indexed by row position on the current page, not in the whole list. For
            ' example, on the second page (PageIndex 1), DataKeys(0) belongs to the sixth account.
            grid.DataKeyNames = keyNames
            ' With five or fewer accounts there is only one page, and the grid shows no pager row.
            grid.AllowPaging = True
            ' This attribute is written into the grid's rendered table tag as is.
            CType(grid, IAttributeAccessor).SetAttribute("AutoPostBack", "true")
            ' Column order here is the order shown: select, account number, type, branch, balance.
            __BuildControl__control2(grid.Columns)
            Return grid
        End Function

        ''' <summary>
        ''' Builds the By Date range radio. The three range radios render one after another in the
        ''' order By Date, By Month, Last 6 Months.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlrdobydate() As RadioButton
            Dim radio As New RadioButton()
            ' Stored in rdobydate so code can read Checked after a postback.
            rdobydate = radio
            radio.TemplateControl = Me
            radio.ApplyStyleSheetSkin(Me)
            radio.ID = "rdobydate"
            radio.Text = "By Date"
            ' All three range radios share the group "Account", so the browser lets only one be
            ' checked. AutoPostBack lets the server switch rows on each change.
            radio.GroupName = "Account"
            CType(radio, IAttributeAccessor).SetAttribute("class", "radio")
            ' A change posts back at once, so the server can decide which range row to show.
            radio.AutoPostBack = True
            Return radio
        End Function

        ''' <summary>
        ''' Builds the By Month radio. It has the same group and postback settings as By Date.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlrdoMonth() As RadioButton
            Dim radio As New RadioButton()
            rdoMonth = radio
            radio.TemplateControl = Me
            radio.ApplyStyleSheetSkin(Me)
            radio.ID = "rdoMonth"
            radio.Text = "By Month"
            radio.GroupName = "Account"
            CType(radio, IAttributeAccessor).SetAttribute("class", "radio")
            radio.AutoPostBack = True
            Return radio
        End Function

        ''' <summary>
        ''' Builds the Last 6 Months radio, the third member of the Account group.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlrdoSixMonth() As RadioButton
            Dim radio As New RadioButton()
            rdoSixMonth = radio
            radio.TemplateControl = Me
            radio.ApplyStyleSheetSkin(Me)
            radio.ID = "rdoSixMonth"
            radio.Text = "Last 6 Months"
            radio.GroupName = "Account"
            CType(radio, IAttributeAccessor).SetAttribute("class", "radio")
            radio.AutoPostBack = True
            Return radio
        End Function

        ''' <summary>
        ''' Builds the caption label in the first cell of the date row.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControllbltrdatetran() As Label
            Dim captionLabel As New Label()
            lbltrdatetran = captionLabel
            captionLabel.ApplyStyleSheetSkin(Me)
            captionLabel.ID = "lbltrdatetran"
            captionLabel.Text = "Transaction Date:"
            Return captionLabel
        End Function

        ''' <summary>
        ''' Wraps the caption label in a td so that it becomes the first cell of the date row.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control22() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim captionLabel As Label
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            captionLabel = __BuildControllbltrdatetran()
            parser.AddParsedSubObject(captionLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return cell
        End Function

        ''' <summary>
        ''' Builds the Start Date label, placed just before the from-date picker.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControllblstartdate() As Label
            Dim captionLabel As New Label()
            lblstartdate = captionLabel
            captionLabel.ApplyStyleSheetSkin(Me)
            captionLabel.ID = "lblstartdate"
            captionLabel.Text = "Start Date"
            Return captionLabel
        End Function

        ''' <summary>
        ''' Second cell of the date row, holding the Start Date label.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control23() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim captionLabel As Label
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            captionLabel = __BuildControllblstartdate()
            parser.AddParsedSubObject(captionLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return cell
        End Function

        ''' <summary>
        ''' Builds the from-date picker and stores it in uxFromDate, where page code can reach it.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxFromDate() As usercontrols_tssipldatepicker_ascx
            Dim datePicker As New usercontrols_tssipldatepicker_ascx()
            uxFromDate = datePicker
            ' The date picker must be initialised as a user control for this page before it is
            ' used.
            datePicker.InitializeAsUserControl(Me.Page)
            datePicker.ID = "uxFromDate"
            Return datePicker
        End Function

        ''' <summary>
        ''' Third cell of the date row, holding the from-date picker.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control24() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim datePicker As usercontrols_tssipldatepicker_ascx
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            datePicker = __BuildControluxFromDate()
            parser.AddParsedSubObject(datePicker)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return cell
        End Function

        ''' <summary>
        ''' Builds the End Date label, placed just before the to-date picker.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControllblEnddate() As Label
            Dim captionLabel As New Label()
            lblEnddate = captionLabel
            captionLabel.ApplyStyleSheetSkin(Me)
            captionLabel.ID = "lblEnddate"
            captionLabel.Text = "End Date"
            Return captionLabel
        End Function

        ''' <summary>
        ''' Fourth cell of the date row, holding the End Date label.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control25() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim captionLabel As Label
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            captionLabel = __BuildControllblEnddate()
            parser.AddParsedSubObject(captionLabel)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return cell
        End Function

        ''' <summary>
        ''' Builds the to-date picker and stores it in uxToDate.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxToDate() As usercontrols_tssipldatepicker_ascx
            Dim datePicker As New usercontrols_tssipldatepicker_ascx()
            uxToDate = datePicker
            ' Same initialisation as the from-date picker. The ID differs so the two stay apart.
            datePicker.InitializeAsUserControl(Me.Page)
            datePicker.ID = "uxToDate"
            Return datePicker
        End Function

        ''' <summary>
        ''' Fifth and last cell of the date row, holding the to-date picker.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control26() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim datePicker As usercontrols_tssipldatepicker_ascx
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            datePicker = __BuildControluxToDate()
            parser.AddParsedSubObject(datePicker)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return cell
        End Function

        ''' <summary>
        ''' Adds the date row's five cells in display order. The fixed rows written by
        ''' __RenderContent1 also span five cells, so this count must stay in step with their
        ''' colspans.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control21(ByVal __ctrl As HtmlTableCellCollection)
            Dim captionCell As HtmlTableCell = __BuildControl__control22()
            __ctrl.Add(captionCell)
            Dim startLabelCell As HtmlTableCell = __BuildControl__control23()
            __ctrl.Add(startLabelCell)
            Dim fromDateCell As HtmlTableCell = __BuildControl__control24()
            __ctrl.Add(fromDateCell)
            Dim endLabelCell As HtmlTableCell = __BuildControl__control25()
            __ctrl.Add(endLabelCell)
            Dim toDateCell As HtmlTableCell = __BuildControl__control26()
            __ctrl.Add(toDateCell)
        End Sub

        ''' <summary>
        ''' Builds the date range row. It renders as a tr directly inside the table that
        ''' __RenderContent1 writes, so it must remain a table row.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControltrdate() As HtmlTableRow
            Dim row As New HtmlTableRow()
            ' Stored in trdate so code can show or hide the whole row at once.
            trdate = row
            row.TemplateControl = Me
            row.ID = "trdate"
            ' This row uses class bg2, while the month row uses bg1.
            CType(row, IAttributeAccessor).SetAttribute("class", "bg2")
            CType(row, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            ' The date row's cells are caption, start label, from-date picker, end label and
            ' to-date picker.
            __BuildControl__control21(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' First cell of the month row. It holds a fixed caption and no server control.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control28() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            Transaction Month:" & vbCrLf & "                        "))
            Return cell
        End Function

        ''' <summary>
        ''' Second cell of the month row, holding the Month caption.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control29() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Month" & vbCrLf & "                        "))
            Return cell
        End Function

        ''' <summary>
        ''' Placeholder item at index 0 of the month list.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control32() As ListItem
            Dim item As New ListItem()
            ' "0" marks that no month is chosen. Months use values 1 to 12, matching calendar
            ' month numbers.
            item.Value = "0"
            item.Text = "Select"
            Return item
        End Function

        ''' <summary>
        ''' Index and value agree for every month. For example, Items(1) is January with value "1",
        ''' and Items(12) is December with value "12".
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control33() As ListItem
            Dim item As New ListItem()
            item.Value = "1"
            item.Text = "January"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control34() As ListItem
            Dim item As New ListItem()
            item.Value = "2"
            item.Text = "February"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control35() As ListItem
            Dim item As New ListItem()
            item.Value = "3"
            item.Text = "March"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control36() As ListItem
            Dim item As New ListItem()
            item.Value = "4"
            item.Text = "April"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control37() As ListItem
            Dim item As New ListItem()
            item.Value = "5"
            item.Text = "May"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control38() As ListItem
            Dim item As New ListItem()
            item.Value = "6"
            item.Text = "June"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control39() As ListItem
            Dim item As New ListItem()
            item.Value = "7"
            item.Text = "July"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control40() As ListItem
            Dim item As New ListItem()
            item.Value = "8"
            item.Text = "August"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control41() As ListItem
            Dim item As New ListItem()
            item.Value = "9"
            item.Text = "September"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control42() As ListItem
            Dim item As New ListItem()
            item.Value = "10"
            item.Text = "October"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control43() As ListItem
            Dim item As New ListItem()
            item.Value = "11"
            item.Text = "November"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control44() As ListItem
            Dim item As New ListItem()
            item.Value = "12"
            ' December is the last of thirteen items, indexes 0 to 12.
            item.Text = "December"
            Return item
        End Function

        ''' <summary>
        ''' Adds the placeholder and the twelve months in calendar order. Reordering them would
        ''' break the match between item index and month value.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control31(ByVal __ctrl As ListItemCollection)
            Dim selectItem As ListItem = __BuildControl__control32()
            __ctrl.Add(selectItem)
            Dim januaryItem As ListItem = __BuildControl__control33()
            __ctrl.Add(januaryItem)
            Dim februaryItem As ListItem = __BuildControl__control34()
            __ctrl.Add(februaryItem)
            Dim marchItem As ListItem = __BuildControl__control35()
            __ctrl.Add(marchItem)
            Dim aprilItem As ListItem = __BuildControl__control36()
            __ctrl.Add(aprilItem)
            Dim mayItem As ListItem = __BuildControl__control37()
            __ctrl.Add(mayItem)
            Dim juneItem As ListItem = __BuildControl__control38()
            __ctrl.Add(juneItem)
            Dim julyItem As ListItem = __BuildControl__control39()
            __ctrl.Add(julyItem)
            Dim augustItem As ListItem = __BuildControl__control40()
            __ctrl.Add(augustItem)
            Dim septemberItem As ListItem = __BuildControl__control41()
            __ctrl.Add(septemberItem)
            Dim octoberItem As ListItem = __BuildControl__control42()
            __ctrl.Add(octoberItem)
            Dim novemberItem As ListItem = __BuildControl__control43()
            __ctrl.Add(novemberItem)
            Dim decemberItem As ListItem = __BuildControl__control44()
            __ctrl.Add(decemberItem)
        End Sub

        ''' <summary>
        ''' Builds the month list and stores it in ddlMonth.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlddlMonth() As DropDownList
            Dim monthList As New DropDownList()
            ddlMonth = monthList
            monthList.ApplyStyleSheetSkin(Me)
            monthList.ID = "ddlMonth"
            monthList.CssClass = "form-control"
            ' Items added by data binding go after "Select" instead of replacing it.
            monthList.AppendDataBoundItems = True
            ' The fixed items are added before any binding, so Select stays at index 0.
            __BuildControl__control31(monthList.Items)
            Return monthList
        End Function

        ''' <summary>
        ''' Third cell of the month row, holding the month list.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control30() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim monthList As DropDownList
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            monthList = __BuildControlddlMonth()
            parser.AddParsedSubObject(monthList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return cell
        End Function

        ''' <summary>
        ''' Fourth cell of the month row, holding the Year caption.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control45() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl("Year" & vbCrLf & "                        "))
            Return cell
        End Function

        ''' <summary>
        ''' Placeholder item for the year list.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control48() As ListItem
            Dim item As New ListItem()
            ' "0" marks that no year is chosen.
            item.Value = "0"
            item.Text = "Select"
            Return item
        End Function

        ''' <summary>
        ''' Adds only the placeholder. No years are listed here, so the year entries must come from
        ''' data binding or from code.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control47(ByVal __ctrl As ListItemCollection)
            Dim selectItem As ListItem = __BuildControl__control48()
            __ctrl.Add(selectItem)
        End Sub

        ''' <summary>
        ''' Builds the year list and stores it in ddlyear. While it holds only the placeholder,
        ''' SelectedValue is "0".
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControlddlyear() As DropDownList
            Dim yearList As New DropDownList()
            ddlyear = yearList
            yearList.ApplyStyleSheetSkin(Me)
            yearList.ID = "ddlyear"
            yearList.CssClass = "form-control"
            ' Years bound to this list are appended after "Select". Binding again without clearing
            ' the list repeats the years.
            yearList.AppendDataBoundItems = True
            __BuildControl__control47(yearList.Items)
            Return yearList
        End Function

        ''' <summary>
        ''' Fifth cell of the month row, holding the year list.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control46() As HtmlTableCell
            Dim cell As New HtmlTableCell("td")
            Dim yearList As DropDownList
            Dim parser As IParserAccessor = cell
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                            "))
            yearList = __BuildControlddlyear()
            parser.AddParsedSubObject(yearList)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            Return cell
        End Function

        ''' <summary>
        ''' Adds the month row's five cells, the same count as the date row.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control27(ByVal __ctrl As HtmlTableCellCollection)
            Dim captionCell As HtmlTableCell = __BuildControl__control28()
            __ctrl.Add(captionCell)
            Dim monthLabelCell As HtmlTableCell = __BuildControl__control29()
            __ctrl.Add(monthLabelCell)
            Dim monthCell As HtmlTableCell = __BuildControl__control30()
            __ctrl.Add(monthCell)
            Dim yearLabelCell As HtmlTableCell = __BuildControl__control45()
            __ctrl.Add(yearLabelCell)
            Dim yearCell As HtmlTableCell = __BuildControl__control46()
            __ctrl.Add(yearCell)
        End Sub

        ''' <summary>
        ''' Builds the month range row. It is stored in trmonth so code can show it in place of the
        ''' date row.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControltrmonth() As HtmlTableRow
            Dim row As New HtmlTableRow()
            trmonth = row
            row.TemplateControl = Me
            CType(row, IAttributeAccessor).SetAttribute("class", "bg1")
            CType(row, IAttributeAccessor).SetAttribute("style", "font-weight: bold;")
            row.ID = "trmonth"
            ' The month row starts hidden and is not rendered at all, so the date row is the
            ' default range view. Only a postback can switch them.
            row.Visible = False
            ' The month row's cells are caption, month label, month list, year label and year
            ' list.
            __BuildControl__control27(row.Cells)
            Return row
        End Function

        ''' <summary>
        ''' First output choice, and the default one: until the user picks another, SelectedValue is
        ''' "0".
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control50() As ListItem
            Dim item As New ListItem()
            item.Value = "0"
            item.Text = "Display On Screen"
            Return item
        End Function

        ''' <summary>
        ''' The values do not follow display order: the list runs 0, 4, 8, 5. Code must compare
        ''' SelectedValue rather than SelectedIndex. For example, the PDF item is at index 3 but has
        ''' value "5".
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control51() As ListItem
            Dim item As New ListItem()
            item.Value = "4"
            item.Text = "Save as Excel Format"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control52() As ListItem
            Dim item As New ListItem()
            item.Value = "8"
            item.Text = "Save as Excel UnFormatted"
            Return item
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control53() As ListItem
            Dim item As New ListItem()
            item.Value = "5"
            item.Text = "Save as PDF Format"
            Return item
        End Function

        ''' <summary>
        ''' Adds the four output choices in display order.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control49(ByVal __ctrl As ListItemCollection)
            Dim screenItem As ListItem = __BuildControl__control50()
            __ctrl.Add(screenItem)
            Dim excelItem As ListItem = __BuildControl__control51()
            __ctrl.Add(excelItem)
            Dim excelUnformattedItem As ListItem = __BuildControl__control52()
            __ctrl.Add(excelUnformattedItem)
            Dim pdfItem As ListItem = __BuildControl__control53()
            __ctrl.Add(pdfItem)
        End Sub

        ''' <summary>
        ''' Builds the statement output format list and stores it in uxStatementExportFormat.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxStatementExportFormat() As DropDownList
            Dim formatList As New DropDownList()
            uxStatementExportFormat = formatList
            formatList.TemplateControl = Me
            formatList.ApplyStyleSheetSkin(Me)
            formatList.ID = "uxStatementExportFormat"
            formatList.CssClass = "form-control"
            ' Changing the format posts back at once, without waiting for the Statement button.
            formatList.AutoPostBack = True
            ' The first item added becomes the selected item by default.
            __BuildControl__control49(formatList.Items)
            Return formatList
        End Function

        ''' <summary>
        ''' Builds the Statement button. CausesValidation keeps its default of True, so the page
        ''' validators run before the click is handled, and the summary alert can appear.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxStatement() As Button
            Dim statementButton As New Button()
            uxStatement = statementButton
            statementButton.TemplateControl = Me
            statementButton.ApplyStyleSheetSkin(Me)
            statementButton.ID = "uxStatement"
            statementButton.CssClass = "btn btn-default"
            statementButton.Text = "Statement"
            Return statementButton
        End Function

        ''' <summary>
        ''' Builds the Cancel button. It also keeps CausesValidation at True, so the validators run
        ''' before its click is handled, as they do for Statement.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxCancel() As Button
            Dim cancelButton As New Button()
            uxCancel = cancelButton
            cancelButton.TemplateControl = Me
            cancelButton.ApplyStyleSheetSkin(Me)
            cancelButton.ID = "uxCancel"
            cancelButton.CssClass = "btn btn-default"
            cancelButton.Text = "Cancel"
            Return cancelButton
        End Function

        ''' <summary>
        ''' Builds the print control and stores it in uxPrint.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxPrint() As usercontrols_ui_print_ascx
            Dim printControl As New usercontrols_ui_print_ascx()
            uxPrint = printControl
            ' The print control is initialised as a user control for this page before its
            ' properties are set.
            printControl.InitializeAsUserControl(Me.Page)
            printControl.ID = "uxPrint"
            ' This must equal the statement grid's ID, "uxStatementGrid". Rename both together.
            printControl.GridToPrint = "uxStatementGrid"
            ' Hidden until a statement is produced.
            printControl.Visible = False
            ' The attribute accessor writes this as a style attribute, adding padding above the
            ' control.
            CType(printControl, IAttributeAccessor).SetAttribute("style", "padding-top: 10px")
            Return printControl
        End Function

        ''' <summary>
        ''' Header class for the TXN Date column. Every statement column uses the same grid-1 header
        ''' class.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control56(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
        End Sub

        ''' <summary>
        ''' Dates sit in a fixed 70-pixel cell that does not wrap.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control57(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Width = New Unit(70.0, UnitType.Pixel)
            __ctrl.Wrap = False
        End Sub

        ''' <summary>
        ''' Builds the transaction date column. For example, day 5 of a month shows its day part as
        ''' "05".
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control55() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "TXN Date"
            ' DataField must match the column name exactly, including the space in "Tr Date".
            field.DataField = "Tr Date"
            ' HtmlEncode is off so the format string is applied to the date value itself. The
            ' result is a two-digit day, the culture's short month name and a four-digit year.
            field.HtmlEncode = False
            field.DataFormatString = "{0:dd-MMM-yyyy}"
            __BuildControl__control56(field.HeaderStyle)
            __BuildControl__control57(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control59(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control60(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
            __ctrl.Wrap = False
        End Sub

        ''' <summary>
        ''' Builds the transaction number column from "Tr No", centred and kept on one line.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control58() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Tran No."
            field.DataField = "Tr No"
            __BuildControl__control59(field.HeaderStyle)
            __BuildControl__control60(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control62(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control63(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Width = New Unit(70.0, UnitType.Pixel)
            __ctrl.Wrap = False
        End Sub

        ''' <summary>
        ''' Builds the value date column. It uses the same format, width and alignment as TXN Date.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control61() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Value Date"
            field.DataField = "Value Date"
            field.HtmlEncode = False
            field.DataFormatString = "{0:dd-MMM-yyyy}"
            __BuildControl__control62(field.HeaderStyle)
            __BuildControl__control63(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control65(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control66(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
            __ctrl.Wrap = False
        End Sub

        ''' <summary>
        ''' Builds the mode column from ModeOfTransaction, centred.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control64() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Mode"
            field.DataField = "ModeOfTransaction"
            __BuildControl__control65(field.HeaderStyle)
            __BuildControl__control66(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control68(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
        End Sub

        ''' <summary>
        ''' Description is the only statement column that wraps, within a 250-pixel width. Long
        ''' narrations therefore add height to the row instead of widening the table.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control69(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Left
            __ctrl.Wrap = True
            __ctrl.Width = New Unit(250.0, UnitType.Pixel)
        End Sub

        ''' <summary>
        ''' Builds the description column from Narration.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control67() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Description"
            field.DataField = "Narration"
            __BuildControl__control68(field.HeaderStyle)
            __BuildControl__control69(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control71(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control72(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Center
            __ctrl.Wrap = False
        End Sub

        ''' <summary>
        ''' Builds the cheque number column, centred and kept on one line.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control70() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Cheque No"
            ' Column names with spaces, like "Cheque No", must match the data exactly.
            field.DataField = "Cheque No"
            __BuildControl__control71(field.HeaderStyle)
            __BuildControl__control72(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control74(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
        End Sub

        ''' <summary>
        ''' Amount cells are right aligned and do not wrap. Every amount has exactly two decimals,
        ''' so the decimal points line up down the column.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control75(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.Wrap = False
        End Sub

        ''' <summary>
        ''' Builds the Debit column. Its data comes from the Withdrawal column, so the header text
        ''' and the source name differ.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control73() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Debit"
            field.DataField = "Withdrawal"
            ' "#0.00" always shows at least one integer digit and exactly two decimals, with no
            ' grouping. For example, 1234.5 shows as "1234.50" and 0 shows as "0.00". A null value
            ' shows as empty text.
            field.DataFormatString = "{0:#0.00}"
            __BuildControl__control74(field.HeaderStyle)
            __BuildControl__control75(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control77(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control78(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.Wrap = False
        End Sub

        ''' <summary>
        ''' Builds the Credit column from the Deposit column.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control76() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Credit"
            field.DataField = "Deposit"
            ' Same format as Debit. "Deposit" must be the exact column name.
            field.DataFormatString = "{0:#0.00}"
            __BuildControl__control77(field.HeaderStyle)
            __BuildControl__control78(field.ItemStyle)
            Return field
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control80(ByVal __ctrl As TableItemStyle)
            __ctrl.CssClass = "grid-1"
        End Sub

        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control81(ByVal __ctrl As TableItemStyle)
            __ctrl.HorizontalAlign = HorizontalAlign.Right
            __ctrl.Wrap = False
        End Sub

        ''' <summary>
        ''' Builds the closing balance column, right aligned like the amounts.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControl__control79() As BoundField
            Dim field As New BoundField()
            field.HeaderText = "Closing Balance"
            ' No format string is set, so the balance shows exactly as the data value converts to
            ' text.
            field.DataField = "Closing Balance"
            __BuildControl__control80(field.HeaderStyle)
            __BuildControl__control81(field.ItemStyle)
            Return field
        End Function

        ''' <summary>
        ''' Adds the nine statement columns. TXN Date is index 0 and Closing Balance is index 8.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControl__control54(ByVal __ctrl As DataControlFieldCollection)
            ' Transaction date comes first, followed by the other columns left to right.
            Dim txnDateField As BoundField = __BuildControl__control55()
            __ctrl.Add(txnDateField)
            Dim tranNoField As BoundField = __BuildControl__control58()
            __ctrl.Add(tranNoField)
            Dim valueDateField As BoundField = __BuildControl__control61()
            __ctrl.Add(valueDateField)
            Dim modeField As BoundField = __BuildControl__control64()
            __ctrl.Add(modeField)
            Dim descriptionField As BoundField = __BuildControl__control67()
            __ctrl.Add(descriptionField)
            Dim chequeNoField As BoundField = __BuildControl__control70()
            __ctrl.Add(chequeNoField)
            Dim debitField As BoundField = __BuildControl__control73()
            __ctrl.Add(debitField)
            Dim creditField As BoundField = __BuildControl__control76()
            __ctrl.Add(creditField)
            Dim closingBalanceField As BoundField = __BuildControl__control79()
            __ctrl.Add(closingBalanceField)
        End Sub

        ''' <summary>
        ''' Builds the statement grid and stores it in uxStatementGrid. The print control names this
        ''' grid by ID, and the grid sits inside the statement div, which starts hidden.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxStatementGrid() As GridView
            Dim grid As New GridView()
            uxStatementGrid = grid
            grid.ApplyStyleSheetSkin(Me)
            grid.ID = "uxStatementGrid"
            grid.Width = New Unit(100.0, UnitType.Percentage)
            grid.AutoGenerateColumns = False
            ' Five rows per page, as in the account grid. For example, 23 transactions give five
            ' pages, and the last page holds 3 rows.
            grid.PageSize = 5
            grid.AllowPaging = True
            ' The header colours are set here as fixed RGB values, in addition to any theme skin
            ' applied above.
            grid.HeaderStyle.BackColor = Color.FromArgb(201, 230, 250)
            ' Header text colour, also a fixed RGB value.
            grid.HeaderStyle.ForeColor = Color.FromArgb(39, 80, 148)
            ' Grid text is 14 pixels.
            grid.Font.Size = New FontUnit(New Unit(14.0, UnitType.Pixel))
            ' Each header cell gets a solid 1-pixel border in a fixed RGB colour.
            grid.HeaderStyle.BorderColor = Color.FromArgb(153, 191, 231)
            grid.HeaderStyle.BorderStyle = BorderStyle.Solid
            grid.HeaderStyle.BorderWidth = New Unit(1.0, UnitType.Pixel)
            ' Header text is centred whatever alignment the column cells use below it.
            grid.HeaderStyle.HorizontalAlign = HorizontalAlign.Center
            ' Column order here is the order shown in the statement grid.
            __BuildControl__control54(grid.Columns)
            Return grid
        End Function

        ''' <summary>
        ''' Builds the export button inside the statement div.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxExport() As Button
            Dim exportButton As New Button()
            uxExport = exportButton
            exportButton.ApplyStyleSheetSkin(Me)
            exportButton.ID = "uxExport"
            ' Starts hidden and has no caption. Code must set both before it is useful.
            exportButton.Visible = False
            exportButton.CssClass = "btn btn-default"
            Return exportButton
        End Function

        ''' <summary>
        ''' Builds the e-mail button inside the statement div. It has its caption from the start but
        ''' renders only once the div is shown.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxSendToMail() As Button
            Dim mailButton As New Button()
            uxSendToMail = mailButton
            mailButton.ApplyStyleSheetSkin(Me)
            mailButton.ID = "uxSendToMail"
            mailButton.CssClass = "btn btn-default"
            mailButton.Text = "Send e-Statement on Mail"
            Return mailButton
        End Function

        ''' <summary>
        ''' Builds the statement section: a fieldset with the grid on one table row and the export
        ''' and mail buttons on the next row.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxStatementDiv() As HtmlGenericControl
            Dim statementDiv As New HtmlGenericControl("div")
            uxStatementDiv = statementDiv
            statementDiv.TemplateControl = Me
            statementDiv.ID = "uxStatementDiv"
            ' The div starts hidden, so the grid, export and mail buttons inside it are not
            ' rendered until code makes the div visible.
            statementDiv.Visible = False
            ' The child order inside the div is literal, grid, literal, export button, literal,
            ' mail button, literal.
            Dim grid As GridView
            Dim exportButton, mailButton As Button
            Dim parser As IParserAccessor = statementDiv
            ' This fixed markup wraps the statement grid. The literals before and after the
            ' controls must keep the table tags balanced.
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "        <fieldset>" & vbCrLf & "            " & vbCrLf & "            <legend>Account Statement :</legend>" & vbCrLf & "            <table cellpadding=""0"" cellspacing=""0"" width=""100%"">" & vbCrLf & "                <tr>" & vbCrLf & "                    <td class=""grid"">" & vbCrLf & "                        "))
            grid = __BuildControluxStatementGrid()
            parser.AddParsedSubObject(grid)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "                <tr>" & vbCrLf & "                    <td>" & vbCrLf & "                        "))
            exportButton = __BuildControluxExport()
            parser.AddParsedSubObject(exportButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                        "))
            mailButton = __BuildControluxSendToMail()
            parser.AddParsedSubObject(mailButton)
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "                    </td>" & vbCrLf & "                </tr>" & vbCrLf & "            </table>" & vbCrLf & "        </fieldset>" & vbCrLf & "    "))
            Return statementDiv
        End Function

        ''' <summary>
        ''' Builds the uxClientEmailAddress hidden field, the last control in the content area.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Function __BuildControluxClientEmailAddress() As HiddenField
            Dim emailField As New HiddenField()
            uxClientEmailAddress = emailField
            emailField.TemplateControl = Me
            emailField.ID = "uxClientEmailAddress"
            ' Starts empty. The value goes back and forth with each postback.
            emailField.Value = ""
            Return emailField
        End Function

        ''' <summary>
        ''' Builds the content for the master page placeholder. Only server controls are added to
        ''' the container here. All the fixed markup between them is written by __RenderContent1.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControlContent1(ByVal __ctrl As Control)
            ' The summary is built first so that it becomes Controls(0).
            Dim summary As ValidationSummary = __BuildControlvldSummary()
            Dim statementButton, cancelButton As Button
            Dim printControl As usercontrols_ui_print_ascx
            Dim statementDiv As HtmlGenericControl
            Dim emailField As HiddenField
            Dim messageLabel As Label
            Dim accountGrid As GridView
            Dim byDateRadio, byMonthRadio, sixMonthRadio As RadioButton
            Dim dateRow, monthRow As HtmlTableRow
            Dim formatList As DropDownList
            ' Each AddParsedSubObject call below appends exactly one child. The call order
            ' therefore sets the indexes that __RenderContent1 uses.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(summary)
            messageLabel = __BuildControluxMessageInfo()
            parser.AddParsedSubObject(messageLabel)
            accountGrid = __BuildControluxAccoutDetailsGrid()
            parser.AddParsedSubObject(accountGrid)
            byDateRadio = __BuildControlrdobydate()
            parser.AddParsedSubObject(byDateRadio)
            byMonthRadio = __BuildControlrdoMonth()
            parser.AddParsedSubObject(byMonthRadio)
            sixMonthRadio = __BuildControlrdoSixMonth()
            parser.AddParsedSubObject(sixMonthRadio)
            dateRow = __BuildControltrdate()
            parser.AddParsedSubObject(dateRow)
            monthRow = __BuildControltrmonth()
            parser.AddParsedSubObject(monthRow)
            formatList = __BuildControluxStatementExportFormat()
            parser.AddParsedSubObject(formatList)
            statementButton = __BuildControluxStatement()
            parser.AddParsedSubObject(statementButton)
            cancelButton = __BuildControluxCancel()
            parser.AddParsedSubObject(cancelButton)
            printControl = __BuildControluxPrint()
            parser.AddParsedSubObject(printControl)
            statementDiv = __BuildControluxStatementDiv()
            parser.AddParsedSubObject(statementDiv)
            emailField = __BuildControluxClientEmailAddress()
            ' The e-mail field is the fourteenth and last child, Controls(13).
            parser.AddParsedSubObject(emailField)
            ' The content container is drawn by __RenderContent1, which mixes the fixed markup
            ' with the controls by index.
            __ctrl.SetRenderMethodDelegate(New RenderMethod(AddressOf __RenderContent1))
        End Sub

        ''' <summary>
        ''' Renders the content area in a fixed order. Controls(0) to Controls(13) are the fourteen
        ''' controls added in __BuildControlContent1, in that order: summary, message label, account
        ''' grid, the three range radios, date row, month row, format list, Statement, Cancel, print
        ''' control, statement div and e-mail field. Only these fourteen are added to the container,
        ''' so the indexes run without gaps. Adding, removing or reordering a control there shifts
        ''' every later index here.
        ''' </summary>
        Private Sub __RenderContent1(ByVal __w As HtmlTextWriter, ByVal parameterContainer As Control)
            ' Writes the content in one fixed sequence. The fourteen children are written by
            ' index, between literal markup and the two string resource chunks.
            __w.Write(vbCrLf & "    ")
            ' Controls(0), the validation summary.
            parameterContainer.Controls(0).RenderControl(__w)
            __w.Write(vbCrLf & "    ")
            ' Controls(1), the message label.
            parameterContainer.Controls(1).RenderControl(__w)
            ' This literal ends inside an open JavaScript string, just after getElementById(". The
            ' next write must therefore be the bare client id and nothing else.
            __w.Write(vbCrLf & vbCrLf & "    <script type=""text/javascript"">" & vbCrLf & "        function RadioCheck(rb) {" & vbCrLf & "            var gv = document.getElementById(""")
            ' RadioCheck receives the account grid's ClientID at render time. The script therefore
            ' follows the grid's real client id instead of a hard-coded one.
            __w.Write(uxAccoutDetailsGrid.ClientID)
            ' Writes bytes 0 to 652 of the shared string resource that was read once in New. The
            ' second chunk below starts at 653, so the two chunks are contiguous. The offsets must
            ' stay in step with that resource.
            Me.WriteUTF8ResourceString(__w, 0, 653, True)
            ' Controls(2), the account grid, is written between the two resource chunks.
            parameterContainer.Controls(2).RenderControl(__w)
            ' The second chunk is 675 bytes long, covering offsets 653 to 1327, since 653 + 675 =
            ' 1328. Moving either chunk means changing both its offset and its length.
            Me.WriteUTF8ResourceString(__w, 653, 675, True)
            ' Controls(3), the By Date radio.
            parameterContainer.Controls(3).RenderControl(__w)
            __w.Write(vbCrLf & "                                </div>" & vbCrLf & "                                <div class=""col-xs-3"">" & vbCrLf & "                                      ")
            ' Controls(4), the By Month radio, inside its own col-xs-3 div.
            parameterContainer.Controls(4).RenderControl(__w)
            __w.Write(vbCrLf & "                                </div>" & vbCrLf & "                                  <div class=""col-xs-3"">" & vbCrLf & "                                      ")
            ' Controls(5), the Last 6 Months radio, inside the next col-xs-3 div.
            parameterContainer.Controls(5).RenderControl(__w)
            ' Closes the radio cell and its row, so the range rows that follow each start a fresh
            ' tr.
            __w.Write(vbCrLf & "                                </div>" & vbCrLf & vbCrLf & "                            </div>" & vbCrLf & "                        </td>" & vbCrLf & "                        " & vbCrLf & "                    </tr>" & vbCrLf & vbCrLf & "                    ")
            ' Controls(6), the date row, rendered as a tr inside the open table.
            parameterContainer.Controls(6).RenderControl(__w)
            __w.Write(vbCrLf & vbCrLf & "                    ")
            ' Controls(7), the month row. While its Visible is False, RenderControl writes nothing
            ' for it.
            parameterContainer.Controls(7).RenderControl(__w)
            ' The format row has one caption cell plus one cell spanning four columns, 1 + 4 = 5.
            ' That matches the five cells of the date and month rows.
            __w.Write(vbCrLf & vbCrLf & "                    <tr class=""bg2"" style=""font-weight: bold;"">" & vbCrLf & "                        <td>" & vbCrLf & "                            Format for Statement" & vbCrLf & "                        </td>" & vbCrLf & "                        <td colspan=""4"">" & vbCrLf & "                            ")
            ' Controls(8), the format list.
            parameterContainer.Controls(8).RenderControl(__w)
            ' The button row starts with an empty cell spanning four columns, so both buttons sit
            ' in the fifth column.
            __w.Write(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & vbCrLf & "                    <tr>  " & vbCrLf & "                             " & vbCrLf & "                        <td colspan=""4""></td>" & vbCrLf & "                       " & vbCrLf & "                        <td>" & vbCrLf & "                            ")
            ' Controls(9), the Statement button.
            parameterContainer.Controls(9).RenderControl(__w)
            __w.Write(vbCrLf & "                            ")
            ' Controls(10), the Cancel button, in the same cell as Statement.
            parameterContainer.Controls(10).RenderControl(__w)
            ' Closes the options table and opens the ButtonDiv block.
            __w.Write(vbCrLf & "                        </td>" & vbCrLf & "                    </tr>" & vbCrLf & "                </table>" & vbCrLf & "                <div id=""ButtonDiv"">" & vbCrLf & "                    ")
            ' Controls(11), the print control, which renders nothing while it is hidden.
            parameterContainer.Controls(11).RenderControl(__w)
            ' Closes ButtonDiv and the enclosing fieldset and divs before the statement section.
            __w.Write(vbCrLf & "                </div>" & vbCrLf & "            </div>" & vbCrLf & "        </fieldset>       " & vbCrLf & "    </div>" & vbCrLf & "    ")
            ' Controls(12), the statement div, written after the options fieldset.
            parameterContainer.Controls(12).RenderControl(__w)
            __w.Write(vbCrLf & "    ")
            ' Controls(13), the e-mail hidden field.
            parameterContainer.Controls(13).RenderControl(__w)
            __w.Write(vbCrLf)
        End Sub

        ''' <summary>
        ''' Sets the page-level settings and registers the content template. FrameworkInitialize
        ''' calls it on every request.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As accountstatement_aspx)
            ' The master page and theme are set here, during initialisation. This is early enough
            ' for ASP.NET to accept them before PreInit ends.
            __ctrl.MasterPageFile = "~/HelpDesk.master"
            ' The browser title for this page.
            __ctrl.Title = "Account Statement"
            ' The theme name must match a folder under App_Themes, or the request fails when the
            ' theme is applied.
            __ctrl.Theme = "bank_theme1"
            ' Culture is set before the content controls are built. Date and number formats in the
            ' grids follow it, for example the MMM month abbreviation and the decimal separator.
            InitializeCulture()
            ' "CPH_HelpDesk" must match a ContentPlaceHolder ID in HelpDesk.master, or the content
            ' cannot be placed.
            AddContentTemplate("CPH_HelpDesk", New CompiledTemplateBuilder(New BuildTemplateMethod(AddressOf __BuildControlContent1)))
            ' The page itself holds only a line break. Everything visible comes through the master
            ' page and the content template.
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(New LiteralControl(vbCrLf))
        End Sub

        ''' <summary>
        ''' Runs once per request, before the page events. The base initialisation comes first, then
        ''' the resource pointer, then the control tree. The dependency list filled by the
        ''' constructor is registered after the tree is built.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            ' The string resource pointer must be set before rendering, because __RenderContent1
            ' reads from it by offset.
            Me.SetStringResourcePointer(__stringResource, 0)
            ' Sets the master page, theme and culture, and registers the content template, for
            ' this request.
            __BuildControlTree(Me)
            ' The constructor has already run for this instance, so the shared dependency list is
            ' filled by now.
            AddWrappedFileDependencies(__fileDependencies)
            ' Request validation is switched on, so reading Form, QueryString or Cookies throws
            ' HttpRequestValidationException when a value looks like markup.
            Request.ValidateInput()
        End Sub

        <DebuggerNonUserCode()> _
        Public Overrides Function GetTypeHashCode() As Integer
            ' This value identifies the page type when view state is checked. Changing it makes
            ' view state already posted by open pages fail to match.
            Return 1658483322
        End Function

        ''' <summary>
        ''' The base ProcessRequest runs the page life cycle for this request, including
        ''' initialisation, events and rendering.
        ''' </summary>
        <DebuggerNonUserCode()> _
        Public Overrides Sub ProcessRequest(ByVal context As System.Web.HttpContext)
            MyBase.ProcessRequest(context)
        End Sub
    End Class
End Namespace
