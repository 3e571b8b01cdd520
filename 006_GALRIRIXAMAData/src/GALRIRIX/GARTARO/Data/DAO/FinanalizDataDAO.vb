' Sets up the SQL for Finanaliz_data rows on one shared OleDb connection, with extra commands to
' fetch the newest active row and to copy a row under new ids.
Imports GALRIRIX.AMA.Data
Imports System.Data.OleDb

Namespace Global.GALRIRIX.AMA.Data.DAO

    Public Class FinanalizDataDAO : Inherits BaseDAO

        Public WithEvents directInsertCommand As System.Data.OleDb.OleDbCommand

        Public WithEvents selectActiveCommand As System.Data.OleDb.OleDbCommand

        Public WithEvents cloneCommand As System.Data.OleDb.OleDbCommand

        Public Sub New(ByRef connection As OleDbConnection)
            ' Runs first because InitializeComponent uses the connection and the commands this
            ' base call sets up.
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        <DebuggerStepThrough()> Private Sub InitializeComponent()

            Me.oleDBDA.TableMappings.Add("Table", "FinanalizData")

            Me.selectAllCommand.CommandText = "SELECT * FROM Finanaliz_data WHERE finanaliz_id=@finanaliz_id ORDER BY date_pick"

            'define select statement
            Me.selectCommand.CommandText = "SELECT * FROM Finanaliz_data WHERE data_id=@data_id"

            Me.selectActiveCommand = New OleDbCommand()
            Me.selectActiveCommand.Connection = Me.conn
            Me.selectActiveCommand.CommandText = "SELECT top 1 * FROM Finanaliz_data WHERE finanaliz_id in (select top 1 finanaliz_id from finanaliz  where manproc_id=@manproc_id and active = -1) ORDER BY date_pick DESC"

            Me.directInsertCommand = New OleDbCommand()
            Me.directInsertCommand.Connection = Me.conn
            Me.directInsertCommand.CommandText = "INSERT INTO Finanaliz_data(data_id, finanaliz_id, date_pick, b110, b120, b130, b135, b140, b145, b150" & _
                                                ", b190, b210, b211, b212, b213, b214, b215, b216, b217, b220, b230, b231, b240, b241, b250, b260" & _
                                                ", b270, b290, b300, b410, b411, b420, b430, b431, b432, b470, b490, b510, b515, b520, b590, b610" & _
                                                ", b620, b621, b622, b623, b624, b625, b630, b640, b650, b660, b690, b700" & _
                                                ", b940, b960, r010, r020, r029, r030, r040, r050, r060, r070, r080, r090, r100, r120, r130, r140, r141, r142, r150, r190, r200, lease, cr90) VALUES (" & _
                                                "@data_id, @finanaliz_id, @date_pick, @b110, @b120, @b130, @b135, @b140, @b145, @b150, @b190, @b210" & _
                                                ", @b211, @b212, @b213, @b214, @b215, @b216, @b217, @b220, @b230, @b231, @b240, @b241, @b250" & _
                                                ", @b260, @b270, @b290, @b300, @b410, @b411, @b420, @b430, @b431, @b432, @b470, @b490, @b510, @b515, @b520, @b590" & _
                                                ", @b610, @b620, @b621, @b622, @b623, @b624, @b625, @b630, @b640, @b650, @b660, @b690, @b700" & _
                                                ", @b940, @b960, @r010, @r020, @r029, @r030, @r040, @r050, @r060, @r070, @r080, @r090, @r100, @r120, @r130, @r140, @r141, @r142, @r150, @r190, @r200, @lease, @cr90)"

            'define insert statement
            Me.insertCommand.CommandText = Me.directInsertCommand.CommandText

            Me.insertCommand.Parameters.Add(New OleDbParameter("data_id", OleDbType.Guid, 0, "data_id"))
            Me.insertCommand.Parameters.Add(New OleDbParameter("finanaliz_id", OleDbType.Guid, 0, "finanaliz_id"))
            Me.insertCommand.Parameters.Add(New OleDbParameter("date_pick", OleDbType.Date, 0, "date_pick"))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b110", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b110", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b120", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b120", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b130", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b130", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b135", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b135", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b140", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b140", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b145", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b145", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b150", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b150", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b190", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b190", DataRowVersion.Current, Nothing))

            Me.insertCommand.Parameters.Add(New OleDbParameter("b210", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b210", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b211", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b211", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b212", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b212", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b213", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b213", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b214", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b214", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b215", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b215", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b216", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b216", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b217", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b217", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b220", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b220", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b230", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b230", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b231", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b231", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b240", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b240", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b241", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b241", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b250", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b250", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b260", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b260", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b270", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b270", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b290", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b290", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b300", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b300", DataRowVersion.Current, Nothing))

            Me.insertCommand.Parameters.Add(New OleDbParameter("b410", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b410", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b411", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b411", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b420", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b420", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b430", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b430", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b431", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b431", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b432", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b432", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b470", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b470", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b490", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b490", DataRowVersion.Current, Nothing))

            Me.insertCommand.Parameters.Add(New OleDbParameter("b510", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b510", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b515", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b515", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b520", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b520", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b590", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b590", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b610", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b610", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b620", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b620", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b621", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b621", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b622", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b622", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b623", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b623", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b624", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b624", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b625", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b625", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b630", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b630", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b640", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b640", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b650", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b650", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b660", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b660", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b690", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b690", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b700", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b700", DataRowVersion.Current, Nothing))

            Me.insertCommand.Parameters.Add(New OleDbParameter("b940", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b940", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("b960", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b960", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r010", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r010", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r020", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r020", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r029", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r029", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r030", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r030", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r040", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r040", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r050", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r050", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r060", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r060", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r070", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r070", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r080", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r080", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r090", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r090", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r100", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r100", DataRowVersion.Current, Nothing))

            Me.insertCommand.Parameters.Add(New OleDbParameter("r120", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r120", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r130", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r130", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r140", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r140", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r141", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r141", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r142", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r142", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r150", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r150", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r190", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r190", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("r200", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r200", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("lease", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "lease", DataRowVersion.Current, Nothing))
            Me.insertCommand.Parameters.Add(New OleDbParameter("cr90", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "cr90", DataRowVersion.Current, Nothing))

            'define update statement
            Me.updateCommand.CommandText = "UPDATE Finanaliz_data set finanaliz_id = ?, date_pick = ?, b110 = ?, b120 = ?, b130 = ?, b135 = ?, b140 = ?, b145 = ?, " & _
                   " b150 = ?, b190 = ?, b210 = ?, b211 = ?, b212 = ?, b213 = ?, b214 = ?, b215 = ?, b216 = ?, b217 = ?, b220 = ?," & _
                   " b230 = ?, b231 = ?, b240 = ?, b241 = ?, b250 = ?, b260 = ?, b270 = ?, b290 = ?, b300 = ?, b410 = ?, b411 = ?," & _
                   " b420 = ?, b430 = ?, b431 = ?, b432 = ?, b470 = ?, b490 = ?, b510 = ?, b515 = ?, b520 = ?, b590 = ?," & _
                   " b610 = ?, b620 = ?, b621 = ?, b622 = ?, b623 = ?, b624 = ?, b625 = ?, b630 = ?, b640 = ?, b650 = ?," & _
                   " b660 = ?, b690 = ?, b700 = ?, b940 = ?, b960 = ?, r010 = ?, r020 = ?, r029 = ?, r030 = ?, r040 = ?, r050 = ?, " & _
                   "r060 = ?, r070 = ?, r080 = ?, r090 = ?, r100 = ?, r120 = ?, r130 = ?, " & _
                   "r140 = ?, r141 = ?, r142 = ?, r150 = ?, r190 = ?, r200 = ?, lease = ?, cr90 = ? WHERE data_id = ? "

            Me.updateCommand.Parameters.Add(New OleDbParameter("finanaliz_id", OleDbType.Guid, 0, "finanaliz_id"))
            Me.updateCommand.Parameters.Add(New OleDbParameter("date_pick", OleDbType.Date, 0, "date_pick"))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b110", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b110", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b120", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b120", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b130", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b130", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b135", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b135", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b140", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b140", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b145", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b145", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b150", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b150", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b190", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b190", DataRowVersion.Current, Nothing))

            Me.updateCommand.Parameters.Add(New OleDbParameter("b210", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b210", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b211", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b211", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b212", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b212", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b213", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b213", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b214", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b214", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b215", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b215", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b216", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b216", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b217", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b217", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b220", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b220", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b230", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b230", DataRowVersion.Current, Nothing))

            Me.updateCommand.Parameters.Add(New OleDbParameter("b231", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b231", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b240", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b240", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b241", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b241", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b250", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b250", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b260", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b260", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b270", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b270", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b290", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b290", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b300", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b300", DataRowVersion.Current, Nothing))

            Me.updateCommand.Parameters.Add(New OleDbParameter("b410", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b410", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b411", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b411", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b420", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b420", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b430", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b430", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b431", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b431", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b432", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b432", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b470", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b470", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b490", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b490", DataRowVersion.Current, Nothing))

            Me.updateCommand.Parameters.Add(New OleDbParameter("b510", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b510", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b515", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b515", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b520", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b520", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b590", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b590", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b610", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b610", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b620", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b620", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b621", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b621", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b622", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b622", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b623", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b623", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b624", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b624", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b625", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b625", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b630", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b630", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b640", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b640", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b650", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b650", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b660", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b660", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b690", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b690", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b700", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b700", DataRowVersion.Current, Nothing))

            Me.updateCommand.Parameters.Add(New OleDbParameter("b940", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b940", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("b960", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "b960", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r010", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r010", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r020", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r020", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r029", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r029", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r030", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r030", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r040", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r040", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r050", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r050", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r060", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r060", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r070", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r070", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r080", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r080", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r090", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r090", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r100", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r100", DataRowVersion.Current, Nothing))

            Me.updateCommand.Parameters.Add(New OleDbParameter("r120", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r120", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r130", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r130", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r140", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r140", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r141", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r141", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r142", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r142", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r150", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r150", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r190", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r190", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("r200", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "r200", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("lease", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "lease", DataRowVersion.Current, Nothing))
            Me.updateCommand.Parameters.Add(New OleDbParameter("cr90", OleDbType.Double, 0, ParameterDirection.Input, True, 18, 2, "cr90", DataRowVersion.Current, Nothing))

            Me.updateCommand.Parameters.Add(New OleDbParameter("data_id", OleDbType.Guid, 0, "data_id"))

            'define delete statement
            Me.deleteCommand.CommandText = "DELETE FROM Finanaliz_data WHERE data_id = @data_id"
            Me.deleteCommand.Parameters.Add(New OleDbParameter("data_id", OleDbType.Guid, 0, "data_id"))

            Me.deleteAllCommand.CommandText = "DELETE FROM Finanaliz_data WHERE finanaliz_id = @finanaliz_id"

            Me.cloneCommand = New OleDbCommand()
            Me.cloneCommand.Connection = Me.conn
            Me.cloneCommand.CommandText = "INSERT INTO Finanaliz_data (data_id, finanaliz_id, date_pick, b110, b120, b130, b135, b140, b145, b150" & _
                                                ", b190, b210, b211, b212, b213, b214, b215, b216, b217, b220, b230, b231, b240, b241, b250, b260" & _
                                                ", b270, b290, b300, b410, b411, b420, b430, b431, b432, b470, b490, b510, b515, b520, b590, b610" & _
                                                ", b620, b621, b622, b623, b624, b625, b630, b640, b650, b660, b690, b700" & _
                                                ", b940, b960, r010, r020, r029, r030, r040, r050, r060, r070, r080, r090, r100, r120, r130, r140, r141, r142, r150, r190, r200, lease, cr90) " & _
                                                "SELECT @new_data_id as data_id, @new_finanaliz_id as finanaliz_id, date_pick, b110, b120, b130, b135, b140, b145, b150" & _
                                                ", b190, b210, b211, b212, b213, b214, b215, b216, b217, b220, b230, b231, b240, b241, b250, b260" & _
                                                ", b270, b290, b300, b410, b411, b420, b430, b431, b432, b470, b490, b510, b515, b520, b590, b610" & _
                                                ", b620, b621, b622, b623, b624, b625, b630, b640, b650, b660, b690, b700" & _
                                                ", b940, b960, r010, r020, r029, r030, r040, r050, r060, r070, r080, r090, r100, r120, r130, r140, r141, r142, r150, r190, r200, lease, cr90 " & _
                                                "FROM Finanaliz_data WHERE data_id = @old_data_id"

        End Sub

    End Class

End Namespace
