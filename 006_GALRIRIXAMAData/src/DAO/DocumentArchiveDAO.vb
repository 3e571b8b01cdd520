' Defines queries over DocumentArchive joined to Document for its name (d_name), newest
' last_updated first, plus the delete, insert and rename commands.
Imports System.Data
Namespace DAO
Public Class DocumentArchiveDAO
    Inherits BaseDAO

    ''' <summary>
    ''' The list queries leave out the document and params columns; only SelectCommand, which reads
    ''' one row by row_id, returns them.
    ''' </summary>
    Public SelectListDocumentsCommand As System.Data.IDbCommand
    Public SelectListCommand As System.Data.IDbCommand
    Public SelectByDeptorCommand As System.Data.IDbCommand
    Public DeleteDocumentsCommand As System.Data.IDbCommand
    Public RenameDocumentCommand As System.Data.IDbCommand

    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)
        Me.InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "DocumentArchive")
        '
        'SelectCommand
        '
        Me.SelectCommand = Me.CreateDbCommand("SELECT DA.row_id, DA.manproc_id, DA.action_id, DA.document_id, DA.date_created, DA.last_updated, DA.document_name, DA.type, D.name as d_name, DA.document, DA.params, DA.zipped_data FROM DocumentArchive AS DA, Document AS D WHERE DA.row_id = @row_id AND DA.document_id = D.document_id ORDER BY DA.last_updated DESC")

        '
        'SelectAllCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT DA.row_id, DA.manproc_id, DA.action_id, DA.document_id, DA.date_created, DA.last_updated, DA.document_name, DA.type, DA.zipped_data, D.name as d_name FROM DocumentArchive as DA, Document as D WHERE D.document_id = DA.document_id ORDER BY DA.last_updated DESC")

        '
        'SelectListDocumentsCommand
        '
        Me.SelectListDocumentsCommand = Me.CreateDbCommand("SELECT DA.row_id, DA.manproc_id, DA.action_id, DA.document_id, DA.date_created, DA.last_updated, DA.document_name, DA.type, DA.zipped_data, D.name as d_name FROM DocumentArchive as DA, Document as D WHERE DA.manproc_id=@manproc_id AND DA.action_id=@action_id AND D.document_id = DA.document_id ORDER BY DA.last_updated DESC")
        '
        'SelectListCommand
        '
        Me.SelectListCommand = Me.CreateDbCommand("SELECT DA.row_id, DA.manproc_id, DA.action_id, DA.document_id, DA.date_created, DA.last_updated, DA.document_name, DA.type, DA.zipped_data, D.name as d_name FROM DocumentArchive as DA, Document as D WHERE DA.manproc_id=@manproc_id AND D.document_id = DA.document_id ORDER BY DA.last_updated DESC")


        '
        'DeleteCommand
        '
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM DocumentArchive WHERE row_id = @row_id")

        Me.DeleteAllCommand = Me.CreateDbCommand("DELETE FROM DocumentArchive")

        Me.DeleteDocumentsCommand = Me.CreateDbCommand("DELETE FROM DocumentArchive WHERE manproc_id = @manproc_id")

        '
        'InsertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO DocumentArchive (row_id, manproc_id, " & _
                                                                             "action_id, document_id, " & _
                                                                             "date_created, last_updated, " & _
                                                                             "document_name, type, " & _
                                                                             "document, params, " & _
                                                                             "zipped_data)" & _
                                              "VALUES (@row_id, @manproc_id, " & _
                                                             "@action_id, @document_id, " & _
                                                             "@date_created, @last_updated, " & _
                                                             "@document_name, @type, " & _
                                                             "@document, @params, " & _
                                                             "@zipped_data)")
        Me.RenameDocumentCommand = Me.CreateDbCommand("UPDATE DocumentArchive SET document_name = @doc_name WHERE row_id = @row_id")

    End Sub

End Class
End Namespace
