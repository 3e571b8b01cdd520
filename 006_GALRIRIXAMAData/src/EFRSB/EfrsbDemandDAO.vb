' Defines the EFRSB item-type codes and a data-access class for EfrsbDemand rows. NewCommand
' builds each statement with positional @p parameters, and Fill loads the query results into the
' typed dataset's EfrsbDemand table. Inserts run one statement per added row and then accept the
' changes. Every method takes an optional transaction and uses the connection as given: it is
' never opened or closed here.
Imports AMA.EFRSB.DB.Datasets

Namespace Global.AMA.EFRSB.DB.Datasets
    ''' <summary>What an EfrsbDemand row is about (item_type).</summary>
    Public Enum EfrsbItemType As Short
        MANAGER_PROCEDURE = 1
        CREDITOR_CLAIM_REGISTRY = 6
    End Enum
End Namespace

Namespace Global.AMA.EFRSB.DB.Jpt.Requisition
    ''' <summary>The item types of EFRSB publication requisitions (same codes as EfrsbItemType).</summary>
    Public Enum ItemType As Short
        ''' <summary>
        ''' Taking the values from EfrsbItemType keeps the two enums numerically equal (1 and 6), so
        ''' codes written through one read back through the other.
        ''' </summary>
        manager_procedure = EfrsbItemType.MANAGER_PROCEDURE
        creditor_claim = EfrsbItemType.CREDITOR_CLAIM_REGISTRY
    End Enum
End Namespace

Namespace Global.AMA.EFRSB.DB.DAO

    ''' <summary>
    ''' Reads and writes EfrsbDemand: the EFRSB publications a procedure owes, per procedure and
    ''' item (the procedure itself, a creditor's claim). Parameters are named in text order, so
    ''' both OleDb (by position) and Npgsql (by name) bind them.
    ''' </summary>
    Public Class EfrsbDemandDAO
        Private Shared ReadOnly Columns As String() = {"id", "manager_procedure_id", "debtor_id", "item_id", "item_type", "message_type",
            "message_arbitral_decree_type", "date_need_occurrence", "date_estimated", "message_number", "message_date", "message_efrsb_identity"}

        Private ReadOnly conn As IDbConnection

        Public Sub New(connection As IDbConnection)
            conn = connection
        End Sub

        Private Function NewCommand(sql As String, tr As IDbTransaction, ParamArray values As Object()) As IDbCommand
            Dim cmd = conn.CreateCommand()
            cmd.CommandText = sql
            cmd.Transaction = tr
            For i = 0 To values.Length - 1
                Dim p = cmd.CreateParameter()
                p.ParameterName = "@p" & i.ToString()
                ' A Nothing argument is sent as DBNull. Row values that are already DBNull pass
                ' through unchanged.
                p.Value = If(values(i), DBNull.Value)
                ' Only Guid and Short get an explicit DbType. For other values the provider infers
                ' the type from the value.
                If TypeOf values(i) Is Guid Then p.DbType = DbType.Guid
                If TypeOf values(i) Is Short Then p.DbType = DbType.Int16
                cmd.Parameters.Add(p)
            Next
            Return cmd
        End Function

        Private Function Fill(cmd As IDbCommand, ds As EfrsbDemandDS) As EfrsbDemandDS
            If ds Is Nothing Then ds = New EfrsbDemandDS()
            ' The command is disposed here, so each command from NewCommand is used once.
            Using cmd
                Using reader = cmd.ExecuteReader()
                    ' Load adds to what ds already holds and does not clear it, so passing the
                    ' same ds to several selects gathers their rows.
                    ds.EfrsbDemand.Load(reader)
                End Using
            End Using
            Return ds
        End Function

        Private Shared ReadOnly SelectText As String = "SELECT " & String.Join(", ", Columns) & " FROM EfrsbDemand"

        Public Function DoSelectByManProcId(manProcId As Guid, Optional ds As EfrsbDemandDS = Nothing, Optional tr As IDbTransaction = Nothing) As EfrsbDemandDS
            Return Fill(NewCommand(SelectText & " WHERE manager_procedure_id = @p0", tr, manProcId), ds)
        End Function

        Public Function DoSelectCommandByManProcIditemIdAndItemType(manProcId As Guid, itemId As Guid, itemType As Short,
                                                                    Optional ds As EfrsbDemandDS = Nothing, Optional tr As IDbTransaction = Nothing) As EfrsbDemandDS
            ' itemType is a Short, so NewCommand binds it as Int16 to match the item_type codes.
            Return Fill(NewCommand(SelectText & " WHERE manager_procedure_id = @p0 AND item_id = @p1 AND item_type = @p2", tr, manProcId, itemId, itemType), ds)
        End Function

        ''' <summary>Inserts the added rows of ds.</summary>
        Public Sub DoInsertCommand(ds As EfrsbDemandDS, Optional tr As IDbTransaction = Nothing)
            Dim placeholders = Enumerable.Range(0, Columns.Length).Select(Function(i) "@p" & i.ToString())
            Dim sql = "INSERT INTO EfrsbDemand (" & String.Join(", ", Columns) & ") VALUES (" & String.Join(", ", placeholders) & ")"
            For Each row As DataRow In ds.EfrsbDemand.Rows
                ' Only newly added rows are inserted. Unchanged, modified or deleted rows are
                ' skipped.
                If row.RowState <> DataRowState.Added Then Continue For
                ' Values are taken in Columns order, so each one lands on its matching @p
                ' placeholder.
                Using cmd = NewCommand(sql, tr, Columns.Select(Function(c) row(c)).ToArray())
                    cmd.ExecuteNonQuery()
                End Using
            Next
            ' Marks every row, skipped ones included, as unchanged, so calling this again inserts
            ' nothing twice.
            ds.EfrsbDemand.AcceptChanges()
        End Sub

        Public Sub DoDeleteCommandByItemIdAndManProcId(itemId As Guid, manProcId As Guid, Optional tr As IDbTransaction = Nothing)
            ' Removes every demand for this item in the procedure, whatever its item_type or
            ' message_type.
            Using cmd = NewCommand("DELETE FROM EfrsbDemand WHERE item_id = @p0 AND manager_procedure_id = @p1", tr, itemId, manProcId)
                cmd.ExecuteNonQuery()
            End Using
        End Sub
    End Class

End Namespace
