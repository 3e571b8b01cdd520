' Builds the SQL commands used to read, count, total and change item groups and their ItemList
' rows, all created from the connection held by the base class. Every query except the
' group-and-subgroup lookup leaves out personal property groups. Callers take the public command
' fields and bind their parameter values before running them.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Imports System.Linq
Imports AMA.Domain

Namespace DAO

    Public Class ItemGroupDAO
        Inherits BaseDAO

        ''' <summary>
        ''' The base constructor runs first, and InitializeComponent then creates every command from
        ''' Me.conn.
        ''' </summary>
        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)

            'Этот вызов является обязательным для конструктора форм Windows.
            InitializeComponent()
        End Sub

        'Обязательно для конструктора форм Windows
        <System.Diagnostics.DebuggerStepThrough()>
        Private Sub InitializeComponent()
            oleDBDA.TableMappings.Add("Table", "ItemGroup")


            Me.SelectAllCommand = Me.conn.CreateCommand
            Me.SelectAllCommand.CommandText = "SELECT IG.*, (SELECT COUNT(*) FROM ItemList IL WHERE IL.group_id=IG.group_id AND IL.manproc_id=@manproc_id) AS item_count " & _
                    "FROM ItemGroup IG " & _
                    "WHERE (IG.iscustom = false OR IG.manproc_id=@manproc_id2) AND IG.is_personal_property_group = False " & _
                    "ORDER BY IG.group_id, IG.name"

            Me.selectExistsCommand = Me.conn.CreateCommand
            Me.selectExistsCommand.CommandText = "SELECT count(*) FROM ItemGroup WHERE (iscustom = false OR manproc_id=?) AND (name=?) AND is_personal_property_group = False "
            Me.selectExistsCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            Me.selectExistsCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")


            'SelectParams
            Me.SelectCommand = Me.conn.CreateCommand
            Me.SelectCommand.CommandText = "SELECT * FROM ItemGroup WHERE group_id=@group_id AND is_personal_property_group = False "

            Me.InsertCommand = Me.conn.CreateCommand
            Me.InsertCommand.CommandText = "INSERT INTO ItemGroup(group_id, name, showall, iscustom, group_type, manproc_id, author,kind,parent_group_id,is_personal_property_group) " & _
                        "VALUES (?,?,?,?,?,?,?,?,?,?)"
            Me.InsertCommand.AddParameterWithoutValue("group_id", DbType.Guid, 0, "group_id")
            Me.InsertCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")
            Me.InsertCommand.AddParameterWithoutValue("showall", DbType.Boolean, 2, "showall")
            Me.InsertCommand.AddParameterWithoutValue("iscustom", DbType.Boolean, 2, "iscustom")
            Me.InsertCommand.AddParameterWithoutValue("group_type", DbType.Int32, 0, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "group_type", DataRowVersion.Original)
            Me.InsertCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            Me.InsertCommand.AddParameterWithoutValue("author", DbType.Guid, 0, "author")
            Me.InsertCommand.AddParameterWithoutValue("kind", DbType.Int32, 0, "kind")
            Me.InsertCommand.AddParameterWithoutValue("parent_group_id", DbType.Guid, 0, "parent_group_id")
            Me.InsertCommand.AddParameterWithoutValue("is_personal_property_group", DbType.Boolean, 2, "is_personal_property_group")

            Me.UpdateCommand = Me.conn.CreateCommand
            Me.UpdateCommand.CommandText = "UPDATE ItemGroup SET name = ?, kind = ?, parent_group_id = ? WHERE group_id = ? and iscustom=true"
            Me.UpdateCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")
            Me.UpdateCommand.AddParameterWithoutValue("kind", DbType.Int32, 0, "kind")
            Me.UpdateCommand.AddParameterWithoutValue("parent_group_id", DbType.Guid, 0, "parent_group_id")
            Me.UpdateCommand.AddParameterWithoutValue("group_id", DbType.Guid, 0, "group_id")

            Me.DeleteCommand = Me.conn.CreateCommand
            Me.DeleteCommand.CommandText = "DELETE FROM ItemGroup WHERE group_id = @group_id and iscustom=true"


            'selectitemCount
            Me.selectItemCountCommand = Me.conn.CreateCommand
            Me.selectItemCountCommand.CommandText = "SELECT SUM((SELECT COUNT(*)  FROM ItemList IL WHERE IL.group_id=IG.group_id AND IL.manproc_id=@manproc_id)) FROM ItemGroup IG WHERE (IG.iscustom = false OR IG.manproc_id=@manproc_id2) AND IG.is_personal_property_group = False "

            'selectitemSum sum(price_balance)
            Me.selectItemSumCommand1 = Me.conn.CreateCommand
            Me.selectItemSumCommand1.CommandText = "SELECT SUM(ItemList.price_balance) FROM ItemGroup INNER JOIN ItemList ON ItemGroup.group_id = ItemList.group_id WHERE (ItemList.manproc_id=? AND ItemList.group_id=?) AND ItemGroup.is_personal_property_group = False "
            'selectitemSum sum(price_permanent)
            Me.selectItemSumCommand2 = Me.conn.CreateCommand
            Me.selectItemSumCommand2.CommandText = "SELECT SUM(ItemList.price_permanent) FROM ItemGroup INNER JOIN ItemList ON ItemGroup.group_id = ItemList.group_id WHERE ItemList.manproc_id=? AND ItemList.group_id=? AND ItemGroup.is_personal_property_group = False "
            'selectitemSum sum(price_estimation)
            Me.selectItemSumCommand3 = Me.conn.CreateCommand
            Me.selectItemSumCommand3.CommandText = "SELECT SUM(ItemList.price_estimation) FROM ItemGroup INNER JOIN ItemList ON ItemGroup.group_id = ItemList.group_id WHERE ItemList.manproc_id=? AND ItemList.group_id=? AND ItemGroup.is_personal_property_group = False "

            'selectitemSum sum(price_sold)
            Me.selectItemSumCommand4 = Me.conn.CreateCommand
            Me.selectItemSumCommand4.CommandText = "SELECT SUM(ItemList.price_sold) FROM ItemGroup INNER JOIN ItemList ON ItemGroup.group_id = ItemList.group_id WHERE ItemList.manproc_id=? AND ItemList.group_id=? AND ItemGroup.is_personal_property_group = False "

            'selectAllItemsSum sum(price_balance)
            Me.selectAllItemsSumBalanceCommand = Me.conn.CreateCommand
            Me.selectAllItemsSumBalanceCommand.CommandText = "SELECT SUM(ItemList.price_balance) FROM ItemGroup INNER JOIN ItemList ON ItemGroup.group_id = ItemList.group_id WHERE ItemList.manproc_id=? AND is_personal_property_group = False "

            'selectAllItemsSum sum(price_permanent)
            Me.selectAllItemsSumPermanentCommand = Me.conn.CreateCommand
            Me.selectAllItemsSumPermanentCommand.CommandText = "SELECT SUM(ItemList.price_permanent) FROM ItemGroup INNER JOIN ItemList ON ItemGroup.group_id = ItemList.group_id WHERE ItemList.manproc_id=? AND ItemGroup.is_personal_property_group = False "
            'selectAllItemsSum sum(price_estimation)
            Me.selectAllItemsSumEstimationCommand = Me.conn.CreateCommand
            Me.selectAllItemsSumEstimationCommand.CommandText = "SELECT SUM(ItemList.price_estimation) FROM ItemGroup INNER JOIN ItemList ON ItemGroup.group_id = ItemList.group_id WHERE ItemList.manproc_id=? AND ItemGroup.is_personal_property_group = False "

            'selectAllItemsSum sum(price_sold)
            Me.selectAllItemsSumSoldCommand = Me.conn.CreateCommand
            Me.selectAllItemsSumSoldCommand.CommandText = "SELECT SUM(ItemList.price_sold) FROM ItemGroup INNER JOIN ItemList ON ItemGroup.group_id = ItemList.group_id WHERE ItemList.manproc_id=? AND ItemGroup.is_personal_property_group = False "


            'selectAllItemsSum sum(item_sum)
            Me.selectAllItemsSumItSumCommand = Me.conn.CreateCommand
            Me.selectAllItemsSumItSumCommand.CommandText = "SELECT SUM(ItemList.item_sum) FROM ItemGroup INNER JOIN ItemList ON ItemGroup.group_id = ItemList.group_id WHERE ItemList.manproc_id=? AND ItemList.group_id=? AND ItemGroup.is_personal_property_group = False "

            Me.selectItemGroupType = Me.conn.CreateCommand
            Me.selectItemGroupType.CommandText = "SELECT IG.* FROM ItemGroup IG WHERE group_type=@group_type  AND (IG.iscustom = false OR IG.manproc_id=@manproc_id) AND IG.is_personal_property_group = False ORDER BY IG.group_id, IG.name;"

            'GroupExcludeId
            Me.selectItemGroupExcludeId = Me.conn.CreateCommand
            Me.selectItemGroupExcludeId.CommandText = "SELECT IG.* FROM ItemGroup IG WHERE (IG.manproc_id=@manproc_id OR IG.iscustom = false) AND IG.is_personal_property_group = False "

            'getAllGroup
            Me.selectAllGroupAndSubgroupByIdCommand = Me.conn.CreateCommand()
            Me.selectAllGroupAndSubgroupByIdCommand.CommandText = "SELECT * FROM ItemGroup WHERE (group_id = @group_id OR parent_group_id = @group_id) AND (manproc_id is null OR manproc_id = @manproc_id)"

        End Sub

        ''' <summary>
        ''' OleDb binds ? placeholders by position, so manproc_id must be added before name.
        ''' </summary>
        Public WithEvents selectExistsCommand As IDbCommand

        Public WithEvents selectItemCountCommand As IDbCommand

        Public WithEvents selectItemSumCommand1 As IDbCommand

        Public WithEvents selectItemSumCommand2 As IDbCommand

        Public WithEvents selectItemSumCommand3 As IDbCommand

        Public WithEvents selectItemSumCommand4 As IDbCommand

        Public WithEvents selectAllItemsSumBalanceCommand As IDbCommand

        Public WithEvents selectAllItemsSumPermanentCommand As IDbCommand

        Public WithEvents selectAllItemsSumEstimationCommand As IDbCommand

        Public WithEvents selectAllItemsSumSoldCommand As IDbCommand

        Public WithEvents selectAllItemsSumItSumCommand As IDbCommand

        Public WithEvents selectItemGroupType As IDbCommand

        'GroupExcludeId
        Public WithEvents selectItemGroupExcludeId As IDbCommand
        ''' <summary>
        ''' Matches the group and its direct children only, and keeps rows whose manproc_id is null.
        ''' </summary>
        Public WithEvents selectAllGroupAndSubgroupByIdCommand As IDbCommand

    End Class
End Namespace
