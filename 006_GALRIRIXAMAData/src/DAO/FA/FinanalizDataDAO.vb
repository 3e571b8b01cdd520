' Builds the SQL commands that read, insert, update, delete and copy Finanaliz_data_nb rows,
' picking the active-row query by connection type.
Imports System.Data.Common
Imports AMA.DB.DbExtensions
Namespace DAO.FA
Public Class FinanalizDataDAO
    Inherits BaseDAO

    Public DirectInsertCommand As IDbCommand
    Public SelectActiveCommand As IDbCommand
    ''' <summary>
    ''' Uses TOP syntax; SelectLastPGCommand holds the LIMIT form.
    ''' </summary>
    Public SelectLastCommand As IDbCommand
    Public SelectLastPGCommand As IDbCommand
    ''' <summary>
    ''' Copies one row, setting a new data_id and finanaliz_id.
    ''' </summary>
    Public CloneCommand As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        Me.InitializeComponent()
    End Sub

#Region "Component Designer generated code"
    '''<summary>
    ''' Required method for Designer support - do not modify 
    ''' the contents of this method with the code editor.
    '''</summary>
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "FinanalizDataNb")

        'SELECT_ALL_COMMAND
        Me.SelectAllCommand = Me.CreateDbCommand(
            "SELECT * FROM Finanaliz_data_nb WHERE finanaliz_id=@finanaliz_id ORDER BY date_pick")

        'SELECT_COMMAND
        Me.SelectCommand = Me.CreateDbCommand(
            "SELECT * FROM Finanaliz_data_nb WHERE data_id=@data_id")

        If DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess Then
            SelectActiveCommand = CreateDbCommand("SELECT top 1 * FROM Finanaliz_data_nb WHERE finanaliz_id in (select top 1 finanaliz_id from finanaliz  where manproc_id=@manproc_id and active = -1) ORDER BY date_pick DESC")
        Else
            SelectActiveCommand = CreateDbCommand("SELECT * FROM Finanaliz_data_nb WHERE finanaliz_id in (SELECT finanaliz_id FROM finanaliz WHERE manproc_id = @manproc_id AND active LIMIT 1) ORDER BY date_pick DESC LIMIT 1")
        End If
        SelectLastCommand = CreateDbCommand("SELECT TOP 1 * FROM Finanaliz_data_nb WHERE finanaliz_id in (SELECT TOP 1 finanaliz_id FROM finanaliz WHERE manproc_id = @manproc_id ORDER BY date_finish DESC, date_created) ORDER BY date_pick DESC")
        SelectLastPGCommand = CreateDbCommand("SELECT * FROM Finanaliz_data_nb WHERE finanaliz_id in (SELECT finanaliz_id FROM finanaliz WHERE manproc_id = @manproc_id ORDER BY date_created DESC LIMIT 1) ORDER BY date_pick DESC LIMIT 1")

        DirectInsertCommand = CreateDbCommand("INSERT INTO Finanaliz_data_nb(data_id, finanaliz_id, date_pick, b1110, b1120, b1130, b1140, b1150, b1160, b1170, b1180, b1190, b1100, b1210, b1220, b1230, b1240, b1250, b1260, b1200, b1600, b1310, b1320, b1340, b1350, b1360, b1370, b1300, b1410, b1420, b1430, b1450, b1400, b1510, b1520, b1530, b1540, b1550, b1500, b1700, b2110, b2120, b2100, b2210, b2220, b2200, b2310, b2320, b2330, b2340, b2350, b2300, b2410, b2421, b2430, b2450, b2460, b2400, b2510, b2520, b2500, b2900, b2910, lease, cr90) VALUES (@data_id, @finanaliz_id, @date_pick, @b1110, @b1120, @b1130, @b1140, @b1150, @b1160, @b1170, @b1180, @b1190, @b1100, @b1210, @b1220, @b1230, @b1240, @b1250, @b1260, @b1200, @b1600, @b1310, @b1320, @b1340, @b1350, @b1360, @b1370, @b1300, @b1410, @b1420, @b1430, @b1450, @b1400, @b1510, @b1520, @b1530, @b1540, @b1550, @b1500, @b1700, @b2110, @b2120, @b2100, @b2210, @b2220, @b2200, @b2310, @b2320, @b2330, @b2340, @b2350, @b2300, @b2410, @b2421, @b2430, @b2450, @b2460, @b2400, @b2510, @b2520, @b2500, @b2900, @b2910, @lease, @cr90)")

        'INSERT_COMMAND
        Me.InsertCommand = Me.CreateDbCommand(DirectInsertCommand.CommandText)
        Me.InsertCommand.AddParameterWithoutValue("data_id", DbType.Guid, 0, "data_id")
        Me.InsertCommand.AddParameterWithoutValue("finanaliz_id", DbType.Guid, 0, "finanaliz_id")
        Me.InsertCommand.AddParameterWithoutValue("date_pick", DbType.DateTime, 0, "date_pick")
        Me.InsertCommand.AddParameterWithoutValue("b1110", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1110", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1120", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1120", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1130", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1130", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1140", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1140", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1150", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1150", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1160", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1160", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1170", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1170", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1180", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1180", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1190", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1190", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1100", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1100", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1210", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1210", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1220", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1220", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1230", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1230", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1240", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1240", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1250", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1250", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1260", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1260", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1200", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1200", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1600", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1600", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1310", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1310", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1320", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1320", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1340", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1340", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1350", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1350", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1360", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1360", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1370", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1370", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1300", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1300", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1410", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1410", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1420", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1420", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1430", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1430", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1450", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1450", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1400", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1400", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1510", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1510", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1520", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1520", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1530", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1530", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1540", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1540", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1550", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1550", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1500", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1500", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b1700", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1700", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2110", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2110", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2120", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2120", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2100", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2100", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2210", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2210", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2220", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2220", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2200", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2200", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2310", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2310", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2320", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2320", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2330", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2330", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2340", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2340", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2350", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2350", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2300", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2300", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2410", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2410", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2421", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2421", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2430", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2430", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2450", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2450", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2460", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2460", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2400", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2400", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2510", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2510", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2520", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2520", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2500", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2500", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2900", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2900", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("b2910", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2910", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("lease", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "lease", DataRowVersion.Current)
        Me.InsertCommand.AddParameterWithoutValue("cr90", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "cr90", DataRowVersion.Current)

        'UPDATE_COMMAND
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE Finanaliz_data_nb set finanaliz_id = ?, date_pick = ?, b1110 = ?, b1120 = ?, b1130 = ?, b1140 = ?, b1150 = ?, b1160 = ?, b1170 = ?, b1180 = ?, b1190 = ?, b1100 = ?, b1210 = ?, b1220 = ?, b1230 = ?, b1240 = ?, b1250 = ?, b1260 = ?, b1200 = ?, b1600 = ?, b1310 = ?, b1320 = ?, b1340 = ?, b1350 = ?, b1360 = ?, b1370 = ?, b1300 = ?, b1410 = ?, b1420 = ?, b1430 = ?, b1450 = ?, b1400 = ?, b1510 = ?, b1520 = ?, b1530 = ?, b1540 = ?, b1550 = ?, b1500 = ?, b1700 = ?, b2110 = ?, b2120 = ?, b2100 = ?, b2210 = ?, b2220 = ?, b2200 = ?, b2310 = ?, b2320 = ?, b2330 = ?, b2340 = ?, b2350 = ?, b2300 = ?, b2410 = ?, b2421 = ?, b2430 = ?, b2450 = ?, b2460 = ?, b2400 = ?, b2510 = ?, b2520 = ?, b2500 = ?, b2900 = ?, b2910 = ?, lease = ?, cr90 = ? WHERE data_id = ? ")

        Me.UpdateCommand.AddParameterWithoutValue("finanaliz_id", DbType.Guid, 0, "finanaliz_id")
        Me.UpdateCommand.AddParameterWithoutValue("date_pick", DbType.DateTime, 0, "date_pick")
        Me.UpdateCommand.AddParameterWithoutValue("b1110", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1110", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1120", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1120", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1130", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1130", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1140", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1140", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1150", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1150", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1160", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1160", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1170", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1170", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1180", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1180", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1190", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1190", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1100", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1100", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1210", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1210", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1220", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1220", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1230", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1230", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1240", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1240", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1250", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1250", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1260", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1260", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1200", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1200", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1600", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1600", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1310", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1310", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1320", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1320", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1340", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1340", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1350", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1350", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1360", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1360", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1370", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1370", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1300", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1300", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1410", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1410", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1420", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1420", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1430", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1430", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1450", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1450", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1400", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1400", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1510", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1510", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1520", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1520", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1530", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1530", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1540", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1540", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1550", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1550", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1500", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1500", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b1700", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b1700", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2110", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2110", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2120", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2120", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2100", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2100", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2210", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2210", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2220", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2220", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2200", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2200", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2310", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2310", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2320", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2320", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2330", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2330", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2340", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2340", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2350", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2350", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2300", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2300", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2410", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2410", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2421", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2421", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2430", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2430", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2450", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2450", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2460", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2460", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2400", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2400", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2510", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2510", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2520", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2520", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2500", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2500", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2900", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2900", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("b2910", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "b2910", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("lease", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "lease", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("cr90", DbType.Double, 0, ParameterDirection.Input, True, CType(18, Byte), CType(2, Byte), "cr90", DataRowVersion.Current)
        Me.UpdateCommand.AddParameterWithoutValue("data_id", DbType.Guid, 0, "data_id")

        'DELETE_COMMAND
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM Finanaliz_data_nb WHERE data_id = @data_id")
        Me.DeleteCommand.AddParameterWithoutValue("data_id", DbType.Guid, 0, "data_id")

        Me.DeleteAllCommand = Me.CreateDbCommand("DELETE FROM Finanaliz_data_nb WHERE finanaliz_id = @finanaliz_id")
        CloneCommand = CreateDbCommand("INSERT INTO Finanaliz_data_nb (data_id, finanaliz_id, date_pick, b1110, b1120, b1130, b1140, b1150, b1160, b1170, b1180, b1190, b1100, b1210, b1220, b1230, b1240, b1250, b1260, b1200, b1600, b1310, b1320, b1340, b1350, b1360, b1370, b1300, b1410, b1420, b1430, b1450, b1400, b1510, b1520, b1530, b1540, b1550, b1500, b1700, b2110, b2120, b2100, b2210, b2220, b2200, b2310, b2320, b2330, b2340, b2350, b2300, b2410, b2421, b2430, b2450, b2460, b2400, b2510, b2520, b2500, b2900, b2910, lease, cr90) SELECT @new_data_id as data_id, @new_finanaliz_id as finanaliz_id, date_pick, b1110, b1120, b1130, b1140, b1150, b1160, b1170, b1180, b1190, b1100, b1210, b1220, b1230, b1240, b1250, b1260, b1200, b1600, b1310, b1320, b1340, b1350, b1360, b1370, b1300, b1410, b1420, b1430, b1450, b1400, b1510, b1520, b1530, b1540, b1550, b1500, b1700, b2110, b2120, b2100, b2210, b2220, b2200, b2310, b2320, b2330, b2340, b2350, b2300, b2410, b2421, b2430, b2450, b2460, b2400, b2510, b2520, b2500, b2900, b2910, lease, cr90 FROM Finanaliz_data_nb WHERE data_id = @old_data_id")
    End Sub
#End Region

End Class
End Namespace
