' Builds and holds the SQL commands that read and write the DataExchange table, which keeps one
' row per manager procedure keyed by manproc_id. Each row holds data-mart flags, an outcome source
' type, an XML hash and a finish time. The constructor runs InitializeComponent once to create the
' stored commands. The read queries join ManagerProcedure, Deptor and ProcedureList to add case
' number, procedure type and debtor name columns. The row-mapped Insert and Update commands bind
' DataRow columns by position, while the @-named commands change one or a few columns for a single
' procedure. Two builder functions return fresh commands with their value already bound.
Imports System.Text

Namespace DAO.DataExchange
Public Class DataExchangeDAO
    Inherits BaseDAO

#Region "Constructor"

    ''' <summary>
    ''' The command fields set up in InitializeComponent are created right after the base
    ''' constructor, so they are ready once construction returns.
    ''' </summary>
    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub

#End Region

#Region "Initialization Methods"

    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "DataExchange")
        Me.InitSelectAllCommand()
        Me.InitSelectCommand()
        Me.InitSelectProcedureListByManagerCommand()
        Me.InitSelectDatamartProceduresGuids()
        Me.InitSelectProceduresForDataExchange()
        Me.InitSelectOutcomeSource()
        Me.InitUpdateCommand()
        Me.InitUpdateDataExchangeCommand()
        Me.InitUpdateDataExchangeHash()
        Me.InitUpdateFinishTime()
        Me.InitInsertCommand()
    End Sub

    Private Sub InitSelectAllCommand()
        ' Lists open procedures (closed=False) that have a verdict_id and a DataExchange row; the
        ' inner joins drop procedures without a Deptor or DataExchange row. The
        ' underscore-prefixed aliases come from joined tables and are not written back by
        ' InsertCommand or UpdateCommand.
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT DISTINCT MP.manproc_id AS manproc_id, " & _
             "MP.verdict_id AS _case_number, " & _
             "       PL.shortname AS _procedure_type, " & _
             "D.name AS _debtor_name, " & _
             "       DE.is_use_data_mart AS is_use_data_mart, " & _
             "DE.is_use_data_mart_report AS is_use_data_mart_report, " & _
             "       DE.is_use_data_mart_km AS is_use_data_mart_km, " & _
             "DE.is_use_data_mart_rtt AS is_use_data_mart_rtt, " & _
             "       DE.is_use_access_available AS is_use_access_available, " & _
             "       DE.data_mart_xml_hash, DE.outcome_source_type as outcome_source_type, " & _
             "DE.date_exchange_finish, " & _
             "       DE.send_km_for_bidding " & _
             "FROM ((ManagerProcedure MP " & _
             "        INNER JOIN Deptor D ON MP.deptor_id=D.deptor_id) " & _
             "        INNER JOIN DataExchange DE ON DE.manproc_id=MP.manproc_id), " & _
             "ProcedureList AS PL" & _
             " WHERE PL.procedure_id=MP.procedure_id" & _
             " AND MP.closed=False" & _
             " AND MP.verdict_id IS NOT NULL")
    End Sub

    Private Sub InitSelectCommand()
        ' Has the same columns and filters as SelectAllCommand, narrowed to one procedure by
        ' @manproc_id, and no parameter object is attached here. An open procedure with no
        ' verdict_id or no DataExchange row yields no row.
        Me.SelectCommand = Me.CreateDbCommand("SELECT DISTINCT MP.manproc_id AS manproc_id, " & _
           "MP.verdict_id AS _case_number, " & _
           "PL.shortname AS _procedure_type, " & _
           "D.name AS _debtor_name, " & _
           "DE.is_use_data_mart AS is_use_data_mart, " & _
           "DE.is_use_data_mart_report AS is_use_data_mart_report, " & _
           "DE.is_use_data_mart_km AS is_use_data_mart_km, " & _
           "DE.is_use_data_mart_rtt AS is_use_data_mart_rtt, " & _
           "DE.is_use_access_available AS is_use_access_available, " & _
           "DE.data_mart_xml_hash AS data_mart_xml_hash, " & _
           "DE.outcome_source_type as outcome_source_type, " & _
           "DE.date_exchange_finish, " & _
           "DE.send_km_for_bidding " & _
           "FROM ((ManagerProcedure MP INNER JOIN Deptor D ON MP.deptor_id=D.deptor_id) INNER JOIN DataExchange DE ON MP.manproc_id=DE.manproc_id), ProcedureList AS PL " & _
           "WHERE PL.procedure_id=MP.procedure_id AND MP.manproc_id=@manproc_id AND MP.closed=False AND MP.verdict_id IS NOT NULL")
    End Sub

    Private Sub InitSelectProcedureListByManagerCommand()
        ' Has the same column set as SelectAllCommand, restricted to one manager via @manager_id
        ' and sorted by debtor name.
        Me.selectProcedureListByManagerCommand = Me.CreateDbCommand("SELECT DISTINCT MP.manproc_id AS manproc_id, " & _
            "MP.verdict_id AS _case_number, " & _
              "PL.shortname AS _procedure_type," & _
              " D.name AS _debtor_name, " & _
              "DE.is_use_data_mart AS is_use_data_mart, " & _
              "DE.is_use_data_mart_report AS is_use_data_mart_report, " & _
              "DE.is_use_data_mart_km AS is_use_data_mart_km, " & _
              "DE.is_use_data_mart_rtt AS is_use_data_mart_rtt, " & _
              "DE.is_use_access_available AS is_use_access_available, " & _
              "DE.data_mart_xml_hash AS data_mart_xml_hash," & _
              "DE.outcome_source_type AS outcome_source_type, " & _
              "DE.date_exchange_finish, " & _
              "DE.send_km_for_bidding " & _
              "FROM ((ManagerProcedure MP INNER JOIN Deptor D ON MP.deptor_id=D.deptor_id) INNER JOIN DataExchange DE ON DE.manproc_id=MP.manproc_id), " & _
              "ProcedureList AS PL" & _
              " WHERE PL.procedure_id=MP.procedure_id" & _
              " AND MP.manager_id=@manager_id" & _
              " AND MP.closed=False" & _
              " AND MP.verdict_id IS NOT NULL" & _
              " ORDER BY D.name")
    End Sub

    Private Sub InitSelectProceduresForDataExchange()
        ' Returns the full DataExchange row plus case number and procedure type for one manager's
        ' open procedures. Unlike the other selects it neither joins Deptor nor requires
        ' verdict_id, so a procedure without a case number comes back with a null _case_number.
        Me.selectProceduresForDataExchange = Me.CreateDbCommand("SELECT DE.*, MP.verdict_id AS _case_number, " & _
                                                                "PL.shortname AS _procedure_type FROM (DataExchange DE INNER JOIN ManagerProcedure MP " & _
                                                                "ON MP.manproc_id = DE.manproc_id), ProcedureList AS PL WHERE PL.procedure_id=MP.procedure_id " & _
        "AND MP.manager_id=@manager_id  AND MP.closed=FALSE")
    End Sub

    Private Sub InitSelectDatamartProceduresGuids()
        ' Returns the ids of a manager's open procedures where at least one of the four data-mart
        ' flags or send_km_for_bidding is set. The IS NOT NULL test removes DataExchange rows that
        ' have no matching procedure, so the LEFT JOIN acts as an inner join here.
        Me.selectDatamartProceduresGuids =
            Me.CreateDbCommand("SELECT DE.manproc_id FROM dataexchange DE
                LEFT JOIN ManagerProcedure MP on MP.manproc_id = DE.manproc_id
                WHERE Mp.manproc_id is not null AND MP.closed = FALSE AND MP.manager_id = @manager_id
                AND (is_use_data_mart OR is_use_data_mart_report OR is_use_data_mart_km OR is_use_data_mart_rtt OR send_km_for_bidding)")
    End Sub

    Private Sub InitSelectOutcomeSource()
        ' Reads only the outcome source type for one procedure; a procedure without a DataExchange
        ' row returns no row.
        Me.selectOutcomeSource = Me.CreateDbCommand("SELECT outcome_source_type FROM DataExchange WHERE manproc_id = @manproc_id")
    End Sub

    Private Sub InitUpdateDataExchangeCommand()
        ' Rewrites the flags and the outcome source type of one procedure. It leaves
        ' date_exchange_finish and data_mart_xml_hash unchanged, whereas UpdateCommand also writes
        ' the finish time.
        Me.updateDataExchangeCommand = Me.CreateDbCommand("UPDATE DataExchange SET is_use_data_mart=@is_use_data_mart, " _
            & "is_use_data_mart_report=@is_use_data_mart_report,is_use_data_mart_km=@is_use_data_mart_km, " _
            & "is_use_data_mart_rtt=@is_use_data_mart_rtt, " _
            & "is_use_access_available=@is_use_access_available, outcome_source_type=@outcome_source_type, send_km_for_bidding=@send_km_for_bidding WHERE manproc_id = @manproc_id")
    End Sub

    Private Sub InitUpdateCommand()
        ' The ? placeholders are positional, so the parameters below must be added in exactly this
        ' order, with manproc_id last for the WHERE clause. Each parameter takes its value from
        ' the DataRow column named in its last argument. data_mart_xml_hash is not in this
        ' statement and changes only through updateDataExchangeHash.
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE DataExchange SET is_use_data_mart=?, is_use_data_mart_report=?, " & _
                                              "is_use_data_mart_km=?, is_use_data_mart_rtt=?, is_use_access_available=?, outcome_source_type=?, " & _
                                              "date_exchange_finish=?, " & _
                                              "send_km_for_bidding=? " & _
                                              "WHERE manproc_id=?")
        Me.UpdateCommand.AddParameterWithoutValue("is_use_data_mart", DbType.Boolean, Nothing, "is_use_data_mart")
        Me.UpdateCommand.AddParameterWithoutValue("is_use_data_mart_report", DbType.Boolean, Nothing, "is_use_data_mart_report")
        Me.UpdateCommand.AddParameterWithoutValue("is_use_data_mart_km", DbType.Boolean, Nothing, "is_use_data_mart_km")
        Me.UpdateCommand.AddParameterWithoutValue("is_use_data_mart_rtt", DbType.Boolean, Nothing, "is_use_data_mart_rtt")
        Me.UpdateCommand.AddParameterWithoutValue("is_use_access_available", DbType.Boolean, Nothing, "is_use_access_available")
        Me.UpdateCommand.AddParameterWithoutValue("outcome_source_type", DbType.Int32, Nothing, "outcome_source_type")
        Me.UpdateCommand.AddParameterWithoutValue("date_exchange_finish", DbType.DateTime, Nothing, "date_exchange_finish")
        Me.UpdateCommand.AddParameterWithoutValue("send_km_for_bidding", DbType.Boolean, Nothing, "send_km_for_bidding")
        ' Matches the final placeholder in the WHERE clause; adding it earlier would bind the key
        ' to a SET column.
        Me.UpdateCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, Nothing, "manproc_id")
    End Sub

    Private Sub InitUpdateDataExchangeHash()
        ' Stores a new hash for one procedure without touching any flag.
        Me.updateDataExchangeHash = Me.CreateDbCommand("UPDATE DataExchange SET data_mart_xml_hash=@data_mart_xml_hash WHERE manproc_id=@manproc_id")
    End Sub

    Private Sub InitUpdateFinishTime()
        ' Writes only the finish time, independently of the flags and the hash.
        Me.updateFinishTime = Me.CreateDbCommand("UPDATE DataExchange SET date_exchange_finish=@date_exchange_finish WHERE manproc_id=@manproc_id")
    End Sub

    Private Sub InitInsertCommand()
        ' Binds nine placeholders by position to the nine parameters below, in the same order.
        ' date_exchange_finish is not listed, so this command gives a new row no finish time.
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO DataExchange (manproc_id, data_mart_xml_hash, is_use_data_mart, is_use_data_mart_report, " &
                                              "is_use_data_mart_km, is_use_data_mart_rtt, is_use_access_available, outcome_source_type, send_km_for_bidding" &
                                              ") VALUES (?,?,?,?,?,?,?,?,?)")
        ' With positional placeholders the @ prefix in these names plays no part in binding; only
        ' the order matters.
        Me.InsertCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, Nothing, "manproc_id")
        Me.InsertCommand.AddParameterWithoutValue("@data_mart_xml_hash", DbType.String, 32, "data_mart_xml_hash")
        Me.InsertCommand.AddParameterWithoutValue("@is_use_data_mart", DbType.Boolean, Nothing, "is_use_data_mart")
        Me.InsertCommand.AddParameterWithoutValue("@is_use_data_mart_report", DbType.Boolean, Nothing, "is_use_data_mart_report")
        Me.InsertCommand.AddParameterWithoutValue("@is_use_data_mart_km", DbType.Boolean, Nothing, "is_use_data_mart_km")
        Me.InsertCommand.AddParameterWithoutValue("@is_use_data_mart_rtt", DbType.Boolean, Nothing, "is_use_data_mart_rtt")
        Me.InsertCommand.AddParameterWithoutValue("@is_use_access_available", DbType.Boolean, Nothing, "is_use_access_available")
        Me.InsertCommand.AddParameterWithoutValue("@outcome_source_type", DbType.Int32, Nothing, "outcome_source_type")
        Me.InsertCommand.AddParameterWithoutValue("@send_km_for_bidding", DbType.Boolean, Nothing, "send_km_for_bidding")
    End Sub

