' Data access for the ItemList table, built on BaseDAO. The constructor prepares a fixed set of
' public commands, with SQL and column-bound parameters, that callers execute or hand to a data
' adapter. The Get… functions instead build a new command on each call, mostly with parameter
' values already filled in. Some SQL is chosen per database: Access or PostgreSQL.
Imports GALRIRIX.AMA.Domain
Imports Morpher

Namespace DAO
Public Class ItemListDAO
    Inherits BaseDAO

    Public WithEvents selectAllForSearchCommand As IDbCommand
    Public WithEvents selectGroupCommand As IDbCommand
    Public WithEvents selectAllByGroupCommand As IDbCommand
    Public WithEvents selectGroupTagCommand As IDbCommand
    Public WithEvents deleteGroupCommand As IDbCommand
    ''' <summary>
    ''' Orders by item_number descending and keeps the first row, so it yields the row with the
    ''' highest number among non-personal items, or no row when there are none.
    ''' </summary>
    Public WithEvents selectLastItemNumberCommand As IDbCommand
    ''' <summary>
    ''' Returns COUNT(*) of non-personal items in one procedure that share both item_number and
    ''' name; a result above zero means a matching entry already exists.
    ''' </summary>
    Public WithEvents selectCheckForSimilarCommand As IDbCommand

    Public WithEvents selectBySystemGroupCommand As IDbCommand
    Public WithEvents selectCountByBankCommand As IDbCommand

    Public WithEvents selectCashAssetsByAccountId As IDbCommand

    ''' <summary>
    ''' The valuta filter keeps NULL and empty values explicitly, because a &lt;&gt; comparison
    ''' against NULL is never true and would otherwise drop those rows.
    ''' </summary>
    Public WithEvents selectAllItemList As IDbCommand
    Public WithEvents selectValutaByManprocId As IDbCommand
    Public WithEvents selectAllForIGItemList As IDbCommand
    Public WithEvents selectAllItemForKMAndIG As IDbCommand
    Public WithEvents selectAllCustomGroupIG As IDbCommand
    Public WithEvents selectAllByManprocIdAndGroupId As IDbCommand
    Public WithEvents selectMortgageItemByManProcId As IDbCommand

    Public WithEvents selectClaimIdCommand As IDbCommand

    Public WithEvents selectManprocIdAndIsPersonalCommand As IDbCommand

    Public WithEvents selectByGroupForPhysicCommand As IDbCommand
    ''' <summary>
    ''' Moves items from one claim to another in every procedure; updateCreditorIdByManProcIdCommand
    ''' limits the same change to one manproc_id.
    ''' </summary>
    Public WithEvents updateCreditorClaimIdCommand As IDbCommand
    Public WithEvents updateCreditorIdByManProcIdCommand As IDbCommand
    Public WithEvents cleanClaimIdByClaimIdCommand As IDbCommand

    Public WithEvents updateHasPinnedFileCommand As IDbCommand
    ''' <summary>
    ''' Has no WHERE clause, so it sets has_pinned_file on every row of ItemList, in every
    ''' procedure.
    ''' </summary>
    Public WithEvents updateHasPinnedFileAllToFalseCommand As IDbCommand

    Public WithEvents MergedCommand As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()

        oleDBDA.TableMappings.Add("Table", "ItemList")
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM (SELECT IL.item_id, IL.manproc_id, IL.group_id, (select name from ItemGroup where group_id = IL.group_id) AS g_name, (select iscustom from ItemGroup where group_id = IL.group_id) AS g_iscustom, IL.item_number, IL.name, IL.inventory_number, IL.made_year, IL.quantity, IL.price_balance, IL.price_permanent, IL.price_estimation, IL.price_sold, IL.Date_sold, IL.item_exclude, IL.item_deposit, IL.item_sold, IL.comment, IL.claim_id, IL.is_canceled, IL.sold_contract_number, IL.item_sum, IL.valuta, IL.bank, IL.type6, IL.is_write_off, IL.write_off_reason, IL.write_off_date, IL.is_available, IL.at_balance, IL.tag, IL.json, IL.has_pinned_file, IL.at_dm_for_bidding, IL.recepient_all, IL.recepient_pro, IL.recepient_pro_json, IL.category_id, IL.bidding_stage_id, IL.fedresurs_class_json, IL.owned_by_mortgagee, IL.owned_by_reason, IL.owned_by_price, IL.region_code, IL.reason_for_exclusion, IL.method_implementation, IL.is_sale_paid FROM ItemList as IL WHERE IL.manproc_id=@manproc_id AND IL.is_personal = False) sub ORDER BY g_name, name")
        Me.SelectCommand = conn.CreateCommand()
        Me.SelectCommand.CommandText = "SELECT * FROM ItemList as IL WHERE IL.item_id=@item_id "
        selectAllByManprocIdAndGroupId = Me.CreateDbCommand("SELECT * FROM ItemList WHERE manproc_id = @manproc_id AND group_id = @group_id")
        selectMortgageItemByManProcId = Me.CreateDbCommand("SELECT * FROM ItemList WHERE manproc_id = @manproc_id AND item_deposit = True")

        selectAllForSearchCommand = conn.CreateCommand()
        selectAllForSearchCommand.CommandText = "SELECT * FROM (SELECT IL.item_id, IL.manproc_id, IL.group_id, (select name from ItemGroup where group_id = IL.group_id) AS g_name, (select iscustom from ItemGroup where group_id = IL.group_id) AS g_iscustom, IL.item_number, IL.name, IL.inventory_number, IL.made_year, IL.quantity, IL.price_balance, IL.price_permanent, IL.price_estimation, IL.price_sold, IL.Date_sold, IL.item_exclude, IL.item_deposit, IL.item_sold, IL.comment, IL.claim_id, IL.is_canceled, IL.sold_contract_number, IL.item_sum, IL.valuta, IL.bank, IL.type6, IL.is_write_off, IL.write_off_reason, IL.write_off_date, IL.is_available, IL.at_balance, IL.tag, IL.has_pinned_file, IL.at_dm_for_bidding, IL.owned_by_mortgagee, IL.owned_by_reason, IL.owned_by_price, IL.reason_for_exclusion FROM ItemList as IL WHERE IL.is_personal = False) sub ORDER BY g_name, name"

        selectGroupCommand = conn.CreateCommand()
        selectGroupCommand.CommandText = "SELECT * FROM ItemList as IL WHERE IL.manproc_id=@manproc_id AND IL.group_id = @group_id ORDER BY IL.item_number"
        selectAllByGroupCommand = Me.CreateDbCommand("SELECT * FROM ItemList as IL WHERE IL.group_id = @group_id ORDER BY IL.item_number")
        selectGroupTagCommand = conn.CreateCommand()
        selectGroupTagCommand.CommandText = "SELECT * FROM ItemList as IL WHERE IL.manproc_id=@manproc_id AND IL.group_id = @group_id AND IL.tag= @tag AND IL.is_personal = False ORDER BY IL.item_number"

        selectLastItemNumberCommand = Me.CreateDbCommand("SELECT TOP 1 * FROM ItemList as IL WHERE IL.manproc_id=@manproc_id AND IL.is_personal = False ORDER BY item_number DESC")

        selectCheckForSimilarCommand = conn.CreateCommand()
        selectCheckForSimilarCommand.CommandText = "SELECT COUNT(*) FROM ItemList as IL WHERE IL.manproc_id=@manproc_id AND IL.item_number=@item_number AND IL.name=@name AND IL.is_personal = False"
        With selectCheckForSimilarCommand
            .AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
            .AddParameterWithoutValue("@item_number", DbType.Int64, 0, ParameterDirection.Input, False, 10, 0, "item_number", DataRowVersion.Current)
            .AddParameterWithoutValue("@name", DbType.String, 255, "name")
        End With
        selectAllItemForKMAndIG = Me.CreateDbCommand("SELECT * FROM (SELECT IL.item_id, IL.manproc_id, IL.group_id, (select name from ItemGroup where group_id = IL.group_id) AS g_name, (select iscustom from ItemGroup where group_id = IL.group_id) AS g_iscustom, IL.item_number, IL.name, IL.inventory_number, IL.made_year, IL.quantity, IL.price_balance, IL.price_permanent, IL.price_estimation, IL.price_sold, IL.Date_sold, IL.item_exclude, IL.item_deposit, IL.item_sold, IL.comment, IL.claim_id, IL.is_canceled, IL.sold_contract_number, IL.item_sum, IL.valuta, IL.bank, IL.type6, IL.is_write_off, IL.write_off_reason, IL.write_off_date, IL.is_available, IL.at_balance, IL.tag, IL.json, IL.has_pinned_file, IL.is_personal, IL.report_string, IL.inventory_report, price_manager, IL.category_id, IL.bidding_stage_id, IL.region_code, IL.recepient_all, IL.recepient_pro, IL.recepient_pro_json, IL.fedresurs_class_json, IL.at_dm_for_bidding, IL.owned_by_mortgagee, IL.owned_by_reason, IL.owned_by_price, IL.reason_for_exclusion FROM ItemList as IL WHERE IL.manproc_id=@manproc_id) sub ORDER BY g_name, name")

        selectBySystemGroupCommand = conn.CreateCommand()
        selectBySystemGroupCommand.CommandText = "SELECT IL.* FROM ItemList IL INNER JOIN ItemGroup IG ON IG.group_id = IL.group_id WHERE IL.manproc_id = @old_manproc_id AND IL.is_personal = False AND NOT IG.iscustom"

        selectClaimIdCommand = conn.CreateCommand()
        selectClaimIdCommand.CommandText = "SELECT * FROM (SELECT IL.item_id, IL.manproc_id, IL.group_id, (select name from ItemGroup where group_id = IL.group_id) AS g_name, (select iscustom from ItemGroup where group_id = IL.group_id) AS g_iscustom, IL.item_number, IL.name, IL.inventory_number, IL.made_year, IL.quantity, IL.price_balance, IL.price_permanent, IL.price_estimation, IL.price_sold, IL.Date_sold, IL.item_exclude, IL.item_deposit, IL.item_sold, IL.comment, IL.claim_id, IL.is_canceled, IL.sold_contract_number, IL.item_sum, IL.valuta, IL.bank, IL.type6, IL.is_write_off, IL.write_off_reason, IL.write_off_date, IL.is_available, IL.at_balance, IL.tag, IL.json, IL.has_pinned_file, IL.is_personal, IL.report_string, IL.inventory_report, IL.price_manager, IL.owned_by_mortgagee, IL.owned_by_reason, IL.owned_by_price, IL.reason_for_exclusion FROM ItemList as IL WHERE IL.claim_id = @claim_id AND IL.item_deposit AND IL.is_personal = False) sub ORDER BY sub.item_number"

        selectManprocIdAndIsPersonalCommand = conn.CreateCommand()
        selectManprocIdAndIsPersonalCommand.CommandText = "SELECT * FROM (SELECT IL.item_id, IL.manproc_id, IL.group_id, (select name from ItemGroup where group_id = IL.group_id) AS g_name, (select iscustom from ItemGroup where group_id = IL.group_id) AS g_iscustom, IL.item_number, IL.name, IL.price_balance, IL.json, IL.is_personal, IL.price_manager, IL.owned_by_mortgagee, IL.owned_by_reason, IL.owned_by_price, IL.reason_for_exclusion FROM ItemList as IL WHERE IL.manproc_id = @manproc_id AND IL.is_personal = TRUE) sub ORDER BY sub.item_number"

        selectByGroupForPhysicCommand = conn.CreateCommand()
        selectByGroupForPhysicCommand.CommandText = "SELECT IL.* FROM ItemList IL INNER JOIN ItemGroup IG ON IG.group_id = IL.group_id WHERE IL.manproc_id = @old_manproc_id AND IL.is_personal = True"

        selectAllCustomGroupIG = Me.CreateDbCommand("SELECT IL.* FROM ItemList IL INNER JOIN ItemGroup IG ON IG.group_id = IL.group_id WHERE IL.manproc_id = @manproc_id AND IG.iscustom = TRUE AND IG.is_personal_property_group = TRUE AND IL.is_personal = TRUE")

        Me.InsertCommand = conn.CreateCommand()
        Me.InsertCommand.CommandText = "INSERT INTO ItemList(item_id, manproc_id, group_id, item_number, name, inventory_number, made_year, quantity, price_balance, price_permanent, price_estimation, price_sold, item_exclude, item_deposit, item_sold, comment, claim_id, date_sold, is_canceled, sold_contract_number, item_sum, valuta, bank, type6, is_write_off, write_off_reason, write_off_date, is_available, at_balance, author, tag, json, has_pinned_file, is_personal, report_string, inventory_report, price_manager, category_id, bidding_stage_id, region_code, recepient_all, recepient_pro, recepient_pro_json, fedresurs_class_json, at_dm_for_bidding, owned_by_mortgagee, owned_by_reason, owned_by_price, reason_for_exclusion, method_implementation, is_sale_paid) VALUES  (@item_id, @manproc_id, @group_id, @item_number, @name, @inventory_number, @made_year, @quantity, @price_balance, @price_permanent, @price_estimation, @price_sold, @item_exclude, @item_deposit, @item_sold, @comment, @claim_id, @date_sold, @is_canceled, @sold_contract_number, @item_sum, @valuta, @bank, @type6, @is_write_off, @write_off_reason, @write_off_date, @is_available, @at_balance, @author, @tag, @json, @has_pinned_file, @is_personal, @report_string, @inventory_report, @price_manager, @category_id, @bidding_stage_id, @region_code, @recepient_all, @recepient_pro, @recepient_pro_json, @fedresurs_class_json, @at_dm_for_bidding, @owned_by_mortgagee, @owned_by_reason, @owned_by_price, @reason_for_exclusion, @method_implementation, @is_sale_paid)"

        With Me.InsertCommand
            .AddParameterWithoutValue("@item_id", DbType.Guid, 0, "item_id")
            .AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
            .AddParameterWithoutValue("@group_id", DbType.Guid, 0, "group_id")
            .AddParameterWithoutValue("@item_number", DbType.Int64, 0, "item_number")
            .AddParameterWithoutValue("@name", DbType.String, 255, "name")
            .AddParameterWithoutValue("@inventory_number", DbType.String, 50, "inventory_number")
            .AddParameterWithoutValue("@made_year", DbType.Int32, 0, "made_year")
            .AddParameterWithoutValue("@quantity", DbType.Double, 0, "quantity")
            .AddParameterWithoutValue("@price_balance", DbType.Double, 0, "price_balance")
            .AddParameterWithoutValue("@price_permanent", DbType.Double, 0, "price_permanent")
            .AddParameterWithoutValue("@price_estimation", DbType.Double, 0, "price_estimation")
            .AddParameterWithoutValue("@price_sold", DbType.Double, 0, "price_sold")
            .AddParameterWithoutValue("@item_exclude", DbType.Boolean, 2, "item_exclude")
            .AddParameterWithoutValue("@item_deposit", DbType.Boolean, 2, "item_deposit")
            .AddParameterWithoutValue("@item_sold", DbType.Boolean, 2, "item_sold")
            .AddParameterWithoutValue("@comment", DbType.String, 0, "comment")
            .AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")
            .AddParameterWithoutValue("@date_sold", DbType.Date, 0, "date_sold")
            .AddParameterWithoutValue("@is_canceled", DbType.Boolean, 2, "is_canceled")
            .AddParameterWithoutValue("@sold_contract_number", DbType.String, 255, "sold_contract_number")
            .AddParameterWithoutValue("@item_sum", DbType.Double, 0, "item_sum")
            .AddParameterWithoutValue("@valuta", DbType.String, 255, "valuta")
            .AddParameterWithoutValue("@bank", DbType.Guid, 0, "bank")
            .AddParameterWithoutValue("@type6", DbType.Int32, 0, "type6")
            .AddParameterWithoutValue("@is_write_off", DbType.Boolean, 2, "is_write_off")
            .AddParameterWithoutValue("@write_off_reason", DbType.String, 255, "write_off_reason")
            .AddParameterWithoutValue("@write_off_date", DbType.Date, 0, "write_off_date")
            .AddParameterWithoutValue("@is_available", DbType.Boolean, 2, "is_available")
            .AddParameterWithoutValue("@at_balance", DbType.Boolean, 2, "at_balance")
            .AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
            .AddParameterWithoutValue("@tag", DbType.Int64, 0, "tag")
            .AddParameterWithoutValue("@json", DbType.String, 0, "json")
            .AddParameterWithoutValue("@has_pinned_file", DbType.Boolean, 0, "has_pinned_file")
            .AddParameterWithoutValue("@is_personal", DbType.Boolean, 0, "is_personal")
            .AddParameterWithoutValue("@report_string", DbType.String, 0, "report_string")
            .AddParameterWithoutValue("@inventory_report", DbType.String, 0, "inventory_report")
            .AddParameterWithoutValue("@price_manager", DbType.Double, 0, ParameterDirection.Input, False, 18, 2, "price_manager", DataRowVersion.Current)
            .AddParameterWithoutValue("@category_id", DbType.Int16, 0, "category_id")
            .AddParameterWithoutValue("@bidding_stage_id", DbType.Int16, 0, "bidding_stage_id")
            .AddParameterWithoutValue("@region_code", DbType.Int16, 0, "region_code")
            .AddParameterWithoutValue("@recepient_all", DbType.Boolean, 0, "recepient_all")
            .AddParameterWithoutValue("@recepient_pro", DbType.Boolean, 0, "recepient_pro")
            .AddParameterWithoutValue("@recepient_pro_json", DbType.String, 0, "recepient_pro_json")
            .AddParameterWithoutValue("@fedresurs_class_json", DbType.String, 0, "fedresurs_class_json")
            .AddParameterWithoutValue("@at_dm_for_bidding", DbType.Boolean, 0, "at_dm_for_bidding")
            .AddParameterWithoutValue("@owned_by_mortgagee", DbType.Boolean, 0, "owned_by_mortgagee")
            .AddParameterWithoutValue("@owned_by_reason", DbType.String, 0, "owned_by_reason")
            .AddParameterWithoutValue("@owned_by_price", DbType.Double, 0, "owned_by_price")
            .AddParameterWithoutValue("@reason_for_exclusion", DbType.String, 0, "reason_for_exclusion")
            .AddParameterWithoutValue("@method_implementation", DbType.String, 255, "method_implementation")
            .AddParameterWithoutValue("@is_sale_paid", DbType.Boolean, 0, "is_sale_paid")
        End With

        Me.UpdateCommand = conn.CreateCommand()
        Me.UpdateCommand.CommandText = "UPDATE ItemList SET group_id = ?, item_number = ?, name = ?, " +
            "inventory_number = ?, made_year = ?, quantity = ?, price_balance = ?, " +
            "price_permanent = ?, price_estimation = ?, price_sold = ?, item_exclude = ?, " +
            "item_deposit = ?, item_sold = ?, comment = ?, claim_id = ?, date_sold=?, " +
            "is_canceled=?, sold_contract_number=?, item_sum=?, valuta=?, bank=?, " +
            "type6=?, is_write_off=?, write_off_reason=?, write_off_date=?, " +
            "is_available=?, at_balance=?, author=?, tag=?, json=?, " +
            "has_pinned_file=?, is_personal=?, report_string=?, inventory_report=?, " +
            "price_manager=?, category_id=?, bidding_stage_id=?, region_code=?, " +
            "recepient_all=?, recepient_pro=?, recepient_pro_json=?, fedresurs_class_json=?, " +
            "at_dm_for_bidding=?, " +
            "owned_by_mortgagee=?, owned_by_reason=?, owned_by_price=?, " +
            "reason_for_exclusion=?, " +
            "method_implementation=?, " +
            "is_sale_paid=?" +
            " WHERE item_id = ?"

        With Me.UpdateCommand
            .AddParameterWithoutValue("group_id", DbType.Guid, 0, "group_id")
            .AddParameterWithoutValue("item_number", DbType.Int64, 0, ParameterDirection.Input, False, 10, 0, "item_number", DataRowVersion.Current)
            .AddParameterWithoutValue("name", DbType.String, 255, "name")
            .AddParameterWithoutValue("inventory_number", DbType.String, 50, "inventory_number")
            .AddParameterWithoutValue("made_year", DbType.Int32, 0, ParameterDirection.Input, True, 10, 0, "made_year", DataRowVersion.Current)
            .AddParameterWithoutValue("quantity", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "quantity", DataRowVersion.Current)
            .AddParameterWithoutValue("price_balance", DbType.Double, 0, ParameterDirection.Input, False, 18, 2, "price_balance", DataRowVersion.Current)
            .AddParameterWithoutValue("price_permanent", DbType.Double, 0, ParameterDirection.Input, False, 18, 2, "price_permanent", DataRowVersion.Current)
            .AddParameterWithoutValue("price_estimation", DbType.Double, 0, ParameterDirection.Input, False, 18, 2, "price_estimation", DataRowVersion.Current)
            .AddParameterWithoutValue("price_sold", DbType.Double, 0, ParameterDirection.Input, False, 18, 2, "price_sold", DataRowVersion.Current)
            .AddParameterWithoutValue("item_exclude", DbType.Boolean, 2, "item_exclude")
            .AddParameterWithoutValue("item_deposit", DbType.Boolean, 2, "item_deposit")
            .AddParameterWithoutValue("item_sold", DbType.Boolean, 2, "item_sold")
            .AddParameterWithoutValue("comment", DbType.String, 0, "comment")
            .AddParameterWithoutValue("claim_id", DbType.Guid, 0, "claim_id")
            .AddParameterWithoutValue("date_sold", DbType.Date, 0, "date_sold")
            .AddParameterWithoutValue("is_canceled", DbType.Boolean, 2, "is_canceled")
            .AddParameterWithoutValue("sold_contract_number", DbType.String, 255, "sold_contract_number")
            .AddParameterWithoutValue("item_sum", DbType.Double, 0, ParameterDirection.Input, False, 18, 2, "item_sum", DataRowVersion.Current)
            .AddParameterWithoutValue("valuta", DbType.String, 255, "valuta")
            .AddParameterWithoutValue("bank", DbType.Guid, 0, "bank")
            .AddParameterWithoutValue("type6", DbType.Int32, 0, ParameterDirection.Input, False, 18, 2, "type6", DataRowVersion.Current)
            .AddParameterWithoutValue("is_write_off", DbType.Boolean, 2, "is_write_off")
            .AddParameterWithoutValue("write_off_reason", DbType.String, 255, "write_off_reason")
            .AddParameterWithoutValue("write_off_date", DbType.Date, 0, "write_off_date")
            .AddParameterWithoutValue("is_available", DbType.Boolean, 2, "is_available")
            .AddParameterWithoutValue("at_balance", DbType.Boolean, 2, "at_balance")
            .AddParameterWithoutValue("author", DbType.Guid, 0, "author")
            .AddParameterWithoutValue("tag", DbType.Int64, 0, "tag")
            .AddParameterWithoutValue("json", DbType.String, 0, "json")
            .AddParameterWithoutValue("has_pinned_file", DbType.Boolean, 0, "has_pinned_file")
            .AddParameterWithoutValue("is_personal", DbType.Boolean, 0, "is_personal")
            .AddParameterWithoutValue("report_string", DbType.String, 0, "report_string")
            .AddParameterWithoutValue("inventory_report", DbType.String, 0, "inventory_report")
            .AddParameterWithoutValue("price_manager", DbType.Double, 0, ParameterDirection.Input, False, 18, 2, "price_manager", DataRowVersion.Current)
            .AddParameterWithoutValue("category_id", DbType.Int16, 0, "category_id")
            .AddParameterWithoutValue("bidding_stage_id", DbType.Int16, 0, "bidding_stage_id")
            .AddParameterWithoutValue("region_code", DbType.Int16, 0, "region_code")
            .AddParameterWithoutValue("recepient_all", DbType.Boolean, 0, "recepient_all")
            .AddParameterWithoutValue("recepient_pro", DbType.Boolean, 0, "recepient_pro")
            .AddParameterWithoutValue("recepient_pro_json", DbType.String, 0, "recepient_pro_json")
            .AddParameterWithoutValue("fedresurs_class_json", DbType.String, 0, "fedresurs_class_json")
            .AddParameterWithoutValue("at_dm_for_bidding", DbType.Boolean, 0, "at_dm_for_bidding")
            .AddParameterWithoutValue("owned_by_mortgagee", DbType.Boolean, 0, "owned_by_mortgagee")
            .AddParameterWithoutValue("owned_by_reason", DbType.String, 0, "owned_by_reason")
            .AddParameterWithoutValue("owned_by_price", DbType.Double, 0, "owned_by_price")
            .AddParameterWithoutValue("reason_for_exclusion", DbType.String, 0, "reason_for_exclusion")
            .AddParameterWithoutValue("method_implementation", DbType.String, 255, "method_implementation")
            .AddParameterWithoutValue("is_sale_paid", DbType.Boolean, 0, "is_sale_paid")
            .AddParameterWithoutValue("item_id", DbType.Guid, 0, "item_id")
        End With

        updateCreditorClaimIdCommand = conn.CreateCommand()
        updateCreditorClaimIdCommand.CommandText = "UPDATE ItemList SET claim_id = @new_claim_id WHERE claim_id = @old_claim_id"

        updateCreditorIdByManProcIdCommand = conn.CreateCommand()
        updateCreditorIdByManProcIdCommand.CommandText = "UPDATE ItemList SET claim_id = @new_claim_id WHERE claim_id = @old_claim_id AND manproc_id = @manproc_id"

        cleanClaimIdByClaimIdCommand = conn.CreateCommand()
        cleanClaimIdByClaimIdCommand.CommandText = "UPDATE ItemList SET claim_id=NULL WHERE manproc_id=@manproc_id AND claim_id=@claim_id"

        Me.DeleteCommand = conn.CreateCommand()
        Me.DeleteCommand.CommandText = "DELETE FROM ItemList WHERE item_id = @item_id"

        deleteGroupCommand = conn.CreateCommand()
        deleteGroupCommand.CommandText = "DELETE FROM ItemList WHERE manproc_id = @manproc_id AND group_id = @group_id"

        DeleteAllCommand = conn.CreateCommand()
        DeleteAllCommand.CommandText = "DELETE FROM ItemList WHERE manproc_id = @manproc_id"

        MergedCommand = conn.CreateCommand()
        If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
            MergedCommand.CommandText =
                "SELECT " +
                    "Dep.ID as item_id, " +
                    "Dep.manproc_id, " +
                    "@group_id  as group_id, " +
                    "'Дебиторская задолженность' as g_name, " +
                    "Dep.DebtNumber as item_number, " +
                    " Dep.DebitorName as name, " +
                    " 0 as made_year, " +
                    " 1 as quantity, " +
                    " Dep.Summ as price_balance, " +
                    "IIF(item_sold, 0, (Dep.Summ - Dep.ExactSumm - Dep.sum_debited - Dep.sum_repaid_debtor)) as price_permanent, " +
                    "Dep.DebtValue as price_estimation, " +
                    " Dep.price_sold, " +
                    " Dep.date_sold, " +
                    " Dep.item_exclude, " +
                    " false as item_deposit, " +
                    " Dep.item_sold, " +
                    " Dep.comment, " +
                    " false as is_canceled, " +
                    " Dep.sold_contract_number, " +
                    "0 as item_sum, " +
                    " 'рубль' as valuta, " +
                    "Dep.DebtStatus = 2 as is_write_off, " +
                    " Dep.WriteBase as write_off_reason, " +
                    " Dep.WriteDate as write_off_date, " +
                    "false as is_available, " +
                    " true as at_balance, " +
                    " 0 as tag, " +
                    "Dep.has_pinned_file as has_pinned_file, " +
                    "Dep.at_dm_for_bidding as at_dm_for_bidding " +
                "FROM " +
                    " DeptorsDebt Dep " +
                "WHERE " +
                    " Dep.manproc_id=@manproc_id"
        ElseIf DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then
            MergedCommand.CommandText =
                "SELECT " +
                    "Dep.ID as item_id, " +
                    "Dep.manproc_id, " +
                    "@group_id  as group_id, " +
                    "'Дебиторская задолженность' as g_name, " +
                    "Dep.DebtNumber as item_number, " +
                    " Dep.DebitorName as name, " +
                    " 0 as made_year, " +
                    " 1 as quantity, " +
                    " Dep.Summ as price_balance, " +
                    "IIF(item_sold, (0)::numeric, (Dep.Summ - Dep.ExactSumm - Dep.sum_debited - Dep.sum_repaid_debtor)::numeric) as price_permanent, " +
                    "Dep.DebtValue as price_estimation, " +
                    " Dep.price_sold, " +
                    " Dep.date_sold, " +
                    " Dep.item_exclude, " +
                    " false as item_deposit, " +
                    " Dep.item_sold, " +
                    " Dep.comment, " +
                    " false as is_canceled, " +
                    " Dep.sold_contract_number, " +
                    "0 as item_sum, " +
                    " 'рубль' as valuta, " +
                    "Dep.DebtStatus = 2 as is_write_off, " +
                    " Dep.WriteBase as write_off_reason, " +
                    " Dep.WriteDate as write_off_date, " +
                    "false as is_available, " +
                    " true as at_balance, " +
                    " 0 as tag, " +
                    "Dep.has_pinned_file as has_pinned_file, " +
                    "Dep.at_dm_for_bidding as at_dm_for_bidding " +
                "FROM " +
                    " DeptorsDebt Dep " +
                "WHERE " +
                    " Dep.manproc_id=@manproc_id"
        End If

        selectCountByBankCommand = conn.CreateCommand()
        selectCountByBankCommand.CommandText = "SELECT COUNT(*) FROM ItemList WHERE bank = @contact_id"

        selectCashAssetsByAccountId = conn.CreateCommand()
        selectCashAssetsByAccountId.CommandText = "SELECT * FROM ItemList WHERE manproc_id = @manproc_id AND group_id=@group_id AND bank=@account_id"

        'Имущественный состав
        selectAllItemList = Me.CreateDbCommand("SELECT * FROM (SELECT IL.item_id, IL.manproc_id, IL.group_id, (select name from ItemGroup where group_id = IL.group_id) AS g_name, (select iscustom from ItemGroup where group_id = IL.group_id) AS g_iscustom, IL.item_number, IL.name, IL.inventory_number, IL.made_year, IL.quantity, IL.price_balance, IL.price_permanent, IL.price_estimation, IL.price_sold, IL.Date_sold, IL.item_exclude, IL.item_deposit, IL.item_sold, IL.comment, IL.claim_id, IL.is_canceled, IL.sold_contract_number, IL.item_sum, IL.valuta, IL.bank, IL.type6, IL.is_write_off, IL.write_off_reason, IL.write_off_date, IL.is_available, IL.at_balance, IL.tag, IL.json, IL.has_pinned_file, IL.owned_by_mortgagee, IL.owned_by_price, IL.owned_by_reason, IL.reason_for_exclusion FROM ItemList as IL WHERE IL.manproc_id=@manproc_id AND ((IL.valuta <>'доллар' AND IL.valuta <> 'евро') OR IL.valuta is NULL OR IL.valuta = '')) sub ORDER BY g_name, name")
        selectAllForIGItemList = Me.CreateDbCommand("SELECT * FROM ItemList WHERE manproc_id = @manproc_id AND is_personal")

        selectValutaByManprocId = Me.CreateDbCommand("SELECT group_id AS Id, valuta, item_exclude, tag From ItemList Where manproc_id = @manproc_id and not group_id = @group_id and valuta is not null GROUP BY group_id, item_exclude, valuta, tag")

        updateHasPinnedFileCommand = Me.CreateDbCommand(
            "UPDATE ItemList " +
                "SET has_pinned_file = @has_pinned_file " +
                "WHERE item_id = @item_id"
        )

        updateHasPinnedFileAllToFalseCommand = Me.CreateDbCommand(
            "UPDATE ItemList " +
                "SET has_pinned_file = @has_pinned_file"
        )
    End Sub


    ''' <summary>
    ''' With an empty idArray the WHERE clause matches no row, so the update changes nothing in
    ''' ItemList.
    ''' </summary>
    Public Function GetUpdateAtDmForBiddingByItemIdCommand(ByVal atDmForBidding As Boolean,
                                                         ByVal idArray As IEnumerable(Of Guid)) As IDbCommand
        Dim stringBuilder As New System.Text.StringBuilder()
        stringBuilder.Append("UPDATE ItemList " +
                             "SET at_dm_for_bidding = @at_dm_for_bidding ")

        ' Count() and the later For Each each walk idArray, so the sequence must yield the same
        ' ids both times. Both loops number from 1, keeping placeholders and parameter names
        ' aligned: two ids give WHERE (item_id=@item_id1 OR item_id=@item_id2).
        Dim idCount As Integer = idArray.Count()
        If idCount > 0 Then
            stringBuilder.Append("WHERE (")
            For i As Integer = 1 To idCount
                stringBuilder.AppendFormat("item_id=@item_id{0}", i)
                If i < idCount Then
                    stringBuilder.Append(" OR ")
                End If
            Next
            stringBuilder.Append(")")
        Else
            stringBuilder.Append("WHERE 1 = 0")
        End If

        Dim result As IDbCommand = CreateDbCommand(stringBuilder.ToString())

        ' The flag parameter is added before the ids, in the same order as the placeholders appear
        ' in the text.
        result.AddParameterWithValue("@at_dm_for_bidding", atDmForBidding, DbType.Boolean)
        If idCount > 0 Then
            Dim idCounter = 1
            For Each idValue As Guid In idArray
                Dim paramName As String = String.Format("@item_id{0}", idCounter)
                result.AddParameterWithValue(paramName, idValue, DbType.Guid)
                idCounter += 1
            Next
        End If

        Return result

    End Function


    ''' <summary>
    ''' An item qualifies when it is offered to all recipients, or to selected ones with a non-null
    ''' recepient_pro_json. The constant is_debtor_debt column is always FALSE here.
    ''' </summary>
    Public Function GetDatamartItemsForBiddingCommand(ByVal manprocId As Guid) As IDbCommand
        Dim sqlTextBuilder As New System.Text.StringBuilder
        sqlTextBuilder.Append("SELECT item_id, name, recepient_all, recepient_pro, recepient_pro_json, ")
        sqlTextBuilder.Append("fedresurs_class_json, region_code, category_id, bidding_stage_id, ")
        sqlTextBuilder.Append("json, group_id, ")
        sqlTextBuilder.Append("comment, price_estimation, made_year, quantity, valuta, price_permanent, ")
        sqlTextBuilder.Append("FALSE as is_debtor_debt ")
        sqlTextBuilder.Append("FROM ItemList ")
        sqlTextBuilder.Append("WHERE (recepient_all = TRUE OR (recepient_pro = TRUE AND recepient_pro_json IS NOT NULL)) ")
        sqlTextBuilder.Append("AND manproc_id = @manproc_id ")
        sqlTextBuilder.Append("AND is_personal = FALSE ")

        Dim result As IDbCommand = CreateDbCommand(sqlTextBuilder.ToString())
        result.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
        Return result
    End Function


    Public Function GetLoadBiddingRecepientsCommand() As IDbCommand
        Dim sqlTextBuilder As New System.Text.StringBuilder
        sqlTextBuilder.Append("SELECT item_id, recepient_all, recepient_pro, recepient_pro_json ")
        sqlTextBuilder.Append("FROM ItemList ")
        sqlTextBuilder.Append("WHERE manproc_id = @manproc_id ")
        sqlTextBuilder.Append("AND is_personal = FALSE")

        Return CreateDbCommand(sqlTextBuilder.ToString())
    End Function


    ''' <summary>
    ''' Its parameters carry no values, only column names, so it is meant to be filled per row, for
    ''' example by a data adapter.
    ''' </summary>
    Public Function GetUpdateBiddingRecepientsCommand() As IDbCommand
        Dim sqlTextBuilder As New System.Text.StringBuilder
        sqlTextBuilder.Append("UPDATE ItemList ")
        sqlTextBuilder.Append("SET recepient_all = @recepient_all, ")
        sqlTextBuilder.Append("recepient_pro = @recepient_pro, ")
        sqlTextBuilder.Append("recepient_pro_json = @recepient_pro_json ")
        sqlTextBuilder.Append("WHERE item_id = @item_id")

        Dim result As IDbCommand = CreateDbCommand(sqlTextBuilder.ToString())
        result.AddParameterWithoutValue("@recepient_all", DbType.Boolean, 0, "recepient_all")
        result.AddParameterWithoutValue("@recepient_pro", DbType.Boolean, 0, "recepient_pro")
        result.AddParameterWithoutValue("@recepient_pro_json", DbType.String, 0, "recepient_pro_json")
        result.AddParameterWithoutValue("@item_id", DbType.Guid, 0, "item_id")

        Return result
    End Function

    ''' <summary>
    ''' Unlike the other bidding queries, this one does not filter on is_personal.
    ''' </summary>
    Public Function GetDMItemsForBiddingIdsAndStatus(ByVal manprocId As Guid) As IDbCommand
        Dim sqlTextBuilder As New System.Text.StringBuilder
        sqlTextBuilder.Append("SELECT item_id, at_dm_for_bidding FROM ItemList ")
        sqlTextBuilder.Append("WHERE manproc_id = @manproc_id")

        Dim result As IDbCommand = CreateDbCommand(sqlTextBuilder.ToString())
        result.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)

        Return result
    End Function

    ''' <summary>
    ''' Inner joins drop any item with no claim_id, or with no matching claim, registry or contact
    ''' row. The nested parentheses keep the multi-join form Access requires.
    ''' </summary>
    Public Function GetItemsClaimList(ByVal manprocId As Guid) As IDbCommand
        Dim sb As New System.Text.StringBuilder
        sb.Append("SELECT IL.item_id, C.type_id, C.lastname, C.firstname, C.middlename ")
        sb.Append("FROM (((ItemList IL ")
        sb.Append("INNER JOIN CreditorClaim CC ")
        sb.Append("ON CC.claim_id = IL.claim_id) ")
        sb.Append("INNER JOIN CreditorRegistry CR ")
        sb.Append("ON CR.registry_id = CC.registry_id) ")
        sb.Append("INNER JOIN Contact C ")
        sb.Append("ON C.contact_id = CR.contact_id) ")
        sb.Append("WHERE IL.manproc_id = @manproc_id ")

        Dim result As IDbCommand = CreateDbCommand(sb.ToString())
        result.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)

        Return result
    End Function


    Public Function GetKMObjectsCount(ByVal manprocId As Guid) As IDbCommand
        Dim sb As New System.Text.StringBuilder

        ' On PostgreSQL COUNT returns bigint, so it is cast to int; the Access branch leaves the
        ' count as it is.
        If DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL Then
            sb.Append("SELECT COUNT(*)::int FROM ItemList ")
        Else
            sb.Append("SELECT COUNT(*) FROM ItemList ")
        End If

        sb.Append("WHERE is_personal = FALSE ")
        sb.Append("AND manproc_id = @manproc_id")

        Dim result As IDbCommand = CreateDbCommand(sb.ToString())
        result.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)

        Return result
    End Function

End Class
End Namespace
