Namespace DAO
Public Class CreditorClaimHistoryDAO
  Inherits BaseDAO

  Public Const IsHistoryRoot As String = "CCH.hist_id=CCH.root_id"

  Public DeleteArchByRootId As IDbCommand
  Public DeleteByClaimId As IDbCommand
  Public SelectByClaimIDCommand As IDbCommand
  Public SelectByClaimIDCommand2 As IDbCommand
  Public SelectByClaimDateInCommand As IDbCommand
  Public SelectByQueueCommand As IDbCommand
  Public SelectListCommand As IDbCommand
  Public SelectListWithBuildingByManprocIdCommand As IDbCommand
  Public SelectAllByManProcIdCommand As IDbCommand
  Public SelectSumPaidCommand As IDbCommand
  Public SelectTotalSumPaidByCreditorCommand As IDbCommand
  Public SelectTotalSumPaidByCreditorIncludeCommand As IDbCommand
  Public SelectTotalSumPaidByCreditorPartCommand As IDbCommand
  Public SelectTotalSumPaidByCreditorPart3Command As IDbCommand
  Public SelectAllHistoriesByManProcId As IDbCommand
  Public SelectPercentSumPaidByGroupIdCommand As IDbCommand
  Public SelectTotalSumPaidByCreditorExcludeCommand As IDbCommand
  Public SelectNextNumberLineCommand As IDbCommand
  Public SelectNextNumberLine33Command As IDbCommand
  Public SelectHasChangedAfterCommand As IDbCommand
  Public SelectTotalSumPaidByDateIncludedNoExcludeCommand As IDbCommand
  Public SelectHistoryForGroupClaimsCommand As IDbCommand
  Public SelectHistoryForGroupClaimsByGroupIdCommand As IDbCommand
  Public SelectSumPaidIncludedOutRegistryCommand As IDbCommand
  Public SelectSumPaidIncludedPriorLiquidationQuotaCommand As IDbCommand
  Public SelectCountHistoryAfterDateByQueueComand As IDbCommand
  Public selectCurrentListCommand As IDbCommand

  Private Function NoteFieldName() As String
    Return IIf(DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess, "[note]", """note""")
  End Function
  Private Function PercentFieldName() As String
    Return IIf(DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess, "[percent]", """percent""")
  End Function

  Public Sub New(ByRef connection As IDbConnection)
    MyBase.New(connection)
    InitializeComponent()
  End Sub

  Private Sub InitializeComponent()
    oleDBDA.TableMappings.Add("Table", "CreditorClaimHistory")
    Me.SelectByClaimIDCommand = Me.CreateDbCommand("SELECT CCH.* FROM CreditorClaimHistory CCH WHERE CCH.claim_id=? AND CCH.date_paid<=? ORDER BY CCH.date_paid, CCH.number_line, CCH.hist_id")
    Me.SelectByClaimIDCommand2 = Me.CreateDbCommand("SELECT * FROM CreditorClaimHistory WHERE claim_id=?")
    Me.SelectByClaimDateInCommand = Me.CreateDbCommand("SELECT CCH.* FROM CreditorClaimHistory CCH WHERE CCH.claim_id=? AND CCH.date_in<=? ORDER BY CCH.date_in, CCH.hist_id")
    Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM CreditorClaimHistory WHERE hist_id=?")
    Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM CreditorClaimHistory")
    Me.SelectByQueueCommand = Me.CreateDbCommand("SELECT CCH.* FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=? AND CR.part=?")
    Me.SelectListCommand = Me.CreateDbCommand("SELECT CCH.*, CC.claim_group_id AS _claim_group_id FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id " & " WHERE CR.manproc_id=? AND " & CreditorClaimDAO.IsBasic & " ORDER BY CCH.date_paid, CCH.number_line, CCH.hist_id")
    Me.selectCurrentListCommand = Me.CreateDbCommand("SELECT CCH.* FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id " & " WHERE CR.manproc_id=? AND " & CreditorClaimDAO.IsCurrent)
    Me.SelectListWithBuildingByManprocIdCommand = Me.CreateDbCommand("SELECT CCH.* FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id " & " WHERE CR.manproc_id=? AND (" & CreditorClaimDAO.IsBasic & " OR CR.queue=100)")
    Me.SelectAllByManProcIdCommand = Me.CreateDbCommand("SELECT CCH.* FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id " & " WHERE CR.manproc_id=? ")


    Me.selectRootsByClaimId = Me.CreateDbCommand("SELECT * FROM CreditorClaimHistory WHERE claim_id = @claim_id AND hist_id = root_id")
    Me.selectByOutcomeId = Me.CreateDbCommand("SELECT * FROM CreditorClaimHistory WHERE outcome_id = @outcome_id")
    Me.selectByTransferAccountTransactions = Me.CreateDbCommand("SELECT * FROM CreditorClaimHistory WHERE outcome_id = @transaction_id1 OR outcome_id = @transaction_id2")

    Me.SelectHasChangedAfterCommand = Me.CreateDbCommand("SELECT COUNT(*) FROM CreditorClaimHistory WHERE hist_id = root_id AND claim_id=? AND date_paid>=?")

    Me.SelectNextNumberLineCommand = Me.CreateDbCommand("SELECT MAX(CCH.number_line) FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=? AND CR.part=? AND CC.claim_ref_id IS NULL")
    Me.SelectNextNumberLine33Command = Me.CreateDbCommand("SELECT MAX(CCH.number_line) FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=? AND NOT CC.claim_ref_id IS NULL")
    Me.SelectSumPaidCommand = Me.CreateDbCommand("SELECT SUM(sum_paid) FROM CreditorClaimHistory WHERE hist_id = root_id AND claim_id=?")

    Me.SelectTotalSumPaidByCreditorCommand = Me.CreateDbCommand("SELECT SUM(CCH.sum_paid) FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.contact_id=? AND CR.queue=? AND CCH.date_paid<=? AND CC.root_id=CC.claim_id AND CC.is_archive=False AND CCH.hist_id=CCH.root_id")
    Me.SelectTotalSumPaidByCreditorIncludeCommand = Me.CreateDbCommand("SELECT SUM(CCH.sum_paid) FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.contact_id=? AND CR.queue=? AND CCH.date_paid<=? AND CR.part=? AND CC.root_id=CC.claim_id AND CC.is_archive=False AND CCH.hist_id=CCH.root_id")
    Me.SelectTotalSumPaidByCreditorPartCommand = Me.CreateDbCommand("SELECT SUM(CCH.sum_paid) FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.contact_id=? AND CR.queue=? AND CCH.date_paid<=? AND CR.part=? AND CC.include=true AND (CC.claim_ref_id is NULL) AND CC.root_id=CC.claim_id AND CC.is_archive=False AND CCH.hist_id=CCH.root_id")
    Me.SelectTotalSumPaidByCreditorPart3Command = Me.CreateDbCommand("SELECT SUM(CCH.sum_paid) FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.contact_id=? AND CR.queue=? AND CCH.date_paid<=? AND CC.include=true AND (CC.claim_ref_id is not NULL) AND CC.root_id=CC.claim_id AND CC.is_archive=False AND CCH.hist_id=CCH.root_id")

    Me.SelectAllHistoriesByManProcId = Me.CreateDbCommand("SELECT CCH.* FROM (CreditorClaimHistory AS CCH LEFT JOIN CreditorClaim AS CC ON CC.claim_id=CCH.claim_id) LEFT JOIN CreditorRegistry AS CR ON CR.registry_id=CC.registry_id WHERE CR.manproc_id=@manproc_id AND CCH.hist_id=CCH.root_id")

    Me.SelectPercentSumPaidByGroupIdCommand = Me.CreateDbCommand("SELECT SUM(CCH.sum_paid) FROM CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id WHERE CC.claim_ref_id IN (SELECT claim_group_id FROM CreditorClaim CC1 INNER JOIN CreditorRegistry CR1 ON CC1.registry_id=CR1.registry_id WHERE CR1.manproc_id=@manproc_id AND CC1.registry_id=@registry_id AND CC1.claim_group_id IS NOT NULL AND CR1.queue = @queue) AND CC.registry_id<>@registry_id1 AND CCH.date_paid<=@dt AND CC.include=true AND CC.root_id=CC.claim_id AND CC.is_archive=False AND CCH.hist_id=CCH.root_id")
    Me.SelectTotalSumPaidByCreditorExcludeCommand = Me.CreateDbCommand("SELECT SUM(CCH.sum_paid) FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.contact_id=? AND CR.queue=? AND CCH.date_paid<=? AND CR.part<>? AND CC.root_id=CC.claim_id AND CC.is_archive=False AND CCH.hist_id=CCH.root_id")
    Me.SelectTotalSumPaidByDateIncludedNoExcludeCommand = Me.CreateDbCommand("SELECT SUM(CCH.sum_paid) FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND CR.queue=? AND CCH.date_paid<=? AND CC.date_in <=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.root_id=CC.claim_id AND CC.is_archive=False AND CCH.hist_id=CCH.root_id")
    Me.SelectSumPaidIncludedOutRegistryCommand = Me.CreateDbCommand("SELECT SUM(CCH.sum_paid) FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND " & CreditorClaimDAO.IsOutOfRegistry & " AND CCH.date_paid<=? AND CC.date_in <=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.root_id=CC.claim_id AND CC.is_archive=False AND CCH.hist_id=CCH.root_id")
    Me.SelectSumPaidIncludedPriorLiquidationQuotaCommand = Me.CreateDbCommand("SELECT SUM(CCH.sum_paid) FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=? AND " & CreditorClaimDAO.IsPriorLiquidationQuota & " AND CCH.date_paid<=? AND CC.date_in <=? AND CC.include=true AND (CC.exclude_date IS NULL OR CC.exclude_date>?) AND CC.root_id=CC.claim_id AND CC.is_archive=False AND CCH.hist_id=CCH.root_id")
    Me.SelectHistoryForGroupClaimsCommand = Me.CreateDbCommand("SELECT CCH.*, CC.claim_group_id AS _claim_group_id FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) WHERE CC.claim_group_id IS NOT NULL AND CCH.date_paid<=? ORDER BY CCH.date_paid, CCH.number_line, CCH.hist_id")
    Me.SelectHistoryForGroupClaimsByGroupIdCommand = Me.CreateDbCommand("SELECT CCH.*, CC.claim_group_id AS _claim_group_id FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) WHERE CC.claim_group_id IS NOT NULL AND CC.claim_group_id=? AND CCH.date_paid<=? ORDER BY CCH.date_paid, CCH.number_line, CCH.hist_id")
    Me.SelectCountHistoryAfterDateByQueueComand = Me.CreateDbCommand("SELECT COUNT(*) FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id WHERE CR.manproc_id=@manproc_id AND CR.queue=@queue AND CR.part=@part AND CCH.hist_id = CCH.root_id AND CCH.date_paid>@date_paid")


    Me.InsertCommand = Me.CreateDbCommand("INSERT INTO CreditorClaimHistory (hist_id, claim_id, number_line, comment, date_in, date_paid, " & NoteFieldName() & ", " & PercentFieldName() & ", sum_rest, link_to_next, sum_paid, root_id, prev_id, next_id,outcome_id) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)")
    Me.InsertCommand.AddParameterWithoutValue("hist_id", DbType.Guid, 0, "hist_id")
    Me.InsertCommand.AddParameterWithoutValue("claim_id", DbType.Guid, 0, "claim_id")
    Me.InsertCommand.AddParameterWithoutValue("number_line", DbType.Int64, 0, "number_line")
    Me.InsertCommand.AddParameterWithoutValue("comment", DbType.String, 255, "comment")
    Me.InsertCommand.AddParameterWithoutValue("date_in", DbType.DateTime, 0, "date_in")
    Me.InsertCommand.AddParameterWithoutValue("date_paid", DbType.DateTime, 0, "date_paid")
    Me.InsertCommand.AddParameterWithoutValue("note", DbType.String, 255, "note")
    Me.InsertCommand.AddParameterWithoutValue("percent", DbType.Currency, 0, "percent")
    Me.InsertCommand.AddParameterWithoutValue("sum_rest", DbType.Currency, 0, "sum_rest")
    Me.InsertCommand.AddParameterWithoutValue("link_to_next", DbType.String, 100, "link_to_next")
    Me.InsertCommand.AddParameterWithoutValue("sum_paid", DbType.Currency, 0, "sum_paid")
    Me.InsertCommand.AddParameterWithoutValue("root_id", DbType.Guid, 0, "root_id")
    Me.InsertCommand.AddParameterWithoutValue("prev_id", DbType.Guid, 0, "prev_id")
    Me.InsertCommand.AddParameterWithoutValue("next_id", DbType.Guid, 0, "next_id")
    Me.InsertCommand.AddParameterWithoutValue("outcome_id", DbType.Guid, 0, "outcome_id")

    Me.UpdateCommand = Me.CreateDbCommand("UPDATE CreditorClaimHistory SET claim_id=?, number_line=?, comment=?, date_in=?, date_paid=?, " & NoteFieldName() & "=?, " & PercentFieldName() & "=?, sum_rest=?, link_to_next=?, sum_paid=?, root_id=?, prev_id=?, next_id=?, outcome_id = ? WHERE hist_id=?")
    Me.UpdateCommand.AddParameterWithoutValue("claim_id", DbType.Guid, 0, "claim_id")
    Me.UpdateCommand.AddParameterWithoutValue("number_line", DbType.Int64, 0, "number_line")
    Me.UpdateCommand.AddParameterWithoutValue("comment", DbType.String, 255, "comment")
    Me.UpdateCommand.AddParameterWithoutValue("date_in", DbType.DateTime, 0, "date_in")
    Me.UpdateCommand.AddParameterWithoutValue("date_paid", DbType.DateTime, 0, "date_paid")
    Me.UpdateCommand.AddParameterWithoutValue("note", DbType.String, 255, "note")
    Me.UpdateCommand.AddParameterWithoutValue("percent", DbType.Currency, 0, "percent")
    Me.UpdateCommand.AddParameterWithoutValue("sum_rest", DbType.Currency, 0, "sum_rest")
    Me.UpdateCommand.AddParameterWithoutValue("link_to_next", DbType.String, 100, "link_to_next")
    Me.UpdateCommand.AddParameterWithoutValue("sum_paid", DbType.Currency, 0, "sum_paid")
    Me.UpdateCommand.AddParameterWithoutValue("root_id", DbType.Guid, 0, "root_id")
    Me.UpdateCommand.AddParameterWithoutValue("prev_id", DbType.Guid, 0, "prev_id")
    Me.UpdateCommand.AddParameterWithoutValue("next_id", DbType.Guid, 0, "next_id")
    Me.UpdateCommand.AddParameterWithoutValue("outcome_id", DbType.Guid, 0, "outcome_id")
    Me.UpdateCommand.AddParameterWithoutValue("hist_id", DbType.Guid, 0, "hist_id")

    Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM CreditorClaimHistory WHERE hist_id=?")
    Me.DeleteCommand.AddParameterWithoutValue("hist_id", DbType.Guid, 0, "hist_id")

    Me.DeleteArchByRootId = Me.CreateDbCommand("DELETE FROM CreditorClaimHistory WHERE root_id=? AND hist_id<>root_id")
    Me.DeleteArchByRootId.AddParameterWithoutValue("root_id", DbType.Guid, 0, "root_id")

    Me.DeleteByClaimId = Me.CreateDbCommand("DELETE FROM CreditorClaimHistory WHERE claim_id=?")
    Me.DeleteByClaimId.AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")

    Me.deleteByOutcomeId = Me.CreateDbCommand("DELETE FROM CreditorClaimHistory WHERE outcome_id=?")
    Me.deleteByOutcomeId.AddParameterWithoutValue("@outcome_id", DbType.Guid, 0, "outcome_id")

    Me.UpdateIsRootCommand = Me.CreateDbCommand("UPDATE CreditorClaimHistory SET root_id=hist_id WHERE root_id IS NULL")

    Me.UpdatePrevNextToNullByRootId = Me.CreateDbCommand("UPDATE CreditorClaimHistory SET prev_id=NULL, next_id=NULL WHERE root_id=?")
    Me.UpdatePrevNextToNullByRootId.AddParameterWithoutValue("root_id", DbType.Guid, 0, "root_id")

    Me.UpdatePrevNextRootToNullByClaimId = Me.CreateDbCommand("UPDATE CreditorClaimHistory SET prev_id=NULL, next_id=NULL, root_id=NULL WHERE claim_id=?")
    Me.UpdatePrevNextRootToNullByClaimId.AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")

    Me.UpdatePrevNextRootToNullByHistId = Me.CreateDbCommand("UPDATE CreditorClaimHistory SET prev_id=NULL, next_id=NULL, root_id=NULL WHERE hist_id=@hist_id")
    Me.UpdatePrevNextRootToNullByHistId.AddParameterWithoutValue("@hist_id", DbType.Guid, 0, "hist_id")

    Me.UpdateNumberLineToNullByClaimIdCommand = Me.CreateDbCommand("UPDATE CreditorClaimHistory SET number_line=NULL WHERE claim_id=?")
    Me.UpdateNumberLineToNullByClaimIdCommand.AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")

    If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
      Me.UpdatePrevCommand = Me.CreateDbCommand("UPDATE CreditorClaimHistory AS CCH1 INNER JOIN CreditorClaimHistory AS CCH2 ON CCH2.next_id = CCH1.hist_id SET CCH1.prev_id = CCH2.hist_id WHERE CCH1.prev_id IS NULL")
    Else
      Me.UpdatePrevCommand = Me.CreateDbCommand("UPDATE CreditorClaimHistory CCH1 SET prev_id = CCH2.hist_id FROM CreditorClaimHistory AS CCH2 WHERE CCH1.prev_id IS NULL AND CCH2.next_id = CCH1.hist_id")
    End If

    Me.updateOutcomeIdByHistId = Me.CreateDbCommand("UPDATE CreditorClaimHistory SET outcome_id = @outcome_id WHERE hist_id = @hist_id")

    Me.updateDatePaidByOutcomeIdInfo = Me.CreateDbCommand("UPDATE CreditorClaimHistory SET date_paid = @outcome_date_paid WHERE outcome_id = @outcome_id")
    Me.updateSumPaidByHistId = Me.CreateDbCommand("UPDATE CreditorClaimHistory SET sum_paid = @sum_paid WHERE hist_id = @hist_id")

    Me.clearOutcomeId = Me.CreateDbCommand("UPDATE CreditorClaimHistory SET outcome_id = NULL WHERE outcome_id=?")
    Me.clearOutcomeId.AddParameterWithoutValue("@outcome_id", DbType.Guid, 0, "outcome_id")

  End Sub

  Public Function GetAllIdsByManprocIdCommand(manprocId As Guid) As IDbCommand
    Dim sql = New Text.StringBuilder
    sql.Append("SELECT CCH.hist_id ")
    sql.Append("FROM (CreditorClaimHistory CCH INNER JOIN CreditorClaim CC ON CCH.claim_id=CC.claim_id) ")
    sql.Append("INNER JOIN CreditorRegistry CR ON CC.registry_id=CR.registry_id ")
    sql.AppendFormat(" WHERE CR.manproc_id=@manproc_id AND {0} ", CreditorClaimDAO.IsBasic)

    Dim command = Me.CreateDbCommand(sql.ToString())
    command.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
    Return command
  End Function

  Public Function GetCountCreditorClaimHistoryWithNoConfirmedOutcomeCommand(manprocId As Guid) As IDbCommand
    Dim sql = New Text.StringBuilder

    If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
      sql.Append("SELECT COUNT(*) FROM ((CreditorClaimHistory CCH ")
    ElseIf DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then
      sql.Append("SELECT COUNT(*)::int4 FROM ((CreditorClaimHistory CCH ")
    End If
    sql.Append("INNER JOIN CreditorClaim CC ON CC.claim_id = CCH.claim_id) ")
    sql.Append("INNER JOIN CreditorRegistry CR ON CR.registry_id = CC.registry_id) ")
    sql.Append("INNER JOIN AccountTransaction T ON T.transaction_id = CCH.outcome_id ")
    sql.Append("WHERE CR.manproc_id = @manproc_id AND CR.queue IN (11,12,13,14,15) AND T.outcome_is_confirmed = FALSE")

    Dim command = Me.CreateDbCommand(sql.ToString())
    command.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
    Return command
  End Function

  Public WithEvents deleteByOutcomeId As System.Data.IDbCommand

  Public WithEvents selectRootsByClaimId As System.Data.IDbCommand

  Public WithEvents selectByOutcomeId As System.Data.IDbCommand

  Public WithEvents selectByTransferAccountTransactions As System.Data.IDbCommand

  Public UpdateIsRootCommand As IDbCommand
  Public UpdatePrevNextToNullByRootId As IDbCommand

  Public UpdatePrevNextRootToNullByClaimId As IDbCommand
  Public UpdatePrevNextRootToNullByHistId As IDbCommand

  Public UpdatePrevCommand As IDbCommand
  Public UpdateNumberLineToNullByClaimIdCommand As IDbCommand

  Public WithEvents updateOutcomeIdByHistId As System.Data.IDbCommand

  Public WithEvents updateDatePaidByOutcomeIdInfo As System.Data.IDbCommand

  Public WithEvents updateSumPaidByHistId As System.Data.IDbCommand

  Public WithEvents clearOutcomeId As System.Data.IDbCommand
End Class
End Namespace
