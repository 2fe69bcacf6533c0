Imports System.Web.UI
Imports System.Web.UI.HtmlControls
Imports System.Web.UI.WebControls

Namespace ASP
    ''' <summary>
    ''' Builds the master's control tree in code: the doctype and html text, the head, then form1
    ''' holding CPH_HelpDesk, into which the content page's template is instantiated.
    ''' </summary>
    <System.Runtime.CompilerServices.CompilerGlobalScope()> _
    Public Class helpdesk_master
        Inherits Global.HelpDesk

        ''' <summary>
        ''' The content page's template for CPH_HelpDesk; it stays Nothing when the page supplies
        ''' none, and the placeholder is then left empty.
        ''' </summary>
        Private __Template_CPH_HelpDesk As ITemplate

        <DebuggerNonUserCode()> _
        Public Sub New()
            Me.AppRelativeVirtualPath = "~/HelpDesk.master"
            ' Content pages name their placeholder in any case; the list holds it in lower case.
            Me.ContentPlaceHolders.Add("cph_helpdesk")
        End Sub

        <DebuggerNonUserCode()> _
        Private Function __BuildControlHead1() As HtmlHead
            ' The header takes the page's title and the theme's stylesheet links.
            Dim head As New HtmlHead("head")
            head.ID = "Head1"
            Return head
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlCPH_HelpDesk() As ContentPlaceHolder
            Dim placeHolder As New ContentPlaceHolder()
            ' Setting the field first lets the code-behind's CPH_HelpDesk reach the placeholder.
            CPH_HelpDesk = placeHolder
            placeHolder.ID = "CPH_HelpDesk"
            ' The content page's template for "CPH_HelpDesk" fills the placeholder.
            If Me.ContentTemplates IsNot Nothing Then
                ' ContentTemplates is keyed by the placeholder ID that the content page gave.
                __Template_CPH_HelpDesk = CType(Me.ContentTemplates("CPH_HelpDesk"), ITemplate)
            End If
            If __Template_CPH_HelpDesk IsNot Nothing Then
                __Template_CPH_HelpDesk.InstantiateIn(placeHolder)
            End If
            Return placeHolder
        End Function

        <DebuggerNonUserCode()> _
        Private Function __BuildControlform1() As HtmlForm
            Dim form As New HtmlForm()
            form.ID = "form1"
            ' Added through IParserAccessor, the placeholder becomes form1's child, so the
            ' content's controls sit inside the server form.
            Dim parser As IParserAccessor = form
            parser.AddParsedSubObject(__BuildControlCPH_HelpDesk())
            Return form
        End Function

        <DebuggerNonUserCode()> _
        Private Sub __BuildControlTree(ByVal __ctrl As helpdesk_master)
            Dim parser As IParserAccessor = __ctrl
            ' Children render in the order they are added here, so the literals and controls wrap
            ' the page as doctype, html, head, body, form.
            parser.AddParsedSubObject(New LiteralControl("<!DOCTYPE html>" & vbCrLf & "<html>" & vbCrLf))
            parser.AddParsedSubObject(__BuildControlHead1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "<body>" & vbCrLf))
            parser.AddParsedSubObject(__BuildControlform1())
            parser.AddParsedSubObject(New LiteralControl(vbCrLf & "</body>" & vbCrLf & "</html>" & vbCrLf))
        End Sub

        <DebuggerNonUserCode()> _
        Protected Overrides Sub FrameworkInitialize()
            ' The tree is built after the base setup and before Init, so the controls exist when
            ' later events and view state need them.
            MyBase.FrameworkInitialize()
            __BuildControlTree(Me)
        End Sub
    End Class
End Namespace
