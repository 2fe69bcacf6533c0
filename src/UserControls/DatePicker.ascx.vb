Imports System.Web.UI
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Builds the date picker's one child, the txtDate box that the base class's SelectedDate
    ''' reads.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class usercontrols_tssipldatepicker_ascx
        Inherits Global.UserControls_DatePicker

        <DebuggerNonUserCode()> _
        Private Function __BuildControltxtDate() As TextBox
            Dim dateBox As New TextBox()
            ' The field is set so that SelectedDate reads this box.
            txtDate = dateBox
            dateBox.TemplateControl = Me
            dateBox.ID = "txtDate"
            dateBox.CssClass = "form-control"
            ' The placeholder shows the day-first form in which the en-GB page parses the date.
            CType(dateBox, IAttributeAccessor).SetAttribute("placeholder", "dd/mm/yyyy")
            Return dateBox
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_tssipldatepicker_ascx)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(__BuildControltxtDate())
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
