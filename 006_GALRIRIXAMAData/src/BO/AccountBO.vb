' Data-layer access to a procedure's accounts, the income and outcome categories, and the account
' transactions. Each method builds the matching DAO on a connection and binds its parameters. It
' then fills a typed AccountDS, sends rows through the adapter, or reads or executes a command
' directly. Any failure is rethrown as a BOException with a Russian message. Methods that take a
' transaction attach it to their commands, so their reads and deletes join the caller's unit of
' work.
Namespace BO

    ''' <summary>The bank and cash accounts of a procedure.</summary>
    Public Class AccountBO

        ''' <summary>The accounts of the procedure, by name.</summary>
        Public Shared Function GetAll(ByVal manprocId As Guid, Optional ByVal conn As IDbConnection = Nothing, Optional ByVal tr As IDbTransaction = Nothing) As AccountDS
            Try
                ' An explicit conn wins, then the transaction's connection, then the shared
                ' DB.g_Connection.
                Dim dao As New DAO.AccountDAO(If(conn, If(tr IsNot Nothing, tr.Connection, DB.g_Connection)))
                Dim ds As New AccountDS
                dao.oleDBDA.SelectCommand = dao.SelectAllCommand
                dao.oleDBDA.SelectCommand.Transaction = tr
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocId))
                ' A procedure without accounts leaves the table empty rather than raising an
                ' error.
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка счетов", ex)
            End Try
        End Function

    End Class

    ''' <summary>Categories of incomes ("I") and outcomes of the accounts.</summary>
    Public Class AccountCategoryBO

        ''' <summary>
        ''' Returns the categories whose category_type equals the given code, read through the
        ''' shared connection with no transaction.
        ''' </summary>
        Public Shared Function GetByType(ByVal categoryType As String) As AccountDS
            Try
                Dim dao As New DAO.AccountCategoryDAO(DB.g_Connection)
                Dim ds As New AccountDS
                dao.oleDBDA.SelectCommand = dao.SelectByTypeCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@category_type", DBCommon.DBValue(categoryType))
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении категорий", ex)
            End Try
        End Function

        ''' <summary>Adds a category and gives its id.</summary>
        Public Shared Function Create(ByVal categoryName As String, ByVal categoryType As String) As Guid
            Try
                Dim dao As New DAO.AccountCategoryDAO(DB.g_Connection)
                Dim ds As New AccountDS
                ' The id is generated here rather than by the database, so the same value can be
                ' returned once the row is saved.
                Dim row = ds.AccountCategory.NewAccountCategoryRow()
                row.category_id = Guid.NewGuid()
                row.category_name = categoryName
                row.category_type = categoryType
                ds.AccountCategory.AddAccountCategoryRow(row)
                ' The adapter sends the single added row through its insert command, outside any
                ' transaction.
                DbCommandExtension.Update(dao.oleDBDA, ds.AccountCategory)
                Return row.category_id
            Catch ex As Exception
                Throw New BOException("Ошибка при создании категории", ex)
            End Try
        End Function

    End Class

    ''' <summary>A payment with an EFRSB message number and the debtor it was booked for.</summary>
    Public Class FedresursMsgNumberAccountTransactionInfo
        Public Property FedresursMessageNum As Long
        Public Property DebtorName As String
    End Class

    ''' <summary>Incomes, outcomes and transfers of the accounts.</summary>
    Public Class AccountTransactionBO

        Public Shared Function GetById(ByVal transactionId As Guid, ByVal tr As IDbTransaction) As AccountDS
            Try
                ' With tr Nothing the shared connection is used and the select runs with no
                ' transaction.
                Dim dao As New DAO.AccountTransactionDAO(If(tr IsNot Nothing, tr.Connection, DB.g_Connection))
                Dim ds As New AccountDS
                dao.oleDBDA.SelectCommand = dao.SelectCommand
                dao.oleDBDA.SelectCommand.Transaction = tr
                dao.oleDBDA.SelectCommand.AddWithValue("@transaction_id", DBCommon.DBValue(transactionId))
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении операции по счёту", ex)
            End Try
        End Function

        Public Shared Sub Delete(ByVal transactionIds As Guid(), ByVal tr As IDbTransaction)
            Try
                Dim dao As New DAO.AccountTransactionDAO(If(tr IsNot Nothing, tr.Connection, DB.g_Connection))
                ' Each id gets its own command built from the DAO's delete text, so parameters
                ' never accumulate. An empty array deletes nothing. A failure partway leaves the
                ' earlier deletes to the caller's transaction.
                For Each id In transactionIds
                    Using cmd = dao.conn.CreateCommand()
                        cmd.Transaction = tr
                        cmd.CommandText = dao.DeleteCommand.CommandText
                        cmd.AddWithValue("@transaction_id", DBCommon.DBValue(id))
                        cmd.ExecuteNonQuery()
                    End Using
                Next
            Catch ex As Exception
                Throw New BOException("Ошибка при удалении операций по счёту", ex)
            End Try
        End Sub

        ''' <summary>
        ''' The outcomes the claim histories of the procedure point at, with their "outcome
        ''' confirmed" flag.
        ''' </summary>
        Public Shared Function GetIdsAndOutcomeIsConfirmedByManprocIdAndHistories(ByVal manprocId As Guid) As Dictionary(Of Guid, Boolean)
            Try
                Dim result As New Dictionary(Of Guid, Boolean)
                Dim dao As New DAO.AccountTransactionDAO(DB.g_Connection)
                ' The DAO builds the command for the procedure and is given the exact column list
                ' it should select.
                Using cmd = dao.GetAccountTransactionsByManprocIdAndClaimHistoriesCommand(manprocId, "T.transaction_id, T.outcome_is_confirmed")
                    Using reader = cmd.ExecuteReader()
                        While reader.Read()
                            ' Indexer assignment rather than Add, so an id returned more than once
                            ' keeps its last flag instead of throwing; a NULL flag counts as not
                            ' confirmed.
                            result(reader.GetGuid(0)) = Not reader.IsDBNull(1) AndAlso Convert.ToBoolean(reader.GetValue(1))
                        End While
                    End Using
                End Using
                Return result
            Catch ex As Exception
                Throw New BOException("Ошибка при получении операций по счёту", ex)
            End Try
        End Function

        ''' <summary>Every payment booked from an EFRSB message, with the message number and the debtor.</summary>
        Public Shared Function GetAccountTransactionsWithFedresursNumberAndDebtors(ByVal tr As IDbTransaction) As List(Of FedresursMsgNumberAccountTransactionInfo)
            Try
                Dim result As New List(Of FedresursMsgNumberAccountTransactionInfo)
                Dim dao As New DAO.AccountTransactionDAO(If(tr IsNot Nothing, tr.Connection, DB.g_Connection))
                ' The DAO's own command object is used directly and has the transaction set on it
                ' before executing.
                Dim cmd = dao.selectAccountTransactionsFedresursNumberAndDebtors
                cmd.Transaction = tr
                Using reader = cmd.ExecuteReader()
                    While reader.Read()
                        ' Convert.ToInt64 accepts any integer or numeric column type for the
                        ' message number; a NULL debtor name becomes an empty string.
                        result.Add(New FedresursMsgNumberAccountTransactionInfo With {
                            .FedresursMessageNum = Convert.ToInt64(reader.GetValue(0)),
                            .DebtorName = If(reader.IsDBNull(1), String.Empty, reader.GetString(1))})
                    End While
                End Using
                Return result
            Catch ex As Exception
                Throw New BOException("Ошибка при получении операций по сообщениям ЕФРСБ", ex)
            End Try
        End Function

    End Class

End Namespace
