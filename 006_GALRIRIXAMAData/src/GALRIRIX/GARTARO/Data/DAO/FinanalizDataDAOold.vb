' Builds the SQL commands that read, insert, update, delete and copy Finanaliz_data rows, binding
' insert and update parameters to same-named row columns.
Imports GALRIRIX.AMA.Data
Imports GALRIRIX.GARTARO.Data.DU
Imports System.Data.OleDb

Namespace Global.GALRIRIX.AMA.Data.DAO
Public Class FinanalizDataDAOold
    Inherits BaseDAO

    Public WithEvents directInsertCommand As System.Data.IDbCommand

    Public WithEvents selectActiveCommand As System.Data.IDbCommand

    Public WithEvents cloneCommand As System.Data.IDbCommand

    ''' <summary>
    ''' Update placeholders are positional, so its parameters follow the SET order with data_id
    ''' last.
    ''' </summary>
    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub

    <Global.System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "FinanalizData")
        '
        'oleDBSelectCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM Finanaliz_data WHERE finanaliz_id=@finanaliz_id ORDER BY date_pick")
        '
        'oleDBSelectCommand
        '

        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM Finanaliz_data WHERE data_id=@data_id")

        Me.selectActiveCommand = Me.CreateDbCommand("SELECT top 1 * FROM Finanaliz_data WHERE finanaliz_id in (select top 1 finanaliz_id from finanaliz  where manproc_id=@manproc_id and active = -1) ORDER BY date_pick DESC")

        Me.directInsertCommand = Me.CreateDbCommand("INSERT INTO Finanaliz_data(data_id, finanaliz_id, date_pick, b110, b120, b130, b135, b140, b145, b150, b190, b210, b211, b212, b213, b214, b215, b216, b217, b220, b230, b231, b240, b241, b250, b260, b270, b290, b300, b410, b411, b420, b430, b431, b432, b470, b490, b510, b515, b520, b590, b610, b620, b621, b622, b623, b624, b625, b630, b640, b650, b660, b690, b700, b940, b960, r010, r020, r029, r030, r040, r050, r060, r070, r080, r090, r100, r120, r130, r140, r141, r142, r150, r190, r200, lease, cr90) VALUES (@data_id, @finanaliz_id, @date_pick, @b110, @b120, @b130, @b135, @b140, @b145, @b150, @b190, @b210, @b211, @b212, @b213, @b214, @b215, @b216, @b217, @b220, @b230, @b231, @b240, @b241, @b250, @b260, @b270, @b290, @b300, @b410, @b411, @b420, @b430, @b431, @b432, @b470, @b490, @b510, @b515, @b520, @b590, @b610, @b620, @b621, @b622, @b623, @b624, @b625, @b630, @b640, @b650, @b660, @b690, @b700, @b940, @b960, @r010, @r020, @r029, @r030, @r040, @r050, @r060, @r070, @r080, @r090, @r100, @r120, @r130, @r140, @r141, @r142, @r150, @r190, @r200, @lease, @cr90)")

        '
        'OleDbInsertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand(directInsertCommand.CommandText)
        Me.InsertCommand.AddParameterWithoutValue("data_id", DbType.Guid, 0, "data_id")
        Me.InsertCommand.AddParameterWithoutValue("finanaliz_id", DbType.Guid, 0, "finanaliz_id")
        Me.InsertCommand.AddParameterWithoutValue("date_pick", DbType.DateTime, 0, "date_pick")
        Me.InsertCommand.AddWithValue("b110", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b110", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b120", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b120", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b130", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b130", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b135", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b135", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b140", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b140", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b145", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b145", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b150", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b150", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b190", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b190", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b210", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b210", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b211", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b211", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b212", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b212", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b213", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b213", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b214", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b214", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b215", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b215", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b216", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b216", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b217", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b217", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b220", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b220", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b230", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b230", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b231", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b231", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b240", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b240", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b241", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b241", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b250", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b250", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b260", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b260", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b270", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b270", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b290", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b290", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b300", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b300", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b410", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b410", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b411", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b411", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b420", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b420", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b430", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b430", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b431", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b431", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b432", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b432", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b470", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b470", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b490", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b490", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b510", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b510", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b515", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b515", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b520", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b520", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b590", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b590", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b610", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b610", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b620", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b620", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b621", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b621", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b622", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b622", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b623", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b623", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b624", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b624", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b625", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b625", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b630", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b630", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b640", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b640", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b650", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b650", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b660", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b660", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b690", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b690", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b700", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b700", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b940", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b940", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("b960", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b960", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r010", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r010", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r020", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r020", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r029", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r029", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r030", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r030", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r040", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r040", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r050", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r050", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r060", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r060", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r070", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r070", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r080", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r080", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r090", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r090", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r100", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r100", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r120", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r120", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r130", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r130", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r140", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r140", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r141", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r141", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r142", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r142", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r150", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r150", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r190", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r190", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("r200", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r200", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("lease", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "lease", DataRowVersion.Current, Nothing)
        Me.InsertCommand.AddWithValue("cr90", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "cr90", DataRowVersion.Current, Nothing)

        Me.UpdateCommand = Me.CreateDbCommand("UPDATE Finanaliz_data set finanaliz_id = ?, date_pick = ?, b110 = ?, b120 = ?, b130 = ?, b135 = ?, b140 = ?, b145 = ?,  b150 = ?, b190 = ?, b210 = ?, b211 = ?, b212 = ?, b213 = ?, b214 = ?, b215 = ?, b216 = ?, b217 = ?, b220 = ?, b230 = ?, b231 = ?, b240 = ?, b241 = ?, b250 = ?, b260 = ?, b270 = ?, b290 = ?, b300 = ?, b410 = ?, b411 = ?, b420 = ?, b430 = ?, b431 = ?, b432 = ?, b470 = ?, b490 = ?, b510 = ?, b515 = ?, b520 = ?, b590 = ?, b610 = ?, b620 = ?, b621 = ?, b622 = ?, b623 = ?, b624 = ?, b625 = ?, b630 = ?, b640 = ?, b650 = ?, b660 = ?, b690 = ?, b700 = ?, b940 = ?, b960 = ?, r010 = ?, r020 = ?, r029 = ?, r030 = ?, r040 = ?, r050 = ?, r060 = ?, r070 = ?, r080 = ?, r090 = ?, r100 = ?, r120 = ?, r130 = ?, r140 = ?, r141 = ?, r142 = ?, r150 = ?, r190 = ?, r200 = ?, lease = ?, cr90 = ? WHERE data_id = ? ")
        '
        'UpdateCommand
        '
        Me.UpdateCommand.AddParameterWithoutValue("finanaliz_id", DbType.Guid, 0, "finanaliz_id")
        Me.UpdateCommand.AddParameterWithoutValue("date_pick", DbType.DateTime, 0, "date_pick")
        Me.UpdateCommand.AddWithValue("b110", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b110", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b120", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b120", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b130", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b130", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b135", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b135", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b140", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b140", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b145", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b145", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b150", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b150", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b190", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b190", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b210", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b210", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b211", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b211", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b212", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b212", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b213", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b213", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b214", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b214", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b215", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b215", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b216", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b216", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b217", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b217", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b220", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b220", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b230", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b230", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b231", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b231", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b240", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b240", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b241", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b241", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b250", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b250", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b260", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b260", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b270", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b270", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b290", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b290", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b300", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b300", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b410", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b410", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b411", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b411", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b420", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b420", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b430", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b430", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b431", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b431", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b432", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b432", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b470", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b470", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b490", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b490", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b510", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b510", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b515", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b515", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b520", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b520", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b590", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b590", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b610", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b610", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b620", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b620", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b621", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b621", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b622", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b622", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b623", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b623", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b624", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b624", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b625", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b625", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b630", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b630", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b640", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b640", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b650", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b650", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b660", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b660", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b690", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b690", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b700", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b700", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b940", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b940", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("b960", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b960", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r010", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r010", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r020", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r020", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r029", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r029", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r030", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r030", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r040", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r040", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r050", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r050", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r060", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r060", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r070", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r070", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r080", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r080", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r090", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r090", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r100", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r100", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r120", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r120", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r130", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r130", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r140", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r140", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r141", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r141", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r142", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r142", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r150", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r150", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r190", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r190", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("r200", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r200", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("lease", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "lease", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddWithValue("cr90", DbType.Double, 0, ParameterDirection.Input, True, 18, 2, "cr90", DataRowVersion.Current, Nothing)
        Me.UpdateCommand.AddParameterWithoutValue("data_id", DbType.Guid, 0, "data_id")
        '
        'oleDBDeleteCommand
        '
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM Finanaliz_data WHERE data_id = @data_id")
        Me.DeleteCommand.AddParameterWithoutValue("data_id", DbType.Guid, 0, "data_id")
        '
        'oleDBDeleteCommand
        '
        Me.DeleteAllCommand = Me.CreateDbCommand("DELETE FROM Finanaliz_data WHERE finanaliz_id = @finanaliz_id")

        Me.cloneCommand = Me.CreateDbCommand("INSERT INTO Finanaliz_data " +
                                                        "(data_id, finanaliz_id, date_pick, b110, b120, b130, b135, b140, b145, b150, b190, b210, b211, b212, b213, b214, b215, b216, b217, b220, b230, b231, b240, b241, b250, b260, b270, b290, b300, b410, b411, b420, b430, b431, b432, b470, b490, b510, b515, b520, b590, b610, b620, b621, b622, b623, b624, b625, b630, b640, b650, b660, b690, b700, b940, b960, r010, r020, r029, r030, r040, r050, r060, r070, r080, r090, r100, r120, r130, r140, r141, r142, r150, r190, r200, lease, cr90) " +
                                                  "SELECT @new_data_id as data_id, @new_finanaliz_id as finanaliz_id, date_pick, b110, b120, b130, b135, b140, b145, b150, b190, b210, b211, b212, b213, b214, b215, b216, b217, b220, b230, b231, b240, b241, b250, b260, b270, b290, b300, b410, b411, b420, b430, b431, b432, b470, b490, b510, b515, b520, b590, b610, b620, b621, b622, b623, b624, b625, b630, b640, b650, b660, b690, b700, b940, b960, r010, r020, r029, r030, r040, r050, r060, r070, r080, r090, r100, r120, r130, r140, r141, r142, r150, r190, r200, lease, cr90 FROM Finanaliz_data WHERE data_id = @old_data_id")
    End Sub

End Class
End Namespace
