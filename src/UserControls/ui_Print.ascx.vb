Imports System.Web.UI
Imports System.Web.UI.HtmlControls

Namespace ASP
    ''' <summary>
    ''' Builds the print control's one child, the button whose onclick the base class's Render fills
    ''' in.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class usercontrols_ui_print_ascx
        Inherits Global.UserControls_ui_Print

        <DebuggerNonUserCode()> _
        Private Function __BuildControluxPrintButton() As HtmlInputButton
            ' An input of type "button" does not submit the form, so a click runs only the print
            ' script.
            Dim printButton As New HtmlInputButton("button")
            ' Render sets the button's onclick through this field before the button is written.
            uxPrintButton = printButton
            printButton.ID = "uxPrintButton"
            printButton.Value = "Print"
            CType(printButton, IAttributeAccessor).SetAttribute("class", "btn btn-default")
            Return printButton
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As usercontrols_ui_print_ascx)
            Dim parser As IParserAccessor = __ctrl
            parser.AddParsedSubObject(__BuildControluxPrintButton())
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