#End Region

#Region "Declarations"

    ''' <summary>
    ''' These public command fields are filled by the Init methods, and the @-named ones carry no
    ''' parameter objects.
    ''' </summary>
    Public WithEvents selectProcedureListByManagerCommand As IDbCommand

    Public WithEvents selectDatamartProceduresGuids As IDbCommand

    Public WithEvents selectProceduresForDataExchange As IDbCommand

    Public WithEvents selectOutcomeSource As IDbCommand

    Public WithEvents updateDataExchangeCommand As IDbCommand

    Public WithEvents updateDataExchangeResults As IDbCommand

    Public WithEvents updateDataExchangeHash As IDbCommand

    Public WithEvents updateFinishTime As IDbCommand

    ''' <summary>
    ''' Builds a new command on each call with managerId already bound. It returns the ids of that
    ''' manager's procedures whose is_use_access_available is TRUE, and unlike the stored selects it
    ''' does not exclude closed procedures.
    ''' </summary>
    Public Function GetManProcIdListByManagerAndBankrotechCommand(
    ByVal managerId As Guid) As IDbCommand
        Dim str As New StringBuilder
        str.AppendLine("SELECT DE.manproc_id FROM DataExchange DE ")
        str.AppendLine("INNER JOIN ManagerProcedure MP ON MP.manproc_id = DE.manproc_id ")
        str.AppendLine("WHERE MP.manager_id = @manager_id AND is_use_access_available = TRUE")
        Dim command = CreateDbCommand(str.ToString)
        command.AddParameterWithValue("@manager_id", managerId, DbType.Guid)
        Return command
    End Function

    ''' <summary>
    ''' Clears is_use_access_available for one procedure, the same flag the function above selects
    ''' on. The returned command is not executed here.
    ''' </summary>
    Function SetFalseBankrotechCommand(ByVal manprocId As Guid) As IDbCommand
        Dim command = CreateDbCommand("UPDATE DataExchange SET is_use_access_available = FALSE WHERE manproc_id = @manproc_id")
        command.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
        Return command
    End Function

#End Region
End Class
End Namespace
