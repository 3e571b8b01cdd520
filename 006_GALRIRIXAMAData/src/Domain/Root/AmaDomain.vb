Namespace Global.AMA.Domain

    ''' <summary>The signed-in user.</summary>
    Public Class User
        Public Property Id As Guid
        Public Property Login As String
        Public Property FullName As String
    End Class

    ''' <summary>The planned state of a plan action of a procedure.</summary>
    Public Class ActionStatus
        Public Property ActionID As Guid
        Public Property ManProcID As Guid
        Public Property PlannedDate As Date
        Public Property IsDone As Boolean
    End Class

    ''' <summary>Sort column of the user-action log list.</summary>
    Public Enum UserActionLogSortBy
        None = 0
        ActionDate
        ProcedureName
        AuthorUsername
        ActEvent
        Description
        Subsection
    End Enum

    ''' <summary>Filter and order of the user-action log list.</summary>
    Public Class UserActionLogFilter
        Public Property DateBegin As Date?
        Public Property DateFinish As Date?
        Public Property ActEvent As String
        Public Property AuthorUsername As String
        Public Property ProcedureName As String
        Public Property NameSection As String
        Public Property SortBy As UserActionLogSortBy
        Public Property IsSortAscending As Boolean = True
    End Class

    ''' <summary>Which rows the account summary shows.</summary>
    Public Class AccountSummarySettings
        Public Property ShowFirst50Rows As Boolean
        Public Property DateBegin As Date?
        Public Property DateEnd As Date?
        Public Property ShowIncomes As Boolean = True
        Public Property ShowOutcomes As Boolean = True
        Public Property ShowUnacceptedOutcomes As Boolean = True
        Public Property ShowForAllTime As Boolean = True
    End Class

    ''' <summary>
    ''' Kind of an account transaction (transaction_type). The opening balance is the account's
    ''' own row (5), which shows the account's notes.
    ''' </summary>
    Public Enum AccountTransactionType
        Income = 1
        Outcome = 2
        Transfer = 3
        OpeningBalance = 5
    End Enum

    ''' <summary>A failure of the data-access layer.</summary>
    Public Class DataAccessException
        Inherits Exception
        Public Sub New(message As String)
            MyBase.New(message)
        End Sub
        Public Sub New(message As String, inner As Exception)
            MyBase.New(message, inner)
        End Sub
    End Class

End Namespace
