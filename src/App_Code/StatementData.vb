''' <summary>
''' The help desk's clients, their accounts and the accounts' transactions, read from the database
''' that the HelpDesk connection string in Web.config names.
''' </summary>
Public Class StatementData

    ''' <summary>The client's row (ClientId, EmailAddress); none for an unknown client.</summary>
    Public Shared Function GetClient(ByVal clientId As String) As DataTable
        Return Query("SELECT ClientId, EmailAddress FROM Clients WHERE ClientId = @p0", clientId)
    End Function

    ''' <summary>The client's accounts, each with its balance from its transactions.</summary>
    Public Shared Function GetAccounts(ByVal clientId As String) As DataTable
        Return Query("SELECT a.OrgElementId, a.AccountId, a.FullAccountNumber, a.AccountType, a.BranchName," &
            " COALESCE(SUM(COALESCE(t.Deposit, 0) - COALESCE(t.Withdrawal, 0)), 0) AS Balance" &
            " FROM Accounts a LEFT JOIN Transactions t ON t.AccountId = a.AccountId" &
            " WHERE a.ClientId = @p0 GROUP BY a.AccountId ORDER BY a.AccountId", clientId)
    End Function

    ''' <summary>The years in which the client's accounts have transactions, latest first.</summary>
    Public Shared Function GetStatementYears(ByVal clientId As String) As DataTable
        Return Query("SELECT DISTINCT YEAR(t.TrDate) AS StatementYear FROM Transactions t" &
            " JOIN Accounts a ON a.AccountId = t.AccountId WHERE a.ClientId = @p0 ORDER BY StatementYear DESC", clientId)
    End Function

    ''' <summary>
    ''' The account's transactions from one date to another, both included, each with the account's
    ''' balance after it.
    ''' </summary>
    Public Shared Function GetStatement(ByVal accountId As Object, ByVal fromDate As Object, ByVal toDate As Object) As DataTable
        Return Query("SELECT TrDate AS `Tr Date`, TrNo AS `Tr No`, ValueDate AS `Value Date`, ModeOfTransaction," &
            " Narration, ChequeNo AS `Cheque No`, Withdrawal, Deposit, `Closing Balance` FROM (SELECT t.*," &
            " SUM(COALESCE(Deposit, 0) - COALESCE(Withdrawal, 0)) OVER (ORDER BY TrDate, TrNo) AS `Closing Balance`" &
            " FROM Transactions t WHERE AccountId = @p0) s WHERE TrDate BETWEEN @p1 AND @p2 ORDER BY TrDate, TrNo",
            accountId, fromDate, toDate)
    End Function

    Private Shared Function Query(ByVal sql As String, ByVal ParamArray values() As Object) As DataTable
        Dim table As New DataTable()
        Using connection As New MySqlConnection(ConfigurationManager.ConnectionStrings("HelpDesk").ConnectionString)
            Using command As New MySqlCommand(sql, connection)
                For i As Integer = 0 To values.Length - 1
                    command.Parameters.AddWithValue("@p" & i, values(i))
                Next
                connection.Open()
                Using reader As MySqlDataReader = command.ExecuteReader()
                    table.Load(reader)
                End Using
            End Using
        End Using
        Return table
    End Function
End Class
