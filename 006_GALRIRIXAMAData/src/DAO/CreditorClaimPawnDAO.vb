' Builds the SQL commands for CreditorClaimPawn rows once, in the constructor: insert, update and
' delete commands whose positional parameters are bound to columns, plus queries that join pawns
' to their claims and registries. Pawns are chained through root_id, prev_id and next_id, and
' separate commands reset or rebuild those links.
Imports System.Text

Namespace DAO
Public Class CreditorClaimPawnDAO
    Inherits BaseDAO

    ''' <summary>
    ''' Deletes every row of a chain except its root, which is the row whose pawn_id equals root_id.
    ''' </summary>
    Public DeleteArchByRootId As IDbCommand
    Public DeleteByClaimId As IDbCommand
    Public SelectByClaimIDCommand As IDbCommand
    Public SelectPawnForGroupClaimsByGroupIdCommand As IDbCommand
    Public SelectByQueueCommand As IDbCommand
    Public SelectByQueue2Command As IDbCommand
    Public SelectListCommand As IDbCommand
    Public SelectNextNumberLineCommand As IDbCommand
    Public SelectNextNumberLine33Command As IDbCommand
    ''' <summary>
    ''' Makes each pawn that has no root its own root by setting root_id to pawn_id.
    ''' </summary>
    Public UpdateIsRootCommand As IDbCommand
    Public UpdatePrevNextToNullByRootId As IDbCommand
    Public UpdatePrevNextRootToNullByClaimId As IDbCommand
    Public UpdatePrevNextRootToNullByPawnId As IDbCommand
    ''' <summary>
    ''' Fills a missing prev_id from the pawn whose next_id points at it, using join syntax that
    ''' depends on the connection type.
    ''' </summary>
    Public UpdatePrevCommand As IDbCommand
    Public UpdateNumberLineToNullByClaimIdCommand As IDbCommand
    Public selectRootPawnsByClaimId As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        Call InitializeComponent()
    End Sub

    Private Function NoteFieldName() As String
        ' Access takes the note column in brackets and other databases take it double-quoted, so
        ' the insert and update commands stay valid on both.
        NoteFieldName = IIf(GetConnectionType(conn) = DBConnectionType.MsAccess, "[note]", """note""")
    End Function

    Private Sub InitializeComponent()

        Me.oleDBDA.TableMappings.Add("Table", "CreditorClaimPawn")

        SelectByClaimIDCommand = Me.CreateDbCommand("SELECT CCP.*, CR.contact_id AS _contact_id, CR.creditor_no AS _creditor_no, CC.claim_no AS _claim_no, CC.claim_sum AS _claim_sum " &
                                                    "FROM (CreditorClaimPawn CCP INNER JOIN CreditorClaim CC ON CCP.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id " &
                                                    "WHERE CCP.claim_id=? ORDER BY CCP.date_in, CC.date_in, CC.claim_no, CCP.pawn_id")
        selectRootPawnsByClaimId = Me.CreateDbCommand("SELECT * FROM CreditorClaimPawn WHERE claim_id = @claim_id AND pawn_id = root_id")
        SelectPawnForGroupClaimsByGroupIdCommand = Me.CreateDbCommand("SELECT CCP.*, CR.contact_id AS _contact_id, CR.creditor_no AS _creditor_no, CC.claim_no AS _claim_no, CC.claim_sum AS _claim_sum, CC.claim_group_id AS _claim_group_id " &
                                                                      "FROM (CreditorClaimPawn CCP INNER JOIN CreditorClaim CC ON CCP.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id " &
                                                                      "WHERE CC.claim_group_id IS NOT NULL AND CC.claim_group_id=? ORDER BY CCP.date_in, CC.date_in, CC.claim_no, CCP.pawn_id")
        SelectByQueueCommand = Me.CreateDbCommand("SELECT CCP.*, CR.creditor_no AS _creditor_no, CC.claim_no AS _claim_no, CC.claim_sum AS _claim_sum " &
                                                  "FROM (CreditorClaimPawn CCP INNER JOIN CreditorClaim CC ON CCP.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id " &
                                                  "WHERE CCP.date_in<=? AND CC.root_id=CC.claim_id AND CC.is_archive=False ORDER BY CCP.date_in, CC.date_in, CC.claim_no, CCP.pawn_id")
        SelectByQueue2Command = Me.CreateDbCommand("SELECT CCP.* FROM (CreditorClaimPawn CCP INNER JOIN CreditorClaim CC ON CCP.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id " &
                                                   "WHERE CR.manproc_id=? AND CR.queue=? AND CR.part=?")
        SelectNextNumberLineCommand = Me.CreateDbCommand("SELECT MAX(CCP.number_line) FROM (CreditorClaimPawn CCP INNER JOIN CreditorClaim CC ON CCP.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id " &
                                                         "WHERE CR.manproc_id=? AND CR.queue=? AND CR.part=? AND CC.claim_ref_id IS NULL")
        SelectNextNumberLine33Command = Me.CreateDbCommand("SELECT MAX(CCP.number_line) FROM (CreditorClaimPawn CCP INNER JOIN CreditorClaim CC ON CCP.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id " &
                                                         "WHERE CR.manproc_id=? AND CR.queue=? AND NOT CC.claim_ref_id IS NULL")

        SelectCommand = Me.CreateDbCommand("SELECT * FROM CreditorClaimPawn WHERE pawn_id=?")

        SelectAllCommand = Me.CreateDbCommand("SELECT * FROM CreditorClaimPawn")

        SelectListCommand = Me.CreateDbCommand("SELECT CCP.* FROM (CreditorClaimPawn CCP INNER JOIN CreditorClaim CC ON CCP.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=?")

        InsertCommand = CreateDbCommand("INSERT INTO CreditorClaimPawn (pawn_id, claim_id, number_line, contract, date_in, " & NoteFieldName() & ", pawn_sum, root_id, prev_id, next_id) " &
                                        "VALUES (?,?,?,?,?,?,?,?,?,?)")
        InsertCommand.AddParameterWithoutValue("pawn_id", DbType.Guid, 0, "pawn_id")
        InsertCommand.AddParameterWithoutValue("claim_id", DbType.Guid, 0, "claim_id")
        InsertCommand.AddParameterWithoutValue("number_line", DbType.Int64, 0, "number_line")
        InsertCommand.AddParameterWithoutValue("contract", DbType.String, 0, "contract")
        InsertCommand.AddParameterWithoutValue("date_in", DbType.DateTime, 0, "date_in")
        InsertCommand.AddParameterWithoutValue("note", DbType.String, 255, "note")
        InsertCommand.AddParameterWithoutValue("pawn_sum", DbType.Currency, 0, "pawn_sum")
        InsertCommand.AddParameterWithoutValue("root_id", DbType.Guid, 0, "root_id")
        InsertCommand.AddParameterWithoutValue("prev_id", DbType.Guid, 0, "prev_id")
        InsertCommand.AddParameterWithoutValue("next_id", DbType.Guid, 0, "next_id")

        UpdateCommand = CreateDbCommand("UPDATE CreditorClaimPawn SET claim_id=?, number_line=?, contract=?, date_in=?, " & NoteFieldName() & "=?, pawn_sum=?, root_id=?, prev_id=?, next_id=? WHERE pawn_id=?")
        UpdateCommand.AddParameterWithoutValue("claim_id", DbType.Guid, 0, "claim_id")
        UpdateCommand.AddParameterWithoutValue("number_line", DbType.Int64, 0, "number_line")
        UpdateCommand.AddParameterWithoutValue("contract", DbType.String, 0, "contract")
        UpdateCommand.AddParameterWithoutValue("date_in", DbType.DateTime, 0, "date_in")
        UpdateCommand.AddParameterWithoutValue("note", DbType.String, 255, "note")
        UpdateCommand.AddParameterWithoutValue("pawn_sum", DbType.Currency, 0, "pawn_sum")
        UpdateCommand.AddParameterWithoutValue("root_id", DbType.Guid, 0, "root_id")
        UpdateCommand.AddParameterWithoutValue("prev_id", DbType.Guid, 0, "prev_id")
        UpdateCommand.AddParameterWithoutValue("next_id", DbType.Guid, 0, "next_id")
        UpdateCommand.AddParameterWithoutValue("pawn_id", DbType.Guid, 0, "pawn_id")

        UpdateIsRootCommand = Me.CreateDbCommand("UPDATE CreditorClaimPawn SET root_id=pawn_id WHERE root_id IS NULL")
        UpdatePrevNextToNullByRootId = CreateDbCommand("UPDATE CreditorClaimPawn SET prev_id=NULL, next_id=NULL WHERE root_id=?")
        UpdatePrevNextToNullByRootId.AddParameterWithoutValue("root_id", DbType.Guid, 0, "root_id")
        UpdatePrevNextRootToNullByClaimId = CreateDbCommand("UPDATE CreditorClaimPawn SET prev_id=NULL, next_id=NULL, root_id=NULL WHERE claim_id=?")
        UpdatePrevNextRootToNullByClaimId.AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")
        UpdatePrevNextRootToNullByPawnId = CreateDbCommand("UPDATE CreditorClaimPawn SET prev_id = NULL, next_id = NULL, root_id = NULL WHERE pawn_id = @pawn_id")
        UpdatePrevNextRootToNullByPawnId.AddParameterWithoutValue("@pawn_id", DbType.Guid, 0, "pawn_id")

        UpdateNumberLineToNullByClaimIdCommand = CreateDbCommand("UPDATE CreditorClaimPawn SET number_line=NULL WHERE claim_id=?")
        UpdateNumberLineToNullByClaimIdCommand.AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")

        DeleteCommand = CreateDbCommand("DELETE FROM CreditorClaimPawn WHERE pawn_id=?")
        DeleteCommand.AddParameterWithoutValue("pawn_id", DbType.Guid, 0, "pawn_id")

        DeleteArchByRootId = CreateDbCommand("DELETE FROM CreditorClaimPawn WHERE root_id=? AND pawn_id<>root_id")
        DeleteArchByRootId.AddParameterWithoutValue("root_id", DbType.Guid, 0, "root_id")

        DeleteByClaimId = CreateDbCommand("DELETE FROM CreditorClaimPawn WHERE claim_id=?")
        DeleteByClaimId.AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")

        If Data.DB.GetConnectionType(conn) = Data.DB.DBConnectionType.MsAccess Then
            UpdatePrevCommand = CreateDbCommand("UPDATE CreditorClaimPawn AS CCP1 INNER JOIN CreditorClaimPawn AS CCP2 ON CCP2.next_id = CCP1.pawn_id " &
                                                "SET CCP1.prev_id = CCP2.pawn_id WHERE CCP1.prev_id IS NULL")
        Else
            UpdatePrevCommand = CreateDbCommand("UPDATE CreditorClaimPawn CCP1 SET prev_id = CCP2.pawn_id FROM CreditorClaimPawn CCP2 " &
                                                "WHERE CCP2.next_id = CCP1.pawn_id AND CCP1.prev_id IS NULL")
        End If
    End Sub

    Public Function GetAllIdsByManprocId(manprocId As Guid) As IDbCommand

        Dim sql As New StringBuilder

        sql.Append("SELECT CCP.pawn_id ")
        sql.Append("FROM (CreditorClaimPawn CCP INNER JOIN CreditorClaim CC ON CCP.claim_id=CC.claim_id) ")
        sql.Append("INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id ")
        sql.Append("WHERE CR.manproc_id=@manproc_id")

        Dim res = CreateDbCommand(sql.ToString)
        res.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)

        Return res

    End Function

End Class

End Namespace
