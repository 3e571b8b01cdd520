' Manages links between managers and debtors in the ManagerDeptor table through commands built
' once in the constructor. Create inserts a link from a typed dataset row through the base data
' adapter, GetCountByManagerByDebtor checks whether a pair exists, and DeleteAll removes a pair by
' running its command directly. Each writer joins the caller's transaction when one is given, and
' otherwise opens a ReadCommitted transaction on the shared connection and commits it. Failures
' are wrapped in BOException.
Imports AMA.Domain
Imports System.Data
Imports System.Data.SqlClient
Imports log4net
Imports AMA.SharpUtils
Imports GALRIRIX.AMA.BusinessLogic
Namespace DAO
Public Class ManagerDeptorDAO
    Inherits BaseDAO

    Private Shared ReadOnly Log As ILog = LogManager.GetLogger("ManagerDebtorDAO")

    Public WithEvents selectCountCommand As IDbCommand
    Public WithEvents selectManagersByDeptor As IDbCommand
    Public WithEvents InsertTempCommand As IDbCommand

    ''' <summary>
    ''' Builds the commands here, once per instance; the methods reuse them, clearing and re-adding
    ''' parameters on each call.
    ''' </summary>
    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "ManagerDeptor")

        Me.selectManagersByDeptor = CreateDbCommand("SELECT manager_id FROM ManagerDeptor WHERE deptor_id = @deptor_id")
        Me.InsertCommand = CreateDbCommand("INSERT INTO ManagerDeptor(manager_id, deptor_id) VALUES (?, ?)")
        Me.InsertCommand.AddParameterWithoutValue("manager_id", DbType.Guid, 0, "manager_id")
        Me.InsertCommand.AddParameterWithoutValue("deptor_id", DbType.Guid, 0, "deptor_id")

        Me.InsertTempCommand = CreateDbCommand("INSERT INTO ManagerDeptor(manager_id, deptor_id) VALUES (@manager_id, @deptor_id)")


        Me.selectCountCommand = CreateDbCommand("SELECT COUNT(*) FROM ManagerDeptor WHERE manager_id=@manager_id AND deptor_id=@deptor_id")

        Me.DeleteCommand = CreateDbCommand("DELETE FROM ManagerDeptor WHERE manager_id=@manager_id AND deptor_id=@deptor_id")


    End Sub

    Public Sub Create(managerId As Guid, debtorId As Guid, Optional transaction As IDbTransaction = Nothing)
        Dim ds As New ManagerDeptorDS
        Try
            Dim newRow = ds.ManagerDeptor.NewManagerDeptorRow
            newRow.deptor_id = debtorId
            newRow.manager_id = managerId

            ' Records whether this call opened the transaction, so that Create commits only a
            ' transaction it started itself.
            Dim transactionLocal = False

            If transaction IsNot Nothing Then
                Me.oleDBDA.InsertCommand.Transaction = transaction
            Else
                trans = Me.conn.BeginTransaction(IsolationLevel.ReadCommitted)
                Me.oleDBDA.InsertCommand.Transaction = trans
                transactionLocal = True
            End If
            ds.ManagerDeptor.AddManagerDeptorRow(newRow)
            Me.oleDBDA.InsertCommand = Me.InsertCommand

            ' Update sends the newly added row through the insert command, producing one INSERT.
            Me.oleDBDA.Update(ds)

            If transactionLocal = True Then
                trans.Commit()
            End If

        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            Throw New BOException("Ошибка при создании связи управляющий-должник", ex)
        End Try
    End Sub

    Public Function GetCountByManagerByDebtor(managerId As Guid, debtorId As Guid, transaction As System.Data.IDbTransaction) As Long
        Try
            selectCountCommand.Transaction = transaction

            selectCountCommand.Parameters.Clear()
            selectCountCommand.AddWithValue("@manager_id", managerId)
            selectCountCommand.AddWithValue("@deptor_id", debtorId)

            ' Converts the comparison rather than the count. VB turns True into -1, so a COUNT of
            ' 2 gives -1, and a missing pair gives 0.
            Return CType(CLng(selectCountCommand.ExecuteScalar) > 0, Long)
        Catch ex As Exception
            If trans IsNot Nothing Then trans.Rollback()
            Throw New BOException("Ошибка при подсчёте количества связей управляющий-должник", ex)
        End Try
    End Function


    Public Sub DeleteAll(managerId As Guid, debtorId As Guid, Optional ByVal transaction As IDbTransaction = Nothing)
        Try

            ' Without a caller transaction, a local one is started and kept on the command, which
            ' later commits it or rolls it back.
            If IsNothing(transaction) Then
                Me.oleDBDA.DeleteCommand.Transaction = Me.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Else
                Me.oleDBDA.DeleteCommand.Transaction = transaction
            End If

            Me.oleDBDA.DeleteCommand.Parameters.Clear()
            Me.oleDBDA.DeleteCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerId))
            Me.oleDBDA.DeleteCommand.AddWithValue("@deptor_id", DBCommon.DBValue(debtorId))
            Me.oleDBDA.DeleteCommand.ExecuteNonQuery()

            If IsNothing(transaction) Then
                Me.oleDBDA.DeleteCommand.Transaction.Commit()
            End If
        Catch ex As Exception
            ' Only a transaction started here is rolled back; a caller's transaction is left for
            ' the caller to end.
            If IsNothing(transaction) Then
                Me.oleDBDA.DeleteCommand.Transaction.Rollback()

            End If
            Throw New BOException("Ошибка удалении связей между должником и управляющим", ex)
        End Try
    End Sub



End Class
End Namespace
