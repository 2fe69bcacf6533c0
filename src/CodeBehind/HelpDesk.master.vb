''' <summary>
''' The help desk's master page: a header, a server form and the content placeholder CPH_HelpDesk.
''' </summary>
Public Class HelpDesk
    Inherits System.Web.UI.MasterPage

    Protected CPH_HelpDesk As ContentPlaceHolder
End Class
