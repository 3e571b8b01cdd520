' Builds the commands that read and write the CourtDocuments table through the connection and data
' adapter held by BaseDAO. The constructor maps the adapter's default table to CourtDocuments and
' binds the insert, update and delete parameters to row columns. The two functions return commands
' whose process id is already set.
Imports System.Data.OleDb
Imports System.Text
Imports GALRIRIX.AMA.Common

Namespace DAO
Public Class CourtDocumentsDAO
    Inherits BaseDAO

    ''' <summary>
    ''' These query commands hold named placeholders but no parameters, so a caller must add them
    ''' before running one.
    ''' </summary>
    Public WithEvents SelectByManprocIdCommand As IDbCommand
    Public WithEvents SelectByCasebookDocIdCommand As IDbCommand
    Public WithEvents SelectDocumentByDateAndManProcId As IDbCommand
    Public WithEvents SelectCaseBookCourtDocMaxDate As IDbCommand
    Public WithEvents selectByManprocIdAndCaseBookDocIdCommand As IDbCommand
    Public WithEvents selectCountByManprocId As IDbCommand

    ''' <summary>
    ''' The base must receive the connection first, because the count query depends on its type. For
    ''' neither Access nor PostgreSQL, selectCountByManprocId stays Nothing.
    ''' </summary>
    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        oleDBDA.TableMappings.Add("Table", "CourtDocuments")

        SelectCommand = CreateDbCommand("SELECT * FROM CourtDocuments WHERE id = @id")
        SelectAllCommand = CreateDbCommand("SELECT * FROM CourtDocuments")
        InsertCommand = CreateDbCommand("INSERT INTO CourtDocuments (id, type, name, publish_date, include_type, file_path, manproc_id, case_number, in_file_storage, casebook_doc_id, is_claims_saved) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")
        InsertCommand.AddParameterWithoutValue("id", DbType.Guid, 0, "id")
        InsertCommand.AddParameterWithoutValue("type", DbType.Int32, 0, "type")
        InsertCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")
        InsertCommand.AddParameterWithoutValue("publish_date", DbType.DateTime, 0, "publish_date")
        InsertCommand.AddParameterWithoutValue("include_type", DbType.Int32, 0, "include_type")
        InsertCommand.AddParameterWithoutValue("file_path", DbType.String, 0, "file_path")
        InsertCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
        InsertCommand.AddParameterWithoutValue("case_number", DbType.String, 255, "case_number")
        InsertCommand.AddParameterWithoutValue("in_file_storage", DbType.Boolean, 0, "in_file_storage")
        InsertCommand.AddParameterWithoutValue("casebook_doc_id", DbType.Guid, 0, "casebook_doc_id")
        InsertCommand.AddParameterWithoutValue("is_claims_saved", DbType.Boolean, 0, "is_claims_saved")

        UpdateCommand = CreateDbCommand("UPDATE CourtDocuments SET type = ?, name = ?, publish_date = ?, include_type = ?, file_path = ?, case_number = ?, in_file_storage = ?, casebook_doc_id = ?, is_claims_saved = ? WHERE (id = ? AND manproc_id = ?)")
        UpdateCommand.AddParameterWithoutValue("type", DbType.Int32, 0, "type")
        UpdateCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")
        UpdateCommand.AddParameterWithoutValue("publish_date", DbType.DateTime, 0, "publish_date")
        UpdateCommand.AddParameterWithoutValue("include_type", DbType.Int32, 0, "include_type")
        UpdateCommand.AddParameterWithoutValue("file_path", DbType.String, 0, "file_path")
        UpdateCommand.AddParameterWithoutValue("case_number", DbType.String, 255, "case_number")
        UpdateCommand.AddParameterWithoutValue("in_file_storage", DbType.Boolean, 0, "in_file_storage")
        UpdateCommand.AddParameterWithoutValue("casebook_doc_id", DbType.Guid, 0, "casebook_doc_id")
        UpdateCommand.AddParameterWithoutValue("is_claims_saved", DbType.Boolean, 0, "is_claims_saved")
        UpdateCommand.AddParameterWithoutValue("id", DbType.Guid, 0, "id")
        UpdateCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")

        DeleteCommand = CreateDbCommand("DELETE FROM CourtDocuments WHERE id = ?")
        DeleteCommand.AddParameterWithoutValue("id", DbType.Guid, 0, "id")

        SelectByManprocIdCommand = CreateDbCommand("SELECT * FROM CourtDocuments WHERE manproc_id = @manproc_id")
        SelectByCasebookDocIdCommand = CreateDbCommand("SELECT * FROM CourtDocuments WHERE casebook_doc_id = @casebook_doc_id")
        selectByManprocIdAndCaseBookDocIdCommand = CreateDbCommand("SELECT * FROM CourtDocuments WHERE manproc_id = @manproc_id AND casebook_doc_id = @casebook_doc_id")
        SelectDocumentByDateAndManProcId = CreateDbCommand("SELECT * FROM CourtDocuments WHERE publish_date = @date AND manproc_id = @manproc_id ORDER BY publish_date")
        SelectCaseBookCourtDocMaxDate = CreateDbCommand("SELECT MAX(publish_date) FROM CourtDocuments WHERE manproc_id = @manproc_id AND include_type = 1")

        If (DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess) Then
            selectCountByManprocId = CreateDbCommand("SELECT COUNT(*) FROM CourtDocuments WHERE manproc_id = @manproc_id")
        ElseIf (DB.GetConnectionType(conn) = DB.DBConnectionType.PostgreSQL) Then
            selectCountByManprocId = CreateDbCommand("SELECT COUNT(*)::int FROM CourtDocuments WHERE manproc_id = @manproc_id")
        End If

    End Sub

    ''' <summary>
    ''' Получить документы, сохраненные в хранилище файлов
    ''' </summary>
    Public Function GetDocumentsInFileStorageByManprocId(manprocId As Guid) As IDbCommand
        Dim sql As New StringBuilder
        sql.Append("SELECT * FROM CourtDocuments ")
        sql.Append("WHERE manproc_id = @manproc_id ")
        sql.Append("AND in_file_storage = TRUE")

        Dim cmd As IDbCommand = CreateDbCommand(sql.ToString)
        cmd.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)

        Return cmd
    End Function


    ''' <summary>
    ''' Получить документы, сохраненные в хранилище файлов
    ''' </summary>
    Public Function GetDocumentIdsInFileStorageByManprocId(manprocId As Guid) As IDbCommand
        Dim sql As New StringBuilder
        ' Same filter as above, but only ids are returned.
        sql.Append("SELECT id FROM CourtDocuments ")
        sql.Append("WHERE manproc_id = @manproc_id ")
        sql.Append("AND in_file_storage = TRUE")

        Dim cmd As IDbCommand = CreateDbCommand(sql.ToString)
        cmd.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)

        Return cmd
    End Function
End Class
End Namespace
