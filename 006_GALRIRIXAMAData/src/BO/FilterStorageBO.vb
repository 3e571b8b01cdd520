' Persists the application's user filter set as one zipped byte blob in a single FilterStorage
' row, and loads it into UserFilter.Instance at startup. InitFilters reads the row through
' GetById, creates it with Create if it is missing, and feeds its bytes to UserFilter. SaveFilters
' later writes UserFilter's current zipped buffer back through Update. Each write opens its own
' ReadCommitted transaction on the shared DB.g_Connection, commits it on success, and wraps any
' failure in a BOException.
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.DAO
Imports GALRIRIX.AMA.Domain
Imports System.Data
Imports AMA.Filters.Core

Namespace BO
Public Class FilterStorageBO

    Private Shared _opLog As log4net.ILog = OptimizationLog.Log

    ''' <summary>
    ''' Guards InitFilters so its load runs once per process. It becomes True only after the whole
    ''' load finishes, so a call that throws part way leaves it False and the next call tries again.
    ''' </summary>
    Private Shared _IsInitFilters As Boolean = False

    ''' <summary>
    ''' Inserts only the rows of ds.FilterStorage that are in the Added state, using the adapter's
    ''' existing insert command inside one transaction.
    ''' </summary>
    Public Shared Sub Create(ByVal ds As FilterStorageDS)

        Dim dao As FilterStorageDAO = Nothing

        Try

            dao = New FilterStorageDAO(DB.g_Connection)
            ' The transaction is tied to the adapter's insert command, so a failed insert rolls
            ' back as one unit.
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.oleDBDA.InsertCommand.Transaction = dao.trans

            ' GetChanges(Added) leaves out unchanged and modified rows. The table passed to Update
            ' therefore holds only new records.
            Dim dt As DataTable = ds.FilterStorage.GetChanges(DataRowState.Added)
            dao.oleDBDA.Update(dt)

            dao.trans.Commit()

        Catch ex As Exception
            ' If the DAO or transaction was never created, there is nothing to undo. The original
            ' exception is still wrapped and rethrown.
            If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then
                dao.trans.Rollback()
            End If
            Throw New BOException("Ошибка при создании записи нового файла фильтров.", ex)
        End Try

    End Sub

    ''' <summary>
    ''' Writes the Modified rows of ds.FilterStorage through the DAO's update command and returns
    ''' the adapter's count of affected rows. SaveFilters relies on this after it changes
    ''' filter_data.
    ''' </summary>
    Public Shared Function Update(ByVal ds As FilterStorageDS) As Integer

        Dim dao As FilterStorageDAO = Nothing

        Try

            dao = New FilterStorageDAO(DB.g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' The adapter has its UpdateCommand set from the DAO before it is enlisted in the
            ' transaction.
            dao.oleDBDA.UpdateCommand = dao.UpdateCommand
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans

            Dim res As Integer = dao.oleDBDA.Update(ds.FilterStorage.GetChanges(DataRowState.Modified))

            dao.trans.Commit()

            Return res

        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении файла фильтров.", ex)
        End Try

    End Function

    ''' <summary>
    ''' Fills a new FilterStorageDS with the rows matching FilterID. An unknown id gives an empty
    ''' table, not an error.
    ''' </summary>
    Public Shared Function GetById(ByVal FilterID As System.Guid) As FilterStorageDS

        _opLog.WarnFormat("{0} GetById", GetType(FilterStorageBO).Name)

        Try

            Dim ds As New FilterStorageDS
            Dim dao As New FilterStorageDAO(DB.g_Connection)

            dao.oleDBDA.SelectCommand = dao.SelectCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@filter_id", DBCommon.DBValue(FilterID))

            dao.oleDBDA.Fill(ds)

            Return ds

        Catch ex As Exception
            Throw New BOException("Ошибка при получении файла фильтров.", ex)
        End Try

    End Function

    ''' <summary>
    ''' Runs the DAO's delete command for FilterID in its own transaction and returns
    ''' ExecuteNonQuery's affected-row count.
    ''' </summary>
    Public Shared Function Delete(ByVal FilterID As System.Guid) As Integer

        Dim dao As FilterStorageDAO = Nothing

        Try

            dao = New FilterStorageDAO(DB.g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.DeleteCommand.Transaction = dao.trans

            dao.DeleteCommand.AddWithValue("@FilterID", DBCommon.DBValue(FilterID))
            Dim res As Integer = dao.DeleteCommand.ExecuteNonQuery
            dao.trans.Commit()

            Return res

        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при удалении файла фильтров.", ex)
        End Try

    End Function

    ''' <summary>
    ''' Returns the row only when exactly one matches. Both zero and several matches give Nothing.
    ''' </summary>
    Public Shared Function GetFilterStorageRowByID(ByVal FilterID As Guid) As FilterStorageDS.FilterStorageRow

        Try

            Dim FilterStorageDS As FilterStorageDS = GetById(FilterID)
            If FilterStorageDS.FilterStorage.Rows.Count = 1 Then
                Return FilterStorageDS.FilterStorage(0)
            End If
            Return Nothing

        Catch ex As Exception
            Throw New BOException("Ошибка при запросе файла фильтров.", ex)
        End Try

    End Function

    ''' <summary>
    ''' Configures UserFilter's application name and filter type enum, then loads the stored
    ''' filters. The storage row is created first when absent, so that SaveFilters, which only
    ''' updates an existing row, has a row to write to.
    ''' </summary>
    Public Shared Sub InitFilters()

        If _IsInitFilters = False Then

            UserFilter.ApplicationName = "EvvoTo\AMA"
            UserFilter.UserFilterTypeEnum = GetType(AMAFilterTypes)

            ' The filter set always lives under the one id that Util.ConvertLongToGuid builds from
            ' 1. SaveFilters uses that same id.
            Dim ds As FilterStorageDS = GetById(Util.ConvertLongToGuid(1))
            Dim FsRow As FilterStorageDS.FilterStorageRow

            If ds.FilterStorage.Rows.Count = 1 Then

                FsRow = ds.FilterStorage(0)

            Else

                ' Builds the missing row with a null filter_data, and Create inserts it at once.
                ' FsRow stays in use, so filterdata becomes Nothing below.
                ds = New FilterStorageDS
                FsRow = ds.FilterStorage.NewFilterStorageRow
                FsRow.filter_id = Util.ConvertLongToGuid(1)
                FsRow.Setfilter_dataNull()
                ds.FilterStorage.AddFilterStorageRow(FsRow)

                Create(ds)

            End If

            Dim filterdata As Byte()
            If Not FsRow.Isfilter_dataNull Then
                filterdata = FsRow.filter_data
            Else
                filterdata = Nothing
            End If

            ' Both a false return and an exception from unreadable data end in SaveFilters, which
            ' overwrites the stored blob with UserFilter's current buffer.
            Try
                If Not UserFilter.Instance.FillStreamFromZippedBytes(filterdata) Then
                    ' вернулся false, т.е. прочесть из filterdata не сумел, потому - сохраняет как новые фильтры
                    SaveFilters()
                End If
            Catch ex As Exception
                ' в параметре - битый xml
                SaveFilters()
            End Try

            ' Set only after the load or its fallback save has completed.
            _IsInitFilters = True

        End If

    End Sub

    ''' <summary>
    ''' Stores UserFilter.Instance.ZippedBuffer into the single storage row. If the row count is not
    ''' exactly one, nothing is written and no error is raised.
    ''' </summary>
    Public Shared Sub SaveFilters()
        Dim ds As FilterStorageDS = GetById(Util.ConvertLongToGuid(1))
        If ds.FilterStorage.Rows.Count = 1 Then
            Dim fsRow As FilterStorageDS.FilterStorageRow = ds.FilterStorage(0)
            Dim zippedData As Byte() = UserFilter.Instance.ZippedBuffer
            fsRow.filter_data = zippedData
            Update(ds)
        End If
    End Sub

End Class
End Namespace
