' Business-logic layer for balance-sheet and report rows of a financial analysis, held in the
' typed dataset FInanalizDataNbDS. Each database method builds a FinanalizDataDAO on the shared
' g_Connection, fills a fresh dataset from one of its select commands, or sends dataset changes
' through its OleDb adapter inside a ReadCommitted transaction. Any failure comes back as a
' BOException wrapping the original error. CopyRows and InterpolateRowData change rows of an
' already loaded dataset in memory only. MoveAll chains GetList and NewFinanalizRow to insert
' copies of one analysis's rows under another analysis id.
Imports GALRIRIX.AMA.Data.DAO.FA
Imports GALRIRIX.AMA.Data.BO
Imports System.Data.OleDb
Imports GALRIRIX.AMA.Settings

Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Utils

Namespace BO.FA
    Public Class FinanalizDataBO

        ''' <summary>
        ''' Shared by all calls; only GetById writes to it, logging a warning each time it runs.
        ''' </summary>
        Private Shared _opLog As log4net.ILog = OptimizationLog.Log

#Region "Create & NewRow"

        ''' <summary>
        ''' The row is created detached with a fresh data_id; the caller must still add it to the
        ''' table, as MoveAll does, before Create or Update will see it.
        ''' </summary>
        Public Shared Function NewFinanalizRow(ByVal ds As FInanalizDataNbDS) As FInanalizDataNbDS.FinanalizDataNbRow

            Dim row As FInanalizDataNbDS.FinanalizDataNbRow
            row = ds.FinanalizDataNb.NewFinanalizDataNbRow
            row.data_id = Guid.NewGuid

            Return row

        End Function

        ''' <summary>
        ''' With a caller-supplied transaction the caller owns commit and rollback; without one the
        ''' method opens, commits and on failure rolls back its own. Only rows in the Added state
        ''' are sent, so modified or deleted rows in ds are ignored here.
        ''' </summary>
        Public Shared Sub Create(ds As FInanalizDataNbDS, Optional ByVal tr As IDbTransaction = Nothing)

            Dim dao As New FinanalizDataDAO(g_Connection)

            Try
                If tr Is Nothing Then
                    dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Else
                    dao.trans = tr
                End If
                ' Only the insert command is enlisted because only added rows reach the adapter.
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                ' GetChanges returns Nothing when there are no added rows, which the next line
                ' guards against. The adapter accepts changes on this copy, not on the rows of ds.
                Dim changes = ds.FinanalizDataNb.GetChanges(DataRowState.Added)
                If changes IsNot Nothing Then dao.oleDBDA.Update(changes)
                If tr Is Nothing Then
                    dao.trans.Commit()
                End If
            Catch ex As Exception
                ' A caller's transaction is left untouched so that the caller can decide whether
                ' to roll back its wider unit of work.
                If tr Is Nothing Then
                    If dao.trans IsNot Nothing Then
                        dao.trans.Rollback()
                    End If
                End If
                Throw New BOException("Ошибка при создании новой записи баланса и отчета.", ex)
            End Try

        End Sub

#End Region

