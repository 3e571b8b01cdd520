' Builds the SQL commands a data adapter uses to read and write Worker rows, mostly joined to
' Contact for name and address. Queries filtered by deptor_id also return workers with a null
' deptor_id, and a non-null order_date marks a worker as fired.
Imports GALRIRIX.AMA.Domain
Imports GALRIRIX.AMA.Data.DAO

Namespace DAO

    Public Class WorkerDAO
        Inherits BaseDAO

        Public WithEvents SelectByDeptorIDCommand As IDbCommand
        Public WithEvents SelectFiredWorkerByManProcDatesCommand As IDbCommand
        Public WithEvents SelectFiredWorkerByDeptorIDCommand As IDbCommand
        Public WithEvents SelectWorkerByDateDeptorIdCommand As IDbCommand
        Public WithEvents selectByDeptorIDAndIsMemberAssemblyCommand As IDbCommand
        Public WithEvents selectByCreditorCommand As IDbCommand

        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' On MsAccess connections the column name is wrapped in brackets; other connection types
        ''' use it bare.
        ''' </summary>
        Private Function PositiveFieldName() As String
            Return IIf(DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess, "[position]", "position")
        End Function

        Private Sub InitializeComponent()
            oleDBDA.TableMappings.Add("Table", "Worker")
            Me.SelectCommand = CreateDbCommand("SELECT worker_id, C.lastname, C.firstname, C.middlename, C.post_index, C.region1, C.city, C.a_address, " & PositiveFieldName() & ", date_notification, order_date, order_number, deptor_id, (order_date IS NOT NULL) AS fired, W.contact_id, is_member_assembly FROM Worker as W INNER JOIN Contact as C ON W.contact_id = C.contact_id WHERE worker_id=@worker_id")
            Me.SelectAllCommand = CreateDbCommand("SELECT worker_id, C.lastname, C.firstname, C.middlename, C.post_index, C.region1, C.city, C.a_address, " & PositiveFieldName() & ", date_notification, order_date, order_number, deptor_id, (order_date IS NOT NULL) AS fired, W.contact_id, is_member_assembly FROM Worker as W INNER JOIN Contact as C ON W.contact_id = C.contact_id")
            Me.SelectFiredWorkerByManProcDatesCommand = CreateDbCommand("SELECT worker_id, C.lastname, C.firstname, C.middlename, C.post_index, C.region1, C.city, C.a_address, " & PositiveFieldName() & ", date_notification, order_date, order_number, deptor_id, (order_date IS NOT NULL) AS fired, W.contact_id, is_member_assembly FROM Worker as W INNER JOIN Contact as C ON W.contact_id = C.contact_id WHERE ((deptor_id IS NULL OR deptor_id = @deptor_id) AND order_date is not null AND order_date >= @manproc_start AND order_date <= @manproc_end)")
            Me.SelectFiredWorkerByDeptorIDCommand = CreateDbCommand("SELECT worker_id, C.lastname, C.firstname, C.middlename, C.post_index, C.region1, C.city, C.a_address, " & PositiveFieldName() & ", date_notification, order_date, order_number, deptor_id, (order_date IS NOT NULL) AS fired, W.contact_id, is_member_assembly FROM Worker as W INNER JOIN Contact as C ON W.contact_id = C.contact_id WHERE ((deptor_id IS NULL OR deptor_id = @deptor_id) AND order_date is not null)")
            Me.SelectWorkerByDateDeptorIdCommand = CreateDbCommand("SELECT * FROM Worker WHERE (deptor_id IS NULL OR deptor_id = @deptor_id) AND (order_date IS NULL OR order_date >= @date_start)")


            SelectByDeptorIDCommand = CreateDbCommand("SELECT worker_id, C.lastname, C.firstname, C.middlename, C.post_index, C.region1, C.city, C.a_address, " & PositiveFieldName() & ", date_notification, order_date, order_number, deptor_id, (order_date IS NOT NULL) AS fired, W.contact_id, is_member_assembly, snils, C.sex as sex FROM Worker as W INNER JOIN Contact as C ON W.contact_id = C.contact_id WHERE (deptor_id IS NULL OR deptor_id = @deptor_id)")

            selectByDeptorIDAndIsMemberAssemblyCommand = CreateDbCommand("SELECT worker_id, C.lastname, C.firstname, C.middlename, C.post_index, C.region1, C.city, C.a_address, " & PositiveFieldName() & ", date_notification, order_date, order_number, W.contact_id, is_member_assembly, deptor_id, (order_date IS NOT NULL) AS fired FROM Worker as W INNER JOIN Contact as C ON W.contact_id = C.contact_id WHERE ((deptor_id IS NULL OR deptor_id = @deptor_id) AND is_member_assembly = @is_member_assembly)")

            selectByCreditorCommand = CreateDbCommand("SELECT * FROM Worker WHERE (contact_id IS NOT NULL AND contact_id = @contact_id)")

            Me.InsertCommand = CreateDbCommand("INSERT INTO Worker(worker_id, " & PositiveFieldName() & ", date_notification, order_date, order_number, deptor_id, contact_id, is_member_assembly, snils) " & _
                          "VALUES (?,?,?,?,?,?,?,?,?)")

            Me.InsertCommand.AddParameterWithoutValue("worker_id", DbType.Guid, 0, "worker_id")
            Me.InsertCommand.AddParameterWithoutValue("position", DbType.String, 255, "position")
            Me.InsertCommand.AddParameterWithoutValue("date_notification", DbType.DateTime, 0, "date_notification")
            Me.InsertCommand.AddParameterWithoutValue("order_date", DbType.DateTime, 0, "order_date")
            Me.InsertCommand.AddParameterWithoutValue("order_number", DbType.String, 50, "order_number")
            Me.InsertCommand.AddParameterWithoutValue("deptor_id", DbType.Guid, 0, "deptor_id")
            Me.InsertCommand.AddParameterWithoutValue("contact_id", DbType.Guid, 0, "contact_id")
            Me.InsertCommand.AddParameterWithoutValue("is_member_assembly", DbType.Boolean, 0, "is_member_assembly")
            Me.InsertCommand.AddParameterWithoutValue("snils", DbType.String, 14, "snils")

            Me.UpdateCommand = CreateDbCommand("UPDATE Worker " & _
                          "SET " & PositiveFieldName() & "=?, date_notification=?, order_date=?, order_number=?, deptor_id=?, contact_id=?, is_member_assembly=?, snils=? WHERE worker_id = ?")

            Me.UpdateCommand.AddParameterWithoutValue("position", DbType.String, 255, "position")
            Me.UpdateCommand.AddParameterWithoutValue("date_notification", DbType.DateTime, 0, "date_notification")
            Me.UpdateCommand.AddParameterWithoutValue("order_date", DbType.DateTime, 0, "order_date")
            Me.UpdateCommand.AddParameterWithoutValue("order_number", DbType.String, 50, "order_number")
            Me.UpdateCommand.AddParameterWithoutValue("deptor_id", DbType.Guid, 0, "deptor_id")
            Me.UpdateCommand.AddParameterWithoutValue("contact_id", DbType.Guid, 0, "contact_id")
            Me.UpdateCommand.AddParameterWithoutValue("is_member_assembly", DbType.Boolean, 0, "is_member_assembly")
            Me.UpdateCommand.AddParameterWithoutValue("snils", DbType.String, 14, "snils")
            Me.UpdateCommand.AddParameterWithoutValue("worker_id", DbType.Guid, 0, "worker_id")

            Me.DeleteCommand = CreateDbCommand("DELETE FROM Worker " & _
                          "WHERE worker_id = @worker_id")


            Me.DeleteCommand.AddParameterWithoutValue("worker_id", DbType.Guid, 0, "worker_id")

            Me.DeleteAllCommand = CreateDbCommand("DELETE * FROM Worker")

        End Sub

    End Class

End Namespace
