' Reads and writes debtor-debt records for a procedure through DeptorsDebtDAO, returning typed
' DeptorsDebtDS or ItemsForBiddingDS data. Most methods create a fresh DAO on the shared
' g_Connection, or on a given transaction's connection, then point its data adapter at one of the
' DAO's prepared commands, bind parameters, and either fill a dataset or execute the command.
' Write methods that take an optional transaction join it and leave commit and rollback to the
' caller; without one they begin their own ReadCommitted transaction, commit on success and roll
' back on failure. Most failures are rethrown as BOException with the original as inner exception.
Imports System.Data.Common
Imports System.Xml
Imports GALRIRIX.AMA.Data.DAO
Imports log4net
Imports GALRIRIX.AMA.Common

Namespace BO
Public Class DeptorDebtsBO
    ''' <summary>
    ''' Shared logger taken from OptimizationLog.Log; in this class it is written to only by
    ''' GetByID, once per call.
    ''' </summary>
    Private Shared _opLog As ILog = OptimizationLog.Log

    ''' <summary>
    ''' Loads the debts of one procedure from the DAO's select-all command, optionally narrowed by a
    ''' caller-supplied condition. An empty FilterString leaves the query unchanged; Nothing fails
    ''' at Length and surfaces as BOException.
    ''' </summary>
    Public Shared Function GetFiltered(ByVal ManProcID As Guid, Optional ByVal FilterString As String = "") As DeptorsDebtDS
        Try
            Dim oDAO As New DeptorsDebtDAO(g_Connection)
            Dim oDS As New DeptorsDebtDS

            ' The filter goes in verbatim inside parentheses, so an OR inside it cannot escape the
            ' procedure condition: "a=1 OR b=2" becomes "... AND (a=1 OR b=2)". The base command
            ' text must end in a condition that AND can extend.
            If FilterString.Length > 0 Then
                oDAO.SelectAllCommand.CommandText &= " AND (" & FilterString & ")"
            End If

            oDAO.SelectAllCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

            oDAO.oleDBDA.SelectCommand = oDAO.SelectAllCommand
            oDAO.oleDBDA.Fill(oDS)

            Return oDS

        Catch ex As Exception
            Throw New BOException("Ошибка при получении задолженности", ex)
        End Try
    End Function

    ''' <summary>
    ''' Same shape as GetFiltered but uses the DAO's search command and binds no parameters, so no
    ''' procedure id restricts the call here.
    ''' </summary>
    Public Shared Function GetAll() As DeptorsDebtDS
        Try
            Dim oDAO As New DeptorsDebtDAO(g_Connection)
            Dim oDS As New DeptorsDebtDS

            oDAO.oleDBDA.SelectCommand = oDAO.selectAllForSearch
            oDAO.oleDBDA.Fill(oDS)

            Return oDS

        Catch ex As Exception
            Throw New BOException("Ошибка при получении задолженности", ex)
        End Try
    End Function

    ''' <summary>
    ''' Reads one debt by id. When tr is given the select runs inside it; otherwise the command gets
    ''' whatever transaction the new DAO holds, which may be Nothing.
    ''' </summary>
    Public Shared Function GetByID(ByVal ID As Guid, Optional tr As IDbTransaction = Nothing) As DeptorsDebtDS
        ' Logged at warning level on every call, so frequent callers such as GetDeptorDebtName and
        ' UpdateDebtorDebtByAccountTransactionRow each add a log line.
        _opLog.WarnFormat("{0} GetById", GetType(DeptorDebtsBO).Name)
        Dim oDAO As New DeptorsDebtDAO(g_Connection)
        Try
            Dim oDS As New DeptorsDebtDS

            If tr IsNot Nothing Then
                oDAO.trans = tr
            End If
            oDAO.SelectCommand.AddWithValue("@id", DBCommon.DBValue(ID))

            oDAO.oleDBDA.SelectCommand = oDAO.SelectCommand
            oDAO.oleDBDA.SelectCommand.Transaction = oDAO.trans
            oDAO.oleDBDA.Fill(oDS)

            Return oDS

        Catch ex As Exception
            ' Rollback happens only when the caller supplied no transaction, and the
            ' null-conditional call skips it when the DAO holds none.
            If tr Is Nothing Then
                oDAO.trans?.Rollback()
            End If
            Throw New BOException("Ошибка при получении задолженности по ID", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the debitor name of the first row found, or String.Empty when the id matches
    ''' nothing. Errors from GetByID propagate unchanged as BOException.
    ''' </summary>
    Public Shared Function GetDeptorDebtName(id As Guid) As String
        Dim debtDs As DeptorsDebtDS = GetByID(id)
        If debtDs.DeptorsDebt.Count > 0 Then Return debtDs.DeptorsDebt(0).DebitorName
        Return String.Empty
    End Function

    ''' <summary>
    ''' Looks up debts by debitor name within one procedure. The transaction is attached to the
    ''' select only when the caller passes one; nothing is rolled back here because the method only
    ''' reads.
    ''' </summary>
    Public Shared Function GetByDeptorDebtName(debtorDebtName As String, manProcId As Guid, Optional tr As IDbTransaction = Nothing) As DeptorsDebtDS
        Try
            Dim oDAO As New DeptorsDebtDAO(g_Connection)
            Dim oDS As New DeptorsDebtDS

            oDAO.selectByDebitorName.AddWithValue("@DebitorName", DBCommon.DBValue(debtorDebtName))
            oDAO.selectByDebitorName.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))

            oDAO.oleDBDA.SelectCommand = oDAO.selectByDebitorName
            If tr IsNot Nothing Then
                oDAO.oleDBDA.SelectCommand.Transaction = tr
            End If

            oDAO.oleDBDA.Fill(oDS)

            Return oDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении задолженности по DeptorDebtName", ex)
        End Try
    End Function

    ''' <summary>
    ''' For each debt where the contact is the debitor, yields "procedure name, short procedure
    ''' type". For example, a procedure named X whose type's short name is Y gives "X, Y". The inner
    ''' join produces one string per matching debt, so duplicates are not removed. The query runs on
    ''' g_Connection with no transaction.
    ''' </summary>
    Public Shared Function GetProcedureNames(contactId As Guid) As IEnumerable(Of String)
        Dim selectText As String = ("SELECT MP.name AS name, MP.procedure_id AS procedure_id FROM DeptorsDebt DD INNER JOIN " &
            "(SELECT * FROM ManagerProcedure MP LEFT JOIN Deptor D ON MP.deptor_id = D.deptor_id) MP" &
            " ON DD.manproc_id = MP.manproc_id WHERE DD.debitor_contact_id=@contact_id")
        Try
            Using c As IDbCommand = g_Connection.CreateCommand
                c.CommandText = selectText
                c.AddWithValue("@contact_id", contactId)
                Using r As IDataReader = c.ExecuteReader
                ' The list is filled completely before returning, so the reader can be closed and
                ' disposed while the caller still holds the result.
                Dim result As New List(Of String)
                While r.Read
                    ' The short name is derived in two steps: procedure_id is mapped to a
                    ' procedure type, and that type to its short display name.
                    Dim shortProcName As String = DBCommon.GetShortCurrentProcedureName(DBCommon.GetProcedureType(CType(r("procedure_id"), Guid)))
                    Dim name = r("name")
                    result.Add(name + ", " + shortProcName)
                End While
                r.Close()
                Return result
                End Using
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении имён процедур, в которых контрагент является дебитором", ex)
        End Try
    End Function

    ''' <summary>
    ''' Creates a detached row with a new Guid id. The row is not added to the table, so the caller
    ''' must add it before calling Create, which only sees rows in Added state.
    ''' </summary>
    Public Shared Function NewDeptorsDebtRow(ByVal dsDeptorsDebt As DeptorsDebtDS) As DeptorsDebtDS.DeptorsDebtRow
        Dim row As DeptorsDebtDS.DeptorsDebtRow
        row = dsDeptorsDebt.DeptorsDebt.NewDeptorsDebtRow
        row.ID = Guid.NewGuid
        Return row
    End Function
    ''' <summary>
    ''' Inserts every added row of ds and returns the id of the first one. When ds has no added
    ''' rows, GetChanges returns Nothing, the adapter's Update throws, and the error goes through
    ''' the rollback path into BOException.
    ''' </summary>
    Public Shared Function Create(ds As DeptorsDebtDS, Optional tr As IDbTransaction = Nothing) As Guid
        Dim oDAO As New DeptorsDebtDAO(g_Connection)
        Try
            If tr IsNot Nothing Then
                oDAO.trans = tr
            Else
                oDAO.trans = oDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            End If

            ' Only the insert command is enlisted, since inserts are the only statements this
            ' Update call issues.
            oDAO.oleDBDA.InsertCommand.Transaction = oDAO.trans
            Dim dt As DeptorsDebtDS.DeptorsDebtDataTable = CType(ds.DeptorsDebt.GetChanges(DataRowState.Added), DeptorsDebtDS.DeptorsDebtDataTable)

            oDAO.oleDBDA.Update(dt)
            ' GetChanges returns a copy, so the adapter's accept step touched only dt; the rows in
            ' ds are still Added, and asking again finds the same first row.
            Dim row = CType(ds.DeptorsDebt.GetChanges(DataRowState.Added).Rows(0), DeptorsDebtDS.DeptorsDebtRow)

            If tr Is Nothing Then
                oDAO.trans.Commit()
            End If

            Return row.ID

        Catch ex As Exception
            If tr Is Nothing Then
                oDAO.trans?.Rollback()
            End If
            Throw New BOException("Ошибка при создании записи о дебиторской задолженности", ex)
        End Try
    End Function
    ''' <summary>
    ''' Saves only rows in Modified state; added and deleted rows in ds are ignored. The rows in ds
    ''' stay Modified afterwards because the adapter works on the copy that GetChanges returns.
    ''' </summary>
    Public Shared Sub Update(ByVal ds As DeptorsDebtDS, Optional tr As IDbTransaction = Nothing)
        Dim oDAO As DeptorsDebtDAO = Nothing
        Try
            oDAO = New DeptorsDebtDAO(g_Connection)
            If tr Is Nothing Then
                oDAO.trans = oDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                oDAO.trans = tr
            End If
            oDAO.oleDBDA.UpdateCommand.Transaction = oDAO.trans

            ' With no modified rows GetChanges returns Nothing and the adapter call fails, so
            ' callers should change at least one row first.
            oDAO.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))

            If tr Is Nothing Then
                oDAO.trans.Commit()
            End If
        Catch ex As Exception
            If tr Is Nothing Then
                oDAO.trans?.Rollback()
            End If
            Throw New BOException("Ошибка при обновлении записи о дебиторской задолженности", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes one debt and returns the number of rows the delete reported, normally 0 when the id
    ''' is unknown. It always runs in its own transaction and takes none from the caller.
    ''' </summary>
    Public Shared Function Delete(ByVal DeptorsDebtID As Guid) As Integer
        Dim oDAO As DeptorsDebtDAO = Nothing
        Try
            oDAO = New DeptorsDebtDAO(g_Connection)

            oDAO.trans = oDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            oDAO.DeleteCommand.Transaction = oDAO.trans
            oDAO.DeleteCommand.AddWithValue("@id", DBCommon.DBValue(DeptorsDebtID))

            Dim accountDAO As New AccountTransactionDAO(g_Connection)
            ' The account-side cleanup command runs first, in the same transaction as the delete,
            ' so either both take effect or neither does.
            Dim cmd As IDbCommand = accountDAO.GetCleanDebtorDebtCommand(DeptorsDebtID)
            cmd.Transaction = oDAO.trans
            cmd.ExecuteNonQuery()

            Dim res As Integer = oDAO.DeleteCommand.ExecuteNonQuery

            oDAO.trans.Commit()

            Return res

        Catch ex As Exception
            oDAO?.trans?.Rollback()
            Throw New BOException("Ошибка при удалении записи о дебиторской задолженности", ex)
        End Try
    End Function

    ''' <summary>
    ''' Returns the scalar from the DAO's last-number query for a procedure, joining tr when given.
    ''' </summary>
    Public Shared Function GetLastNumber(ByVal ManProcID As Guid, Optional tr As IDbTransaction = Nothing) As Long
        Try
            Dim oDAO As New DeptorsDebtDAO(g_Connection)

            If tr IsNot Nothing Then
                oDAO.trans = tr
            End If

            oDAO.selectLastNumberCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            oDAO.selectLastNumberCommand.Transaction = oDAO.trans
            Dim result As Object = oDAO.selectLastNumberCommand.ExecuteScalar()
            ' A DBNull result maps to 0. If ExecuteScalar returns Nothing because there are no
            ' rows, CLng(Nothing) is also 0 in VB, so both empty cases give 0.
            If IsDBNull(result) Then
                Return 0
            End If
            Return CLng(result)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении порядкового номера.", ex)
        End Try
    End Function

    Public Shared Function GetDeptorsOnDate(ByVal ManProcID As Guid, ByVal DatePick As Date) As DeptorsDebtDS
        Try
            Dim oDAO As New DeptorsDebtDAO(g_Connection)
            Dim oDS As New DeptorsDebtDS

            oDAO.oleDBDA.SelectCommand = oDAO.selectDeptorsOnDateCommand
            oDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            oDAO.oleDBDA.SelectCommand.AddWithValue("@date_pick", DBCommon.DBValue(DatePick))
            oDAO.oleDBDA.Fill(oDS)

            Return oDS

        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы дебиторской задолженности.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Fills the procedure's debts from the DAO's debtor command. With isForReportAu the rows
    ''' flagged not_included are left out.
    ''' </summary>
    Public Shared Function GetDeptors(ByVal ManProcID As Guid, Optional isForReportAu As Boolean = False) As DeptorsDebtDS
        Try
            Dim oDAO As New DeptorsDebtDAO(g_Connection)
            Dim oDS As New DeptorsDebtDS

            oDAO.oleDBDA.SelectCommand = oDAO.selectDeptorsCommand
            If isForReportAu Then
                ' Relies on the command text ending in a condition that AND can extend.
                oDAO.oleDBDA.SelectCommand.CommandText &= " AND not_included = FALSE"
            End If

            oDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            oDAO.oleDBDA.Fill(oDS)

            Return oDS

        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы дебиторской задолженности.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Like GetByID but for a whole procedure. It can run on a caller-supplied connection instead
    ''' of g_Connection, and joins tr only when one is given.
    ''' </summary>
    Public Shared Function GetByManProcId(manProcID As Guid, Optional tr As IDbTransaction = Nothing, Optional conn As IDbConnection = Nothing) As DeptorsDebtDS
        If conn Is Nothing Then
            conn = g_Connection
        End If
        Dim dao As New DeptorsDebtDAO(conn)
        Try
            Dim oDS As New DeptorsDebtDS

            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            If tr IsNot Nothing Then
                dao.oleDBDA.SelectCommand.Transaction = tr
            End If
            dao.oleDBDA.SelectCommand.AddWithValue(
                "@manproc_id", DBCommon.DBValue(manProcID))

            dao.oleDBDA.Fill(oDS)
            Return oDS

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка дебиторских задолженностей", ex)
        End Try
    End Function

    ''' <summary>
    ''' Fills debt-collection data for a procedure as of DatePick from the DAO's dedicated command.
    ''' </summary>
    Public Shared Function GetDebtsCollection(ByVal ManProcID As Guid, ByVal DatePick As Date) As DeptorsDebtDS
        Try
            Dim oDAO As New DeptorsDebtDAO(g_Connection)
            Dim oDS As New DeptorsDebtDS

            oDAO.oleDBDA.SelectCommand = oDAO.selectDebtsCollectionCommand
            oDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            oDAO.oleDBDA.SelectCommand.AddWithValue("@date_pick", DBCommon.DBValue(DatePick))
            oDAO.oleDBDA.Fill(oDS)

            Return oDS

        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы дебиторской задолженности.", ex)
        End Try
    End Function

    ''' <summary>
    ''' Extends the select-all query with a caller-built clause and its parameters. In VB a Nothing
    ''' where compares equal to String.Empty, so both skip the filter and leave parameters unused.
    ''' </summary>
    Public Shared Function GetByFilter(ByVal ManProcID As Guid, ByVal where As String, ByVal parameters As ArrayList) As DeptorsDebtDS
        Try
            Dim oDAO As New DeptorsDebtDAO(g_Connection)
            Dim oDS As New DeptorsDebtDS

            oDAO.oleDBDA.SelectCommand = oDAO.SelectAllCommand
            oDAO.SelectAllCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            If where <> String.Empty Then
                ' Parameters are appended after @manproc_id in list order, so the list must follow
                ' the order of their placeholders in the clause.
                For Each oParam As IDbDataParameter In parameters
                    oDAO.oleDBDA.SelectCommand.Parameters.Add(oParam)
                Next

                ' The case-sensitive Replace turns every "WHERE" in the text into "AND", so "
                ' WHERE a = ?" becomes " AND a = ?" and extends the procedure condition.
                where = where.Replace("WHERE", "AND")
                oDAO.oleDBDA.SelectCommand.CommandText &= where
            End If
            oDAO.oleDBDA.Fill(oDS)

            Return oDS

        Catch ex As Exception
            Throw New BOException("Ошибка при получении задолженности", ex)
        End Try
    End Function

    ''' <summary>
    ''' Builds an item element with name and summ children for one debt. The element is created by
    ''' xmldom but not appended; the caller places it.
    ''' </summary>
    Public Shared Function PrepareItemNode(ByVal row As DeptorsDebtDS.DeptorsDebtRow, ByVal xmldom As XmlDocument) As XmlNode
        Dim item As XmlElement
        item = xmldom.CreateElement("item")
        Dim node As XmlNode

        node = xmldom.CreateElement("name")
        node.InnerText = row.DebitorName
        item.AppendChild(node)

        node = xmldom.CreateElement("summ")
        Dim Summ As Double = row.Summ
        ' Outstanding amount is Summ minus each of the three deductions that is not null. For
        ' example, Summ 1000, ExactSumm 200, repaid 300 and debited null gives 500. This is the
        ' same formula as GetCurrentSumm, but computed in Double.
        If Not row.IsExactSummNull Then Summ -= row.ExactSumm
        If Not row.Issum_repaid_debtorNull Then Summ -= row.sum_repaid_debtor
        If Not row.Issum_debitedNull Then Summ -= row.sum_debited
        node.InnerText = Util.FormatCurrency(Summ)
        item.AppendChild(node)

        Return item
    End Function

    ''' <summary>
    ''' Sets the pinned-file flag of one debt. It swaps the adapter's update command for the DAO's
    ''' dedicated command and executes it directly rather than through a dataset.
    ''' </summary>
    Public Shared Sub UpdateHasPinnedFile(id As Guid, hasPinnedFile As Boolean, Optional tr As IDbTransaction = Nothing)
        Dim dao As New DeptorsDebtDAO(g_Connection)
        Try
            If tr Is Nothing Then
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                dao.trans = tr
            End If

            dao.oleDBDA.UpdateCommand = dao.updateHasPinnedFileCommand
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans

            ' @has_pinned_file is bound before @id, matching the order of the command's
            ' placeholders.
            dao.oleDBDA.UpdateCommand.AddWithValue("@has_pinned_file", DBCommon.DBValue(hasPinnedFile))
            dao.oleDBDA.UpdateCommand.AddWithValue("@id", DBCommon.DBValue(id))
            dao.oleDBDA.UpdateCommand.ExecuteNonQuery()

            If tr Is Nothing Then
                dao.trans.Commit()
            End If
        Catch ex As Exception
            If tr Is Nothing Then
                dao.trans?.Rollback()
            End If
            Throw New BOException("Ошибка при обновлении признака о наличии прикрепленных файлов", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Clears the pinned-file flag through the DAO's reset command, always in its own transaction.
    ''' </summary>
    Public Shared Sub UpdateHasPinnedFileAllToFalse()
        Dim dao As New DeptorsDebtDAO(g_Connection)
        Try
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.oleDBDA.UpdateCommand = dao.updateHasPinnedFileAllToFalseCommand
            dao.oleDBDA.UpdateCommand.AddWithValue("@has_pinned_file", DBCommon.DBValue(False))
            dao.oleDBDA.UpdateCommand.Transaction = dao.trans
            dao.oleDBDA.UpdateCommand.ExecuteNonQuery()
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при обновлении признака о наличии прикрепленных файлов", ex)
        End Try
    End Sub

