Namespace ItemListCreditorClaim.DAO
    Public Class ItemListCreditorClaimDAO
        Inherits GALRIRIX.AMA.Data.DAO.BaseDAO


        Public Const TABLE_NAME As String = "ItemListCreditorClaimTable"

        ''' <summary>
        ''' The WHERE on IL.manproc_id rejects rows where the join found no item, because NULL fails
        ''' the comparison. The LEFT JOIN therefore behaves as an inner join.
        ''' </summary>
        Public ReadOnly SelectAllByManProcIdCommand As IDbCommand = Me.CreateDbCommand("SELECT ILCC.* FROM ItemListCreditorClaim AS ILCC LEFT JOIN ItemList AS IL ON IL.item_id = ILCC.item_id WHERE IL.manproc_id = @manproc_id")
        ''' <summary>Команда вставки связок по идентификатору требования и идентификатору предмета залога</summary>
        Public ReadOnly InsertByClaimIdAndItemIdCommand As IDbCommand = Me.CreateDbCommand("INSERT INTO ItemListCreditorClaim (claim_id, item_id) VALUES (@claim_id, @item_id)")

        ''' <summary>Конструктор класса</summary>
        ''' <param name="conn">Объект подключения к БД</param>
        Sub New(ByVal conn As IDbConnection)
            MyBase.New(conn)
            ' Этот вызов является обязательным для конструктора.
            InitializeComponent()
            ' Добавьте все инициализирующие действия после вызова InitializeComponent().
            Me.oleDBDA.TableMappings.Add("Table", ItemListCreditorClaimDAO.TABLE_NAME)

        End Sub

        '''<summary>
        '''Этот метод необходим для поддержки конструктора - 
        '''не изменяйте содержимое данного метода при помощи редактора кода.
        '''</summary>
        Private Sub InitializeComponent()
            'Инициализация запроса на вставку
            Me.InsertCommand = Me.CreateDbCommand("INSERT INTO ItemListCreditorClaim (claim_id, item_id) VALUES (@claim_id, @item_id)")
            AddParameterWithoutValue(Me.InsertCommand, "@claim_id", DbType.Guid, 0, "claim_id")
            AddParameterWithoutValue(Me.InsertCommand, "@item_id", DbType.Guid, 0, "item_id")

            'Инициализация запроса на удаление
            Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM ItemListCreditorClaim WHERE claim_id = @claim_id and item_id = @item_id")
            AddParameterWithoutValue(Me.DeleteCommand, "@claim_id", DbType.Guid, 0, "claim_id")
            AddParameterWithoutValue(Me.DeleteCommand, "@item_id", DbType.Guid, 0, "item_id")
        End Sub
    End Class
End Namespace