#Region "Update"

        ''' <summary>
        ''' Inserts, updates and deletes anywhere in the dataset are sent together, so all three
        ''' adapter commands must carry the transaction before the adapter runs them.
        ''' </summary>
        Public Shared Sub Update(ByVal ds As FInanalizDataNbDS)

            Dim dao As FinanalizDataDAO = Nothing
            Try
                dao = New FinanalizDataDAO(g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                dao.oleDBDA.DeleteCommand.Transaction = dao.trans

                Dim changes = ds.GetChanges
                If changes IsNot Nothing Then dao.oleDBDA.Update(changes)

                dao.trans.Commit()
            Catch ex As Exception
                If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении записи баланса и отчета.", ex)
            End Try

        End Sub

        ''' <summary>
        ''' The whole dataset is passed to the adapter rather than a GetChanges copy, so ds itself
        ''' has its changes accepted, and the number of affected rows is returned.
        ''' </summary>
        Public Shared Function UpdateAll(ByVal ds As FInanalizDataNbDS) As Integer

            Dim dao As FinanalizDataDAO = Nothing
            Try
                dao = New FinanalizDataDAO(g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.oleDBDA.UpdateCommand.Transaction = dao.trans
                dao.oleDBDA.InsertCommand.Transaction = dao.trans
                dao.oleDBDA.DeleteCommand.Transaction = dao.trans

                Dim count = dao.oleDBDA.Update(ds)

                dao.trans.Commit()
                Return count
            Catch ex As Exception
                dao.trans.Rollback()
                Throw New BOException("Ошибка при обновлении записи баланса и отчета.", ex)
            End Try

        End Function

#End Region

#Region "Select"

        Public Shared Function GetList(ByVal FinanalizID As Guid) As FInanalizDataNbDS
            Try
                Dim dao As New FinanalizDataDAO(g_Connection)
                Dim ds As New FInanalizDataNbDS
                dao.oleDBDA.SelectCommand = dao.SelectAllCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@finanaliz_id", DBCommon.DBValue(FinanalizID))

                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка записей баланса и отчета.", ex)
            End Try
        End Function

        Public Shared Function GetById(DataID As Guid) As FInanalizDataNbDS
            _opLog.WarnFormat("{0} GetById", GetType(FinanalizDataBO).Name)
            Try
                Dim dao As New FinanalizDataDAO(g_Connection)
                Dim ds As New FInanalizDataNbDS
                dao.oleDBDA.SelectCommand = dao.SelectCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@data_id", DBCommon.DBValue(DataID))

                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении записи баланса и отчета.", ex)
            End Try
        End Function

        Public Shared Function GetActive(ByVal ManprocID As Guid) As FInanalizDataNbDS

            Try
                Dim dao As New FinanalizDataDAO(g_Connection)
                Dim ds As New FInanalizDataNbDS
                dao.oleDBDA.SelectCommand = dao.SelectActiveCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManprocID))

                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении записи баланса и отчета.", ex)
            End Try
        End Function


        Public Shared Function GetLast(ByVal ManprocID As Guid) As FInanalizDataNbDS
            Try
                Dim dao As New FinanalizDataDAO(g_Connection)
                Dim ds As New FInanalizDataNbDS

                ' MS Access connections use one form of the last-record query; every other
                ' connection type gets the PostgreSQL form. Both take the same @manproc_id
                ' parameter.
                If (DB.GetConnectionType(dao.conn) = DB.DBConnectionType.MsAccess) Then
                    dao.oleDBDA.SelectCommand = dao.SelectLastCommand
                Else
                    dao.oleDBDA.SelectCommand = dao.SelectLastPGCommand
                End If
                dao.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManprocID))

                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении записи баланса и отчета.", ex)
            End Try
        End Function
#End Region