#Region "Отчеты"

    ''' <summary>
    ''' Fills the procedure's unpaid debtor debts from the DAO's report command.
    ''' </summary>
    Public Shared Function GetOutstandingDebt(ByVal ManProcID As Guid) As DeptorsDebtDS
        Try
            Dim oDAO As New DeptorsDebtDAO(g_Connection)
            Dim oDS As New DeptorsDebtDS

            oDAO.oleDBDA.SelectCommand = oDAO.selectOutstandingDebtCommand
            oDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
            oDAO.oleDBDA.Fill(oDS)

            Return oDS

        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы непогашенной дебиторской задолженности.", ex)
        End Try
    End Function
#End Region
#Region "Витрина данных"
    ''' <summary>
    ''' Loads the recipients attached to a procedure's debts into the DebtorsDebtRecepients table.
    ''' The table is returned still attached to its ItemsForBiddingDS, which UpdateRecepientsInfo
    ''' later reaches through dt.DataSet.
    ''' </summary>
    Public Shared Function GetRecepientsInfoByManprocId(manprocId As Guid) As ItemsForBiddingDS.
                                                                              DebtorsDebtRecepientsDataTable
        Try
            Dim dAO As New DAO.DeptorsDebtDAO(g_Connection)
            Dim selCmd As IDbCommand = dAO.GetLoadBiddingRecepientsCommand
            selCmd.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
            dAO.oleDBDA.SelectCommand = selCmd

            Dim resDS As New ItemsForBiddingDS
            ' The fill uses the adapter's default source name "Table"; mapping it sends the rows
            ' into the typed table instead of a new one.
            dAO.oleDBDA.TableMappings.Clear()
            dAO.oleDBDA.TableMappings.Add("Table", "DebtorsDebtRecepients")
            dAO.oleDBDA.Fill(resDS)
            Return resDS.DebtorsDebtRecepients
        Catch ex As Exception
            Throw New BOException(
                "Произошла ошибка при получении списка получателей имеющих доступ к дебиторской задолженности " &
                "на витрине данных", ex)
        End Try
    End Function

    ''' <summary>
    ''' Checks for modified rows before opening a transaction, so an unchanged table costs no
    ''' database round trip. On any error it rolls back its own transaction and rethrows the inner
    ''' overload's exception unchanged.
    ''' </summary>
    Public Shared Sub UpdateRecepientsInfo(dt As ItemsForBiddingDS.DebtorsDebtRecepientsDataTable)
        Dim tr As IDbTransaction = Nothing
        Try
            ' The table must belong to an ItemsForBiddingDS; for a standalone table the cast
            ' yields Nothing and the GetChanges call throws.
            Dim resDS As ItemsForBiddingDS =
                    CType(CType(dt.DataSet, ItemsForBiddingDS).GetChanges(DataRowState.Modified), ItemsForBiddingDS)
            If resDS Is Nothing Then
                Exit Sub
            End If

            tr = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            UpdateRecepientsInfo(dt, tr)
            tr.Commit()
        Catch
            If tr IsNot Nothing Then
                tr.Rollback()
            End If
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Writes the modified recipient rows inside the caller's transaction, using a DAO built on
    ''' that transaction's connection. Committing is left to the caller.
    ''' </summary>
    Public Shared Sub UpdateRecepientsInfo(dt As ItemsForBiddingDS.DebtorsDebtRecepientsDataTable,
                                           tr As IDbTransaction)
        Try
            Dim resDS As ItemsForBiddingDS =
                    CType(CType(dt.DataSet, ItemsForBiddingDS).GetChanges(DataRowState.Modified), ItemsForBiddingDS)
            If resDS Is Nothing Then
                Exit Sub
            End If

            Dim updCmd As IDbCommand
            With New DeptorsDebtDAO(tr.Connection)
                updCmd = .GetUpdateBiddingRecepientsCommand
                updCmd.Transaction = tr
                .oleDBDA.UpdateCommand = updCmd
                ' The same "Table" mapping as the load, so Update on the changes dataset finds the
                ' DebtorsDebtRecepients rows.
                .oleDBDA.TableMappings.Clear()
                .oleDBDA.TableMappings.Add("Table", "DebtorsDebtRecepients")
                .oleDBDA.Update(resDS)
            End With
        Catch ex As Exception
            Throw New BOException(
                "Произошла ошибка при обновлении списка получателей имеющих доступ к " &
                "дебиторской задолженности на витрине данных", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Maps each item id to its status flag, read from columns 0 and 1 of the DAO's query. A
    ''' repeated id makes Dictionary.Add throw, and a null in either column fails the typed getter;
    ''' both surface as BOException.
    ''' </summary>
    Public Shared Function GetDMItemsForBiddingIdsAndStatus(manprocId As Guid) As Dictionary(Of Guid, Boolean)
        Dim item As New Dictionary(Of Guid, Boolean)
        Try
            Dim dAO As New DeptorsDebtDAO(g_Connection)
            Using selCmd As IDbCommand = dAO.GetDMItemsForBiddingIdsAndStatus(manprocId)
                Using reader As IDataReader = selCmd.ExecuteReader
                    While reader.Read
                        Dim id As Guid = reader.GetGuid(0)
                        Dim status As Boolean = reader.GetBoolean(1)
                        item.Add(id, status)
                    End While
                End Using
            End Using
            Return item
        Catch ex As Exception
            Throw New BOException(
                "Произошла ошибка при получении списка идентификаторов объектов с признаком " &
                """отправлен на витрину данных для подготовки к торгам""", ex)
        End Try
    End Function

    ''' <summary>
    ''' A Nothing or empty list exits before any transaction is opened. Otherwise the inner overload
    ''' runs in a new transaction that is committed here, or rolled back and the error rethrown.
    ''' </summary>
    Public Shared Sub UpdateAtDMForBiddingByItemId(debtIdList As IEnumerable(Of Guid), atDmForBidding As Boolean)
        If debtIdList Is Nothing OrElse Not debtIdList.Any Then
            Exit Sub
        End If
        Dim tr As IDbTransaction = Nothing
        Try
            tr = g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)

            UpdateAtDMForBiddingByItemId(debtIdList, atDmForBidding, tr)

            tr.Commit()
        Catch
            If tr IsNot Nothing Then
                tr.Rollback()
            End If
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Sets the flag on the given debts in batches of 20 ids per command. For example, 45 ids give
    ''' two commands of 20 inside the loop and a final command of 5 after it. The sequence is
    ''' enumerated twice, once by Any and once by the loop.
    ''' </summary>
    Public Shared Sub UpdateAtDMForBiddingByItemId(debtIdList As IEnumerable(Of Guid), atDmForBidding As Boolean,
                                                   tr As IDbTransaction)
        If debtIdList Is Nothing OrElse Not debtIdList.Any Then
            Exit Sub
        End If
        Try
            Dim dAO As New DeptorsDebtDAO(tr.Connection)
            Dim paramIdsList As New List(Of Guid)

            For Each id As Guid In debtIdList
                paramIdsList.Add(id)
                ' A batch is sent as soon as it reaches 20, and the list is cleared so the next
                ' ids start a new batch.
                If paramIdsList.Count = 20 Then
                    Dim updCmd As IDbCommand = dAO.GetUpdateAtDmForBiddingByItemIdCommand(atDmForBidding, paramIdsList)
                    updCmd.Transaction = tr
                    updCmd.ExecuteNonQuery()
                    paramIdsList.Clear()
                End If
            Next

            ' Sends the remaining partial batch. When the count divides evenly by 20 nothing is
            ' left here and no extra command runs.
            If paramIdsList.Count > 0 Then
                Dim updCmd As IDbCommand = dAO.GetUpdateAtDmForBiddingByItemIdCommand(atDmForBidding, paramIdsList)
                updCmd.Transaction = tr
                updCmd.ExecuteNonQuery()
            End If
        Catch ex As Exception
            Throw New BOException(
                "Произошла ошибка при изменении признака ""отправлен на витрину данных для подготовки " &
                "к торгам"" дебиторской задолженности.", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Returns the procedure's debts prepared for the bidding data mart as a whole
    ''' ItemsForBiddingDS, with the fill mapped into the ItemsForBidding table.
    ''' </summary>
    Public Shared Function GetDatamartItemsForBidding(manprocId As Guid) As ItemsForBiddingDS
        Try
            Dim dAO As New DeptorsDebtDAO(g_Connection)
            dAO.oleDBDA.TableMappings.Clear()
            dAO.oleDBDA.TableMappings.Add("Table", "ItemsForBidding")
            dAO.oleDBDA.SelectCommand = dAO.GetDatamartItemsForBiddingCommand(manprocId)
            Dim resDS As New ItemsForBiddingDS
            dAO.oleDBDA.Fill(resDS)
            Return resDS
        Catch ex As Exception
            Throw New BOException(
                "Произошла ошибка при получении списка объектов дебиторской задолженности для отправки на " &
                "витрину данных для подготовки к торгам, по процедуре", ex)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Same outstanding-amount formula as PrepareItemNode, computed in Decimal and returned as
    ''' Double. For example, 0.3 - 0.1 - 0.2 gives exactly 0 in Decimal, whereas in Double it gives
    ''' about -2.8E-17.
    ''' </summary>
    Public Shared Function GetCurrentSumm(debtRow As DeptorsDebtDS.DeptorsDebtRow) As Double
        Dim summ As Decimal = CDec(debtRow.Summ)
        If Not debtRow.IsExactSummNull() Then
            summ -= CDec(debtRow.ExactSumm)
        End If
        If Not debtRow.Issum_repaid_debtorNull Then
            summ -= CDec(debtRow.sum_repaid_debtor)
        End If
        If Not debtRow.Issum_debitedNull Then
            summ -= CDec(debtRow.sum_debited)
        End If

        Return CDbl(summ)
    End Function

    ''' <summary>
    ''' Applies the change in one account transaction's amount to its linked debt inside the
    ''' caller's transaction. For example, amount 700 with oldSum 500 adds 200 and oldSum 900
    ''' subtracts 200. An id with no matching debt changes nothing and raises no error.
    ''' </summary>
    Public Shared Sub UpdateDebtorDebtByAccountTransactionRow(row As AccountDS.AccountTransactionRow,
                                                              oldSum As Decimal, tr As IDbTransaction)
        Try
            Dim ds As DeptorsDebtDS = GetByID(row.debtor_debt_id, tr)
            If ds.DeptorsDebt.Any Then
                Dim debtRow As DeptorsDebtDS.DeptorsDebtRow = ds.DeptorsDebt(0)

                Dim addOrSubSum = row.amount - oldSum

                ' An exact-type operation moves both ExactSumm and sum_exacted; any other
                ' operation moves only sum_repaid_debtor.
                If row.is_debt_exact Then
                    debtRow.ExactSumm += addOrSubSum
                    debtRow.sum_exacted += addOrSubSum
                Else
                    debtRow.sum_repaid_debtor += addOrSubSum
                End If
                ' The row was just modified, so Update always has a change to save, and passing tr
                ' leaves the commit with the caller.
                Update(ds, tr)
            End If
        Catch ex As Exception
            Throw New BOException(
                "Произошла ошибка при обновлении данных дебиторской задолженности связанной с " &
                "денежной операцией", ex)
        End Try
    End Sub
End Class
End Namespace
