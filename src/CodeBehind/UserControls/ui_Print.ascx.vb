''' <summary>
''' A Print button that prints one grid of the page alone.
''' </summary>
Public Class UserControls_ui_Print
    Inherits System.Web.UI.UserControl

    Protected uxPrintButton As HtmlInputButton

    ''' <summary>The ID of the grid to print, found beside this control when it renders.</summary>
    Public Property GridToPrint() As String

    Protected Overrides Sub Render(ByVal writer As HtmlTextWriter)
        Dim grid As Control = NamingContainer.FindControl(GridToPrint)
        uxPrintButton.Attributes("onclick") = "var w = window.open(''); w.document.write(document.getElementById('" &
            grid.ClientID & "').outerHTML); w.document.close(); w.print(); w.close();"
        MyBase.Render(writer)
    End Sub
End Class
