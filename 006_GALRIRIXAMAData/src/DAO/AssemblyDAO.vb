' Builds parameterized SQL commands over the Assembly table for the base class's data adapter. The
' constructor runs InitializeComponent, which maps the adapter's default "Table" to "Assembly",
' builds the select and delete commands, and gives the insert and update commands parameters that
' read their values from same-named row columns. The two functions at the end return one-off
' commands with values already bound, for reading or setting the show_in_manager_report flag of
' one assembly.
Imports System.Data.SqlClient
Imports GALRIRIX.AMA.Domain
Imports Npgsql

Namespace DAO

    Public Class AssemblyDAO
        Inherits BaseDAO

        ''' <summary>
        ''' Each select and delete field gets only its SQL text in the constructor, with no
        ''' parameters added, so callers must add the named parameters before running it.
        ''' </summary>
        Public WithEvents selectByManProcCommand As IDbCommand
        Public WithEvents selectByIDCommand As IDbCommand
        Public WithEvents selectByDateCommand As IDbCommand
        Public WithEvents selectAllByDateEndCommand As IDbCommand
        Public WithEvents selectDoneCommand As IDbCommand
        Public WithEvents selectCurrentAssembly As IDbCommand
        Public WithEvents selectCurrentCommAssembly As IDbCommand
        Public WithEvents selectCurrentWorkerAssembly As IDbCommand
        Public WithEvents selectCurrentDevelopersAssembly As IDbCommand
        Public WithEvents selectCurrentBuildersAssembly As IDbCommand
        Public WithEvents deleteByManagerProcedureCommand As IDbCommand
        Public WithEvents selectAllByDateCommand As IDbCommand
        Public WithEvents selectAssembliesForManProcId As IDbCommand
        Public WithEvents selectFirstDoneAssemblyCommand As IDbCommand
        Public WithEvents selectfirstDoneOrIncompleteAssemblyCommand As IDbCommand
        Public WithEvents selectAllByTypeForAgenda As IDbCommand
        Public WithEvents updateIsFirstAssemblyCommand As IDbCommand

        ''' <summary>
        ''' Built apart in InitSelectByManProcIDByType, but its SQL is identical to SelectCommand's.
        ''' </summary>
        Public WithEvents SelectByManProcIDByType As IDbCommand
        Public WithEvents SelectByManProcIDByTypeByAbsentee As IDbCommand

        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()

            InitSelectByManProcIDByType()

        End Sub

        Private Sub InitSelectByManProcIDByType()

            SelectByManProcIDByType = CreateDbCommand("SELECT * FROM Assembly WHERE manproc_id = @manproc_id AND type = @type ORDER BY assembly_date DESC")

        End Sub

        Private Sub InitializeComponent()

            oleDBDA.TableMappings.Add("Table", "Assembly")

            SelectAllCommand = CreateDbCommand("SELECT * FROM Assembly ORDER BY assembly_date")
            SelectCommand = CreateDbCommand("SELECT * FROM Assembly WHERE manproc_id = @manproc_id AND type = @type ORDER BY assembly_date DESC")
            selectByIDCommand = CreateDbCommand("SELECT * FROM Assembly WHERE assembly_id = @assembly_id")
            selectByManProcCommand = CreateDbCommand("SELECT * FROM Assembly WHERE manproc_id = @manproc_id ORDER BY assembly_date DESC")
            selectByDateCommand = CreateDbCommand("SELECT * FROM Assembly WHERE manproc_id = @manproc_id AND type = @type AND assembly_date > @assembly_date AND assembly_date < @assembly_date_next")
            selectDoneCommand = CreateDbCommand("SELECT * FROM Assembly WHERE manproc_id = @manproc_id AND done = true")
            selectAllByDateCommand = CreateDbCommand("SELECT * FROM Assembly WHERE assembly_date >= @date_begin AND assembly_date < @date_end")
            selectFirstDoneAssemblyCommand = CreateDbCommand("SELECT * FROM Assembly WHERE (SELECT Min(assembly_date) FROM Assembly WHERE manproc_id = @manproc_id AND type = @type AND done = true) = assembly_date AND manproc_id = @manproc_id AND type = @type AND done = true")
            selectfirstDoneOrIncompleteAssemblyCommand = CreateDbCommand("SELECT * FROM Assembly WHERE (SELECT Min(assembly_date) FROM Assembly WHERE manproc_id = @manproc_id AND type = @type AND (done = true OR incomplete = true AND is_first_assembly = true)) = assembly_date AND manproc_id = @manproc_id AND type = @type AND (done = true OR incomplete = true AND is_first_assembly = true)")
            selectAllByDateEndCommand = CreateDbCommand("SELECT * FROM Assembly WHERE manproc_id=@manproc_id AND assembly_date <= @date_end ORDER BY assembly_date DESC")
            selectAssembliesForManProcId = CreateDbCommand("SELECT * FROM Assembly WHERE manproc_id = @manproc_id")
            selectAllByTypeForAgenda = CreateDbCommand("SELECT assembly_id, json, type, manproc_id FROM Assembly WHERE type = @type")
            SelectByManProcIDByTypeByAbsentee = CreateDbCommand("SELECT * FROM Assembly WHERE manproc_id = @manproc_id AND type = @type AND is_absentee = @is_absentee ORDER BY assembly_date DESC")
            updateIsFirstAssemblyCommand = CreateDbCommand("UPDATE Assembly SET is_first_assembly = false WHERE manproc_id = @manproc_id AND is_first_assembly = true")

            InsertCommand = CreateDbCommand("INSERT INTO Assembly (assembly_id, manproc_id, type, assembly_date, done, json, assembly_address, assembly_note, assembly_doc_begin, assembly_doc_end, assembly_reg_begin, assembly_reg_end, inspection_address, author, incomplete, msgInFedresursDate, msgInFedresursNumber, is_absentee, absent_params, initiators_info, is_first_assembly, is_repeated, show_in_manager_report) VALUES (@assembly_id, @manproc_id, @type, @assembly_date, @done, @json, @assembly_address, @assembly_note, @assembly_doc_begin, @assembly_doc_end, @assembly_reg_begin, @assembly_reg_end, @inspection_address, @author, @incomplete, @msgInFedresursDate, @msgInFedresursNumber, @is_absentee, @absent_params, @initiators_info, @is_first_assembly, @is_repeated, @show_in_manager_report) ")
            InsertCommand.AddParameterWithoutValue("@assembly_id", DbType.Guid, 0, "assembly_id")
            InsertCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
            InsertCommand.AddParameterWithoutValue("@type", DbType.Int32, 0, "type")
            InsertCommand.AddParameterWithoutValue("@assembly_date", DbType.DateTime, 0, "assembly_date")
            InsertCommand.AddParameterWithoutValue("@done", DbType.Boolean, 2, "done")
            InsertCommand.AddParameterWithoutValue("@json", DbType.String, 0, "json")
            InsertCommand.AddParameterWithoutValue("@assembly_address", DbType.String, 0, "assembly_address")
            InsertCommand.AddParameterWithoutValue("@assembly_note", DbType.String, 255, "assembly_note")
            InsertCommand.AddParameterWithoutValue("@assembly_doc_begin", DbType.DateTime, 0, "assembly_doc_begin")
            InsertCommand.AddParameterWithoutValue("@assembly_doc_end", DbType.DateTime, 0, "assembly_doc_end")
            InsertCommand.AddParameterWithoutValue("@assembly_reg_begin", DbType.DateTime, 0, "assembly_reg_begin")
            InsertCommand.AddParameterWithoutValue("@assembly_reg_end", DbType.DateTime, 0, "assembly_reg_end")
            InsertCommand.AddParameterWithoutValue("@inspection_address", DbType.Boolean, 2, "inspection_address")
            InsertCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
            InsertCommand.AddParameterWithoutValue("@incomplete", DbType.Boolean, 0, "incomplete")
            InsertCommand.AddParameterWithoutValue("@msgInFedresursDate", DbType.DateTime, 0, "msgInFedresursDate")
            InsertCommand.AddParameterWithoutValue("@msgInFedresursNumber", DbType.String, 0, "msgInFedresursNumber")
            InsertCommand.AddParameterWithoutValue("@is_absentee", DbType.Boolean, 0, "is_absentee")
            InsertCommand.AddParameterWithoutValue("@absent_params", DbType.String, 0, "absent_params")
            InsertCommand.AddParameterWithoutValue("@initiators_info", DbType.String, 0, "initiators_info")
            InsertCommand.AddParameterWithoutValue("@is_first_assembly", DbType.Boolean, 0, "is_first_assembly")
            InsertCommand.AddParameterWithoutValue("@is_repeated", DbType.Boolean, 0, "is_repeated")
            InsertCommand.AddParameterWithoutValue("@show_in_manager_report", DbType.Boolean, 0, "show_in_manager_report")

            UpdateCommand = CreateDbCommand("UPDATE Assembly SET manproc_id = @manproc_id, type = @type, assembly_date = @assembly_date, done = @done, json = @json, assembly_address = @assembly_address, assembly_note = @assembly_note, assembly_doc_begin = @assembly_doc_begin, assembly_doc_end = @assembly_doc_end, assembly_reg_begin = @assembly_reg_begin, assembly_reg_end = @assembly_reg_end, inspection_address = @inspection_address, author= @author, incomplete = @incomplete, msgInFedresursDate = @msgInFedresursDate, msgInFedresursNumber = @msgInFedresursNumber, is_absentee = @is_absentee, absent_params = @absent_params, initiators_info = @initiators_info, is_first_assembly = @is_first_assembly, is_repeated = @is_repeated WHERE assembly_id = @assembly_id")
            UpdateCommand.AddParameterWithoutValue("@manproc_id", DbType.Guid, 0, "manproc_id")
            UpdateCommand.AddParameterWithoutValue("@type", DbType.Int32, 0, "type")
            UpdateCommand.AddParameterWithoutValue("@assembly_date", DbType.DateTime, 0, "assembly_date")
            UpdateCommand.AddParameterWithoutValue("@done", DbType.Boolean, 0, "done")
            UpdateCommand.AddParameterWithoutValue("@json", DbType.String, 0, "json")
            UpdateCommand.AddParameterWithoutValue("@assembly_address", DbType.String, 255, "assembly_address")
            UpdateCommand.AddParameterWithoutValue("@assembly_note", DbType.String, 255, "assembly_note")
            UpdateCommand.AddParameterWithoutValue("@assembly_doc_begin", DbType.DateTime, 0, "assembly_doc_begin")
            UpdateCommand.AddParameterWithoutValue("@assembly_doc_end", DbType.DateTime, 0, "assembly_doc_end")
            UpdateCommand.AddParameterWithoutValue("@assembly_reg_begin", DbType.DateTime, 0, "assembly_reg_begin")
            UpdateCommand.AddParameterWithoutValue("@assembly_reg_end", DbType.DateTime, 0, "assembly_reg_end")
            UpdateCommand.AddParameterWithoutValue("@inspection_address", DbType.Boolean, 0, "inspection_address")
            UpdateCommand.AddParameterWithoutValue("@author", DbType.Guid, 0, "author")
            UpdateCommand.AddParameterWithoutValue("@incomplete", DbType.Boolean, 0, "incomplete")
            UpdateCommand.AddParameterWithoutValue("@msgInFedresursDate", DbType.DateTime, 0, "msgInFedresursDate")
            UpdateCommand.AddParameterWithoutValue("@msgInFedresursNumber", DbType.String, 0, "msgInFedresursNumber")
            UpdateCommand.AddParameterWithoutValue("@is_absentee", DbType.Boolean, 0, "is_absentee")
            UpdateCommand.AddParameterWithoutValue("@absent_params", DbType.String, 0, "absent_params")
            UpdateCommand.AddParameterWithoutValue("@initiators_info", DbType.String, 0, "initiators_info")
            UpdateCommand.AddParameterWithoutValue("@is_first_assembly", DbType.Boolean, 0, "is_first_assembly")
            UpdateCommand.AddParameterWithoutValue("@is_repeated", DbType.Boolean, 0, "is_repeated")
            UpdateCommand.AddParameterWithoutValue("@assembly_id", DbType.Guid, 0, "assembly_id")

            DeleteCommand = CreateDbCommand("DELETE FROM Assembly WHERE assembly_id = @assembly_id")
            deleteByManagerProcedureCommand = CreateDbCommand("DELETE FROM Assembly WHERE manproc_id = @manproc_id")
        End Sub


        ''' <summary>
        ''' The command is returned unexecuted; its result has the single column
        ''' show_in_manager_report.
        ''' </summary>
        Public Function GetCommandSelectShowInManagerReport(assemblyId As Guid) As IDbCommand
            Dim strSQL = "SELECT show_in_manager_report FROM Assembly WHERE assembly_id = @assembly_id"
            Dim cmd = CreateDbCommand(strSQL)
            cmd.AddParameterWithValue("@assembly_id", assemblyId, DbType.Guid)

            Return cmd
        End Function


        ''' <summary>
        ''' UpdateCommand's SET list leaves show_in_manager_report out, although InsertCommand
        ''' writes it, so an adapter update keeps the stored flag and this command changes it alone.
        ''' </summary>
        Public Function GetCommandUpdateShowInManagerReport(showInManagerReport As Boolean, assemblyId As Guid) As IDbCommand
            Dim strSQL = "UPDATE Assembly SET show_in_manager_report = @show_in_manager_report WHERE assembly_id = @assembly_id"
            Dim cmd = CreateDbCommand(strSQL)
            cmd.AddParameterWithValue("@show_in_manager_report", showInManagerReport, DbType.Boolean)
            cmd.AddParameterWithValue("@assembly_id", assemblyId, DbType.Guid)

            Return cmd
        End Function


    End Class

End Namespace
