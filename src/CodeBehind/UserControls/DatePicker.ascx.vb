''' <summary>
''' A date box. The page reads the date typed in it, in the page's culture.
''' </summary>
Public Class UserControls_DatePicker
    Inherits System.Web.UI.UserControl

    Protected txtDate As TextBox

    ''' <summary>The date in the box, or Nothing when the box holds no date.</summary>
    Public ReadOnly Property SelectedDate() As Date?
        Get
            Dim value As Date
            If Date.TryParse(txtDate.Text, value) Then Return value
            Return Nothing
        End Get
    End Property
End Class
