' Builds and keeps the SQL commands that read and write rows of the DeptorsDebt table, on top of
' the connection and adapter handled by BaseDAO. The constructor hands the connection to the base
' and then creates the standard select, insert, update and delete commands plus several named
' queries, so all fields are ready once construction ends. The public Get functions instead build
' a fresh command on each call for the bidding workflow.
Imports AMA.Domain
Imports System.Text

Namespace DAO
    Public Class DeptorsDebtDAO
        Inherits BaseDAO

        Public WithEvents selectLastNumberCommand As System.Data.IDbCommand
        Public WithEvents selectDeptorsOnDateCommand As System.Data.IDbCommand
        Public WithEvents selectDeptorsCommand As System.Data.IDbCommand
        Public WithEvents selectAllForSearch As System.Data.IDbCommand
        Public WithEvents selectDebtsCollectionCommand As System.Data.IDbCommand
        Public WithEvents selectOutstandingDebtCommand As System.Data.IDbCommand
        Public WithEvents updateHasPinnedFileCommand As System.Data.IDbCommand
        Public WithEvents updateHasPinnedFileAllToFalseCommand As System.Data.IDbCommand
        Public WithEvents selectByDebitorName As System.Data.IDbCommand

        ''' <summary>
        ''' InitializeComponent runs after the base constructor because the commands it builds use
        ''' base members such as conn and oleDBDA.
        ''' </summary>
        Public Sub New(ByRef connection As System.Data.IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.oleDBDA.TableMappings.Add("Table", "DeptorsDebt")
            Me.SelectCommand = Me.CreateDbCommand("SELECT *, DebtStatus=1 AS IsExact, DebtStatus=2 AS IsWriteOff FROM DeptorsDebt WHERE ID=@id")
            Me.selectAllForSearch = Me.CreateDbCommand("SELECT *, DebtStatus=1 AS IsExact, DebtStatus=2 AS IsWriteOff FROM DeptorsDebt")
            Me.selectAllForSearch.Connection = Me.conn

            Me.selectByDebitorName = Me.CreateDbCommand("SELECT * FROM DeptorsDebt WHERE DebitorName=@DebitorName AND manproc_id=@manproc_id")
            Me.selectByDebitorName.Connection = Me.conn

            Me.SelectAllCommand = Me.CreateDbCommand("SELECT *, DebtStatus=1 AS IsExact, DebtStatus=2 AS IsWriteOff FROM DeptorsDebt WHERE (manproc_id=@manproc_id)")

            Me.InsertCommand = Me.CreateDbCommand("INSERT INTO DeptorsDebt (ID, manproc_id, DebtNumber, DebitorName, DebitorAddress, Summ, DebtDate, DebtValue, ExactSumm, ExactDate, WriteBase, WriteDate, DebtStatus, inn, debitor_ogrn, comment, author, item_sold, price_sold, date_sold, sold_contract_number, item_exclude, has_request, debt_document_reason, debt_date_reason, debt_number_reason, analyse_request_hash, analyse_data, analyse_revision, analyse_price, analyse_url, debitor_contact_id, debt_pretenzion, debt_court, debt_executive_documents, debtor_bankruptcy, debt_sale, allow_send_to_probili, sum_debited, sum_exacted, sum_repaid_debtor, has_pinned_file, in_report, recepients_to_all, recepients_to_pro, recepient_pro_json, fedresurs_class_json, region_code, bidding_stage_id, at_dm_for_bidding, deduct_json, reason_for_exclusion, not_included) VALUES (@ID, @manproc_id, @DebtNumber, @DebitorName, @DebitorAddress, @Summ, @DebtDate, @DebtValue, @ExactSumm, @ExactDate,  @WriteBase, @WriteDate, @DebtStatus, @inn, @debitor_ogrn, @comment, @author, @item_sold, @price_sold, @date_sold, @sold_contract_number, @item_exclude, @has_request, @debt_document_reason, @debt_date_reason, @debt_number_reason, @analyse_request_hash, @analyse_data, @analyse_revision, @analyse_price, @analyse_url, @debitor_contact_id, @debt_pretenzion, @debt_court, @debt_executive_documents, @debtor_bankruptcy, @debt_sale, @allow_send_to_probili, @sum_debited, @sum_exacted, @sum_repaid_debtor, @has_pinned_file, @in_report, @recepients_to_all, @recepients_to_pro, @recepient_pro_json, @fedresurs_class_json, @region_code, @bidding_stage_id, @at_dm_for_bidding, @deduct_json, @reason_for_exclusion, @not_included)")
            With Me.InsertCommand
                .AddParameterWithoutValue("ID", System.Data.DbType.Guid, 0, "ID")
                .AddParameterWithoutValue("@manproc_id", System.Data.DbType.Guid, 0, "manproc_id")
                .AddParameterWithoutValue("@DebtNumber", System.Data.DbType.Int32, 4, "DebtNumber")
                .AddParameterWithoutValue("@DebitorName", System.Data.DbType.String, 255, "DebitorName")
                .AddParameterWithoutValue("@DebitorAddress", System.Data.DbType.String, 255, "DebitorAddress")
                .AddParameterWithoutValue("@Summ", System.Data.DbType.Double, 8, "Summ")
                .AddParameterWithoutValue("@DebtDate", System.Data.DbType.DateTime, 0, "DebtDate")
                .AddParameterWithoutValue("@DebtValue", System.Data.DbType.Double, 8, "DebtValue")
                .AddParameterWithoutValue("@ExactSumm", System.Data.DbType.Double, 8, "ExactSumm")
                .AddParameterWithoutValue("@ExactDate", System.Data.DbType.DateTime, 0, "ExactDate")
                .AddParameterWithoutValue("@WriteBase", System.Data.DbType.String, 255, "WriteBase")
                .AddParameterWithoutValue("@WriteDate", System.Data.DbType.DateTime, 0, "WriteDate")
                .AddParameterWithoutValue("@DebtStatus", System.Data.DbType.Int32, 1, "DebtStatus")
                .AddParameterWithoutValue("@inn", System.Data.DbType.String, 50, "inn")
                .AddParameterWithoutValue("@debitor_ogrn", System.Data.DbType.String, 50, "debitor_ogrn")
                .AddParameterWithoutValue("@comment", System.Data.DbType.String, 0, "comment")
                .AddParameterWithoutValue("@author", System.Data.DbType.Guid, 0, "author")
                .AddParameterWithoutValue("@item_sold", System.Data.DbType.Boolean, 1, "item_sold")
                .AddParameterWithoutValue("@price_sold", System.Data.DbType.Double, 8, "price_sold")
                .AddParameterWithoutValue("@date_sold", System.Data.DbType.DateTime, 0, "date_sold")
                .AddParameterWithoutValue("@sold_contract_number", System.Data.DbType.String, 50, "sold_contract_number")
                .AddParameterWithoutValue("@item_exclude", System.Data.DbType.Boolean, 1, "item_exclude")
                .AddParameterWithoutValue("@has_request", System.Data.DbType.Boolean, 1, "has_request")
                .AddParameterWithoutValue("@debt_document_reason", System.Data.DbType.String, 255, "debt_document_reason")
                .AddParameterWithoutValue("@debt_date_reason", System.Data.DbType.DateTime, 0, "debt_date_reason")
                .AddParameterWithoutValue("@debt_number_reason", System.Data.DbType.String, 255, "debt_number_reason")
                .AddParameterWithoutValue("@analyse_request_hash", System.Data.DbType.String, 32, "analyse_request_hash")
                .AddParameterWithoutValue("@analyse_data", System.Data.DbType.String, 0, "analyse_data")
                .AddParameterWithoutValue("@analyse_revision", System.Data.DbType.Int32, 8, "analyse_revision")
                .AddParameterWithoutValue("@analyse_price", System.Data.DbType.String, 0, "analyse_price")
                .AddParameterWithoutValue("@analyse_url", System.Data.DbType.String, 0, "analyse_url")
                .AddParameterWithoutValue("@debitor_contact_id", System.Data.DbType.Guid, 0, "debitor_contact_id")
                .AddParameterWithoutValue("@debt_pretenzion", System.Data.DbType.String, 0, "debt_pretenzion")
                .AddParameterWithoutValue("@debt_court", System.Data.DbType.String, 0, "debt_court")
                .AddParameterWithoutValue("@debt_executive_documents", System.Data.DbType.String, 0, "debt_executive_documents")
                .AddParameterWithoutValue("@debtor_bankruptcy", System.Data.DbType.String, 0, "debtor_bankruptcy")
                .AddParameterWithoutValue("@debt_sale", System.Data.DbType.String, 0, "debt_sale")
                .AddParameterWithoutValue("@allow_send_to_probili", System.Data.DbType.Boolean, 1, "allow_send_to_probili")
                .AddParameterWithoutValue("@sum_debited", System.Data.DbType.Double, 8, "sum_debited")
                .AddParameterWithoutValue("@sum_exacted", System.Data.DbType.Double, 8, "sum_exacted")
                .AddParameterWithoutValue("@sum_repaid_debtor", System.Data.DbType.Double, 8, "sum_repaid_debtor")
                .AddParameterWithoutValue("@has_pinned_file", System.Data.DbType.Boolean, 0, "has_pinned_file")
                .AddParameterWithoutValue("@in_report", System.Data.DbType.Boolean, 0, "in_report")
                .AddParameterWithoutValue("@recepients_to_all", System.Data.DbType.Boolean, 0, "recepients_to_all")
                .AddParameterWithoutValue("@recepients_to_pro", System.Data.DbType.Boolean, 0, "recepients_to_pro")
                .AddParameterWithoutValue("@recepient_pro_json", System.Data.DbType.String, 0, "recepient_pro_json")
                .AddParameterWithoutValue("@fedresurs_class_json", System.Data.DbType.String, 0, "fedresurs_class_json")
                .AddParameterWithoutValue("@region_code", System.Data.DbType.Int16, 0, "region_code")
                .AddParameterWithoutValue("@bidding_stage_id", System.Data.DbType.Int16, 0, "bidding_stage_id")
                .AddParameterWithoutValue("@at_dm_for_bidding", System.Data.DbType.Boolean, 0, "at_dm_for_bidding")
                .AddParameterWithoutValue("@deduct_json", System.Data.DbType.String, 0, "deduct_json")
                .AddParameterWithoutValue("@reason_for_exclusion", System.Data.DbType.String, 0, "reason_for_exclusion")
                .AddParameterWithoutValue("@not_included", System.Data.DbType.Boolean, 0, "not_included")
            End With

            Me.UpdateCommand = Me.CreateDbCommand("UPDATE DeptorsDebt SET manproc_id=@manproc_id, DebtNumber=@DebtNumber, DebitorName=@DebitorName, DebitorAddress=@DebitorAddress, Summ=@Summ, DebtDate=@DebtDate, DebtValue=@DebtValue, ExactSumm=@ExactSumm, ExactDate=@ExactDate, WriteBase=@WriteBase, WriteDate=@WriteDate, DebtStatus=@DebtStatus, inn=@inn, debitor_ogrn=@debitor_ogrn, comment=@comment, author=@author, item_sold=@item_sold, price_sold=@price_sold, date_sold=@date_sold, sold_contract_number=@sold_contract_number, item_exclude=@item_exclude, has_request = @has_request, debt_document_reason = @debt_document_reason, debt_date_reason = @debt_date_reason, debt_number_reason = @debt_number_reason, analyse_request_hash = @analyse_request_hash, analyse_data = @analyse_data, analyse_revision = @analyse_revision, analyse_price = @analyse_price, analyse_url = @analyse_url, debitor_contact_id = @debitor_contact_id, debt_pretenzion = @debt_pretenzion, debt_court = @debt_court, debt_executive_documents = @debt_executive_documents, debtor_bankruptcy = @debtor_bankruptcy, debt_sale = @debt_sale, allow_send_to_probili = @allow_send_to_probili, sum_debited = @sum_debited, sum_exacted = @sum_exacted, sum_repaid_debtor = @sum_repaid_debtor, has_pinned_file = @has_pinned_file, in_report = @in_report, recepients_to_all = @recepients_to_all, recepients_to_pro = @recepients_to_pro, recepient_pro_json = @recepient_pro_json, fedresurs_class_json = @fedresurs_class_json, region_code = @region_code, bidding_stage_id = @bidding_stage_id, at_dm_for_bidding = @at_dm_for_bidding, deduct_json = @deduct_json, reason_for_exclusion = @reason_for_exclusion, not_included = @not_included, method_implementation = @method_implementation, is_sale_paid = @is_sale_paid WHERE ID=@id")
            With Me.UpdateCommand
                .AddParameterWithoutValue("@manproc_id", System.Data.DbType.Guid, 0, "manproc_id")
                .AddParameterWithoutValue("@DebtNumber", System.Data.DbType.Int32, 4, "DebtNumber")
                .AddParameterWithoutValue("@DebitorName", System.Data.DbType.String, 255, "DebitorName")
                .AddParameterWithoutValue("@DebitorAddress", System.Data.DbType.String, 255, "DebitorAddress")
                .AddParameterWithoutValue("@Summ", System.Data.DbType.Double, 8, "Summ")
                .AddParameterWithoutValue("@DebtDate", System.Data.DbType.DateTime, 0, "DebtDate")
                .AddParameterWithoutValue("@DebtValue", System.Data.DbType.Double, 8, "DebtValue")
                .AddParameterWithoutValue("@ExactSumm", System.Data.DbType.Double, 8, "ExactSumm")
                .AddParameterWithoutValue("@ExactDate", System.Data.DbType.DateTime, 0, "ExactDate")
                .AddParameterWithoutValue("@WriteBase", System.Data.DbType.String, 255, "WriteBase")
                .AddParameterWithoutValue("@WriteDate", System.Data.DbType.DateTime, 0, "WriteDate")
                .AddParameterWithoutValue("@DebtStatus", System.Data.DbType.Int32, 1, "DebtStatus")
                .AddParameterWithoutValue("@inn", System.Data.DbType.String, 50, "inn")
                .AddParameterWithoutValue("@debitor_ogrn", System.Data.DbType.String, 50, "debitor_ogrn")
                .AddParameterWithoutValue("@comment", System.Data.DbType.String, 0, "comment")
                .AddParameterWithoutValue("@author", System.Data.DbType.Guid, 0, "author")
                .AddParameterWithoutValue("@item_sold", System.Data.DbType.Boolean, 1, "item_sold")
                .AddParameterWithoutValue("@price_sold", System.Data.DbType.Double, 8, "price_sold")
                .AddParameterWithoutValue("@date_sold", System.Data.DbType.DateTime, 0, "date_sold")
                .AddParameterWithoutValue("@sold_contract_number", System.Data.DbType.String, 50, "sold_contract_number")
                .AddParameterWithoutValue("@item_exclude", System.Data.DbType.Boolean, 1, "item_exclude")
                .AddParameterWithoutValue("@has_request", System.Data.DbType.Boolean, 1, "has_request")
                .AddParameterWithoutValue("@debt_document_reason", System.Data.DbType.String, 255, "debt_document_reason")
                .AddParameterWithoutValue("@debt_date_reason", System.Data.DbType.DateTime, 0, "debt_date_reason")
                .AddParameterWithoutValue("@debt_number_reason", System.Data.DbType.String, 255, "debt_number_reason")
                .AddParameterWithoutValue("@analyse_request_hash", System.Data.DbType.String, 32, "analyse_request_hash")
                .AddParameterWithoutValue("@analyse_data", System.Data.DbType.String, 0, "analyse_data")
                .AddParameterWithoutValue("@analyse_revision", System.Data.DbType.Int32, 8, "analyse_revision")
                .AddParameterWithoutValue("@analyse_price", System.Data.DbType.String, 0, "analyse_price")
                .AddParameterWithoutValue("@analyse_url", System.Data.DbType.String, 0, "analyse_url")
                .AddParameterWithoutValue("@debitor_contact_id", System.Data.DbType.Guid, 0, "debitor_contact_id")
                .AddParameterWithoutValue("@debt_pretenzion", System.Data.DbType.String, 0, "debt_pretenzion")
                .AddParameterWithoutValue("@debt_court", System.Data.DbType.String, 0, "debt_court")
                .AddParameterWithoutValue("@debt_executive_documents", System.Data.DbType.String, 0, "debt_executive_documents")
                .AddParameterWithoutValue("@debtor_bankruptcy", System.Data.DbType.String, 0, "debtor_bankruptcy")
                .AddParameterWithoutValue("@debt_sale", System.Data.DbType.String, 0, "debt_sale")
                .AddParameterWithoutValue("@allow_send_to_probili", System.Data.DbType.Boolean, 1, "allow_send_to_probili")
                .AddParameterWithoutValue("@sum_debited", System.Data.DbType.Double, 8, "sum_debited")
                .AddParameterWithoutValue("@sum_exacted", System.Data.DbType.Double, 8, "sum_exacted")
                .AddParameterWithoutValue("@sum_repaid_debtor", System.Data.DbType.Double, 8, "sum_repaid_debtor")
                .AddParameterWithoutValue("@has_pinned_file", System.Data.DbType.Boolean, 0, "has_pinned_file")
                .AddParameterWithoutValue("@in_report", System.Data.DbType.Boolean, 0, "in_report")
                .AddParameterWithoutValue("@recepients_to_all", System.Data.DbType.Boolean, 0, "recepients_to_all")
                .AddParameterWithoutValue("@recepients_to_pro", System.Data.DbType.Boolean, 0, "recepients_to_pro")
                .AddParameterWithoutValue("@recepient_pro_json", System.Data.DbType.String, 0, "recepient_pro_json")
                .AddParameterWithoutValue("@fedresurs_class_json", System.Data.DbType.String, 0, "fedresurs_class_json")
                .AddParameterWithoutValue("@region_code", System.Data.DbType.Int16, 0, "region_code")
                .AddParameterWithoutValue("@bidding_stage_id", System.Data.DbType.Int16, 0, "bidding_stage_id")
                .AddParameterWithoutValue("@at_dm_for_bidding", System.Data.DbType.Boolean, 0, "at_dm_for_bidding")
                .AddParameterWithoutValue("@deduct_json", System.Data.DbType.String, 0, "deduct_json")
                .AddParameterWithoutValue("@reason_for_exclusion", System.Data.DbType.String, 0, "reason_for_exclusion")
                .AddParameterWithoutValue("@not_included", System.Data.DbType.Boolean, 0, "not_included")
                .AddParameterWithoutValue("@method_implementation", System.Data.DbType.String, 255, "method_implementation")
                .AddParameterWithoutValue("@is_sale_paid", System.Data.DbType.Boolean, 0, "is_sale_paid")
                .AddParameterWithoutValue("@id", System.Data.DbType.Guid, 0, "ID")
            End With
            Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM DeptorsDebt WHERE (id=@id)")
            Me.selectLastNumberCommand = Me.CreateDbCommand("SELECT MAX(DebtNumber) FROM DeptorsDebt WHERE manproc_id=@manproc_id")
            selectDeptorsOnDateCommand = Me.CreateDbCommand("SELECT * FROM DeptorsDebt WHERE manproc_id=@manproc_id and DebtStatus=0 and DebtDate<=@date_pick")
            selectDeptorsCommand = Me.CreateDbCommand("SELECT *, DebtStatus=1 AS IsExact, DebtStatus=2 AS IsWriteOff FROM DeptorsDebt WHERE manproc_id=@manproc_id")
            selectDebtsCollectionCommand = Me.CreateDbCommand("SELECT *, DebtStatus=1 AS IsExact, DebtStatus=2 AS IsWriteOff FROM DeptorsDebt WHERE manproc_id = @manproc_id and DebtStatus = 1 AND ExactDate <= @date_pick")
            updateHasPinnedFileCommand = Me.CreateDbCommand("UPDATE DeptorsDebt SET has_pinned_file=@has_pinned_file WHERE id=@id")
            updateHasPinnedFileAllToFalseCommand = Me.CreateDbCommand("UPDATE DeptorsDebt SET has_pinned_file=@has_pinned_file")
            selectOutstandingDebtCommand = Me.CreateDbCommand("SELECT * FROM DeptorsDebt WHERE manproc_id=@manproc_id AND (DebtStatus = 0 OR (DebtStatus = 1 AND ExactSumm < Summ)) AND item_exclude = False")
        End Sub

        Public Function GetLoadBiddingRecepientsCommand() As System.Data.IDbCommand
            Dim sb As New System.Text.StringBuilder
            sb.Append("SELECT ID, recepients_to_all, recepients_to_pro, recepient_pro_json ")
            sb.Append("FROM DeptorsDebt ")
            sb.Append("WHERE manproc_id = @manproc_id")
            GetLoadBiddingRecepientsCommand = CreateDbCommand(sb.ToString)
        End Function

        ''' <summary>
        ''' The parameters carry source column names but no values, so an adapter can fill them per
        ''' row during an update. They are added in the order their placeholders appear, which
        ''' matters for providers that bind by position.
        ''' </summary>
        Public Function GetUpdateBiddingRecepientsCommand() As System.Data.IDbCommand
            Dim sb As New System.Text.StringBuilder
            sb.Append("UPDATE DeptorsDebt ")
            sb.Append("SET recepients_to_all = @recepients_to_all, ")
            sb.Append("recepients_to_pro = @recepients_to_pro, ")
            sb.Append("recepient_pro_json = @recepient_pro_json ")
            sb.Append("WHERE ID = @id")
            Dim cmd As System.Data.IDbCommand = CreateDbCommand(sb.ToString)
            With cmd
                .AddParameterWithoutValue("@recepients_to_all", System.Data.DbType.Boolean, 0, "recepients_to_all")
                .AddParameterWithoutValue("@recepients_to_pro", System.Data.DbType.Boolean, 0, "recepients_to_pro")
                .AddParameterWithoutValue("@recepient_pro_json", System.Data.DbType.String, 0, "recepient_pro_json")
                .AddParameterWithoutValue("@id", System.Data.DbType.Guid, 0, "ID")
            End With
            Return cmd
        End Function

        ''' <summary>
        ''' Returns just the ID and flag pairs for one manproc_id, with the parameter value already
        ''' bound.
        ''' </summary>
        Public Function GetDMItemsForBiddingIdsAndStatus(manprocId As Guid) As System.Data.IDbCommand
            Dim sb As New System.Text.StringBuilder
            sb.Append("SELECT ID, at_dm_for_bidding FROM DeptorsDebt ")
            sb.Append("WHERE manproc_id = @manproc_id")
            Dim cmd As System.Data.IDbCommand = CreateDbCommand(sb.ToString())
            With cmd
                .AddParameterWithValue("manproc_id", manprocId, System.Data.DbType.Guid)
            End With
            Return cmd
        End Function

        Public Function GetUpdateAtDmForBiddingByItemIdCommand(atDmForBidding As Boolean, idArray As IEnumerable(Of Guid)) As System.Data.IDbCommand
            Dim id As Guid
            Dim i As Int32
            Dim c As Int32
            Dim sb As New System.Text.StringBuilder
            sb.Append("UPDATE DeptorsDebt SET at_dm_for_bidding = @at_dm_for_bidding ")
            c = idArray.Count
            If c > 0 Then
                sb.Append("WHERE (")
                For i = 1 To c
                    sb.AppendFormat("ID=@id{0}", i)
                    If i < c Then
                        sb.Append(" OR ")
                    End If
                Next
                sb.Append(")")
            Else
                ' An empty id list yields a condition that matches nothing, so no row is changed
                ' instead of every row.
                sb.Append("WHERE 1 = 0")
            End If
            Dim cmd As System.Data.IDbCommand = CreateDbCommand(sb.ToString)
            With cmd
                .AddParameterWithValue("@at_dm_for_bidding", atDmForBidding, System.Data.DbType.Boolean)
                If c > 0 Then
                    i = 1
                    For Each id In idArray
                        .AddParameterWithValue(String.Format("@id{0}", i), id, System.Data.DbType.Guid)
                        i = i + 1
                    Next
                End If
            End With
            Return cmd
        End Function

        ''' <summary>
        ''' Selects debts offered to all recipients, or to chosen ones when a recipient list exists,
        ''' and skips rows without an inn. Each row is tagged with the DeptorsDebt system group id.
        ''' </summary>
        Public Function GetDatamartItemsForBiddingCommand(manprocId As Guid)
            Dim sb As New System.Text.StringBuilder
            Dim isPgSql As Boolean = DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL
            sb.Append("SELECT ")
            sb.Append("ID as item_id, DebitorName as name, ")
            sb.Append("recepients_to_all as recepient_all, ")
            sb.Append("recepients_to_pro as recepient_pro, ")
            sb.Append("recepient_pro_json, fedresurs_class_json, ")
            sb.Append("region_code, 5 as category_id, bidding_stage_id, ")
            sb.Append("DebitorAddress as debitor_address, inn as debitor_inn, ")
            sb.Append("@debt_group_id as group_id, ")
            sb.Append("comment, debtvalue as price_estimation, ")
            ' On PostgreSQL both IIF branches are cast to numeric so the result types agree. The
            ' remaining price is Summ minus ExactSumm, sum_debited and sum_repaid_debtor: for
            ' example 1000 − 300 − 100 − 50 = 550. A sold item gives 0.
            If isPgSql Then
                sb.Append("IIF(item_sold, (0)::numeric, (Summ - ExactSumm - sum_debited - sum_repaid_debtor)::numeric) as price_permanent, ")
            Else
                sb.Append("IIF(item_sold, 0, Summ - ExactSumm - sum_debited - sum_repaid_debtor) as price_permanent, ")
            End If
            sb.Append("TRUE as is_debtor_debt ")
            sb.Append("FROM DeptorsDebt ")
            sb.Append("WHERE (recepients_to_all = TRUE OR (recepients_to_pro = TRUE AND recepient_pro_json IS NOT NULL)) ")
            sb.Append("AND manproc_id = @manproc_id AND inn IS NOT NULL")
            Dim cmd As System.Data.IDbCommand = CreateDbCommand(sb.ToString)
            With cmd
                .AddParameterWithValue("@debt_group_id", DBCommon.GetGuid(DBCommon.SystemItemGroups.DeptorsDebt), System.Data.DbType.Guid)
                .AddParameterWithValue("@manproc_id", manprocId, System.Data.DbType.Guid)
            End With
            Return cmd
        End Function
    End Class
End Namespace