#Region "Delete"

        ''' <summary>
        ''' Runs the DAO's delete command directly rather than through the adapter, with its first
        ''' parameter set to the id, and returns the affected row count, which is 0 when no row
        ''' matched.
        ''' </summary>
        Public Shared Function Delete(ByVal DataID As Guid) As Integer
            Dim dao As FinanalizDataDAO = Nothing
            Try
                dao = New FinanalizDataDAO(g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.DeleteCommand.Transaction = dao.trans

                dao.DeleteCommand.Parameters(0).Value = DBCommon.DBValue(DataID)

                Dim n As Integer = dao.DeleteCommand.ExecuteNonQuery()

                dao.trans.Commit()
                Return n
            Catch ex As Exception
                If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
                Throw New BOException("Ошибка при удалении записи баланса и отчета.", ex)
            End Try
        End Function


#End Region

#Region "Copy & Math"

        ''' <summary>
        ''' Copies every column value from row iFrom onto row iTo except data_id and date_pick, so
        ''' the target keeps its own identity and date while finanaliz_id is copied. For example,
        ''' copying row 0 onto row 2 gives row 2 row 0's figures under row 2's date. Both rows are
        ''' looked up before the equality check, so an out-of-range index fails as a BOException
        ''' even when iFrom equals iTo.
        ''' </summary>
        Public Shared Sub CopyRows(ds As FInanalizDataNbDS, iFrom As Integer, iTo As Integer)
            Try
                Dim table As FInanalizDataNbDS.FinanalizDataNbDataTable = ds.FinanalizDataNb

                Dim rowFrom = table(iFrom)
                Dim rowTo = table(iTo)

                If iFrom <> iTo Then
                    For Each c As DataColumn In table.Columns
                        ' Columns are matched by Caption, so a renamed caption would stop a key
                        ' column from being skipped.
                        If c.Caption = table.data_idColumn.Caption _
                            OrElse c.Caption = table.date_pickColumn.Caption Then Continue For

                        rowTo(c) = rowFrom(c)
                    Next
                End If

                table = Nothing
            Catch ex As Exception
                Throw New BOException("Ошибка при копировании записи баланса и отчета.", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Sets each data column of row index to the mean of its neighbours at index-1 and index+1,
        ''' so index must be between 1 and Count-2. For example, neighbours 100 and 140 give 120.
        ''' The id, analysis id and date columns are skipped.
        ''' </summary>
        Public Shared Sub InterpolateRowData(ds As FInanalizDataNbDS, index As Integer)
            Try
                Dim table As FInanalizDataNbDS.FinanalizDataNbDataTable = ds.FinanalizDataNb
                Dim row_minus As FInanalizDataNbDS.FinanalizDataNbRow = table(index - 1)
                Dim row_plus As FInanalizDataNbDS.FinanalizDataNbRow = table(index + 1)
                Dim row_aver As FInanalizDataNbDS.FinanalizDataNbRow = table(index)

                For Each c As DataColumn In table.Columns
                    If c.Caption = table.data_idColumn.Caption _
                        OrElse c.Caption = table.finanaliz_idColumn.Caption _
                        OrElse c.Caption = table.date_pickColumn.Caption Then Continue For

                    ' A column is changed only when both neighbours hold a value; otherwise the
                    ' middle row keeps its own. Each remaining value must convert to Double, or
                    ' the conversion error is rethrown as a BOException.
                    If row_minus(c) IsNot DBNull.Value And row_plus(c) IsNot DBNull.Value Then
                        row_aver(c) = 0.5 * (CDbl(row_minus(c)) + CDbl(row_plus(c)))
                    End If
                Next

                table = Nothing
            Catch ex As Exception
                Throw New BOException("Ошибка при расчете средних (оценочных) данных баланса и отчета.", ex)
            End Try
        End Sub

#End Region

        ''' <summary>
        ''' Reads every row of FinanalizID and inserts copies under NewFinanalizID in one
        ''' transaction; the source rows are not deleted here.
        ''' </summary>
        Public Shared Sub MoveAll(ByVal FinanalizID As Guid, ByVal NewFinanalizID As Guid)

            Dim dsSource = GetList(FinanalizID)
            Dim ds = New FInanalizDataNbDS
            For Each rSource In dsSource.FinanalizDataNb
                Dim rNew = NewFinanalizRow(ds)
                ' Assigning ItemArray also overwrites data_id and finanaliz_id with the source
                ' values, so both are set again after it.
                rNew.ItemArray = rSource.ItemArray
                rNew.data_id = Guid.NewGuid
                rNew.finanaliz_id = NewFinanalizID
                ' Adding the row puts it in the Added state, which is what the GetChanges filter
                ' below selects.
                ds.FinanalizDataNb.AddFinanalizDataNbRow(rNew)
            Next

            Dim tr As IDbTransaction = Nothing
            Try
                Dim dao As New FinanalizDataDAO(g_Connection)

                ' The transaction is begun on g_Connection itself and assigned to the DAO's insert
                ' command before the adapter runs it.
                tr = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
                dao.InsertCommand.Transaction = tr
                Dim changes = ds.FinanalizDataNb.GetChanges(DataRowState.Added)
                If changes IsNot Nothing Then dao.oleDBDA.Update(changes)
                tr.Commit()

            Catch ex As Exception
                If tr IsNot Nothing Then tr.Rollback()
                Throw New BOException("Ошибка при переводе данных финансового анализа.", ex)
            End Try

        End Sub

    End Class

End Namespace
