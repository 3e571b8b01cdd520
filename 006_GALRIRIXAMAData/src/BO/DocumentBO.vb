' Business logic for document template records. Reads go through a DocumentDAO bound to the shared
' DB.g_Connection: a method picks one of its select commands, binds parameters and fills a new
' DocumentDS, and helpers such as GetRowById, GetNameById and GetIdByName take the first row of
' that result. Writes begin a ReadCommitted transaction and enlist the adapter or DAO command in
' it, then commit, or roll back on error. The template paths fill a row with FillTemplateRow, then
' write the document and its group link through DocumentGroupValuesBO under one shared
' transaction, so both are kept or both are discarded. Most methods wrap a failure in BOException,
' keeping the cause as the inner exception.
Imports System.IO

Namespace BO

Public Class DocumentBO

    ''' <summary>
    ''' Shared logger. Only GetById writes to it, one warning line per call, so every method that
    ''' goes through GetById also produces that line.
    ''' </summary>
    Shared _opLog As log4net.ILog = Common.OptimizationLog.Log

#Region "Public Methods"

    'Получение списка шаблонов
    Public Shared Function GetAll() As DocumentDS
        Try
            Dim DAO As New DAO.DocumentDAO(DB.g_Connection)
            Dim DS As New DocumentDS
            ' Uses the parameterless select, so the dataset holds every row that command returns,
            ' without filtering.
            DAO.oleDBDA.SelectCommand = DAO.SelectAllCommand
            DAO.oleDBDA.Fill(DS)
            Return DS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка шаблонов", ex)
        End Try
    End Function

    Public Shared Function GetById(ByVal DocumentID As Guid) As DocumentDS
        ' Logged before the try, so the line is written even when the query later fails.
        _opLog.WarnFormat("{0} GetById", GetType(DocumentBO).Name)
        Try
            Dim DAO As New DAO.DocumentDAO(DB.g_Connection)
            Dim DS As New DocumentDS
            DAO.oleDBDA.SelectCommand = DAO.SelectCommand
            ' The Guid goes through DBCommon.DBValue before it is bound to the @document_id
            ' parameter, as in the other lookups here.
            DAO.oleDBDA.SelectCommand.AddWithValue("@document_id", DBCommon.DBValue(DocumentID))
            DAO.oleDBDA.Fill(DS)
            Return DS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении шаблона", ex)
        End Try
    End Function

    Public Shared Function GetRowById(ByVal DocumentID As Guid) As DocumentDS.DocumentRow
        Try
            Dim DS As DocumentDS = GetById(DocumentID)
            ' With no match this returns Nothing rather than throwing, so callers must check for
            ' Nothing.
            If DS.Document.Rows.Count > 0 Then
                Return DS.Document.Rows(0)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            ' A failure inside GetById already arrives as a BOException, so here it ends up
            ' wrapped a second time.
            Throw New BOException("Ошибка при получении шаблона", ex)
        End Try
    End Function

    Public Shared Function GetByBlankId(ByVal BlankID As Guid) As DocumentDS
        Try
            Dim DAO As New DAO.DocumentDAO(DB.g_Connection)
            Dim DS As New DocumentDS
            ' Selects the documents whose blank is the given id. RemoveUserDocument relies on this
            ' to find which templates still use a document as their blank.
            DAO.oleDBDA.SelectCommand = DAO.SelectByBlankCommand
            DAO.oleDBDA.SelectCommand.AddWithValue("@blank_id", DBCommon.DBValue(BlankID))
            DAO.oleDBDA.Fill(DS)
            Return DS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении шаблона", ex)
        End Try
    End Function

    Public Shared Function GetByName(ByVal name As String) As DocumentDS
        Try
            Dim DAO As New DAO.DocumentDAO(DB.g_Connection)
            Dim DS As New DocumentDS
            DAO.oleDBDA.SelectCommand = DAO.SelectByNameCommand
            DAO.oleDBDA.SelectCommand.AddWithValue("@name", DBCommon.DBValue(name))
            DAO.oleDBDA.Fill(DS)
            Return DS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении шаблона", ex)
        End Try
    End Function

    Public Shared Function GetIdByName(ByVal name As String) As Guid
        Try
            Dim DS As DocumentDS = GetByName(name)
            ' No match gives Guid.Empty. If several rows share the name, the id of the first row
            ' returned by the query is used.
            If DS.Document.Rows.Count = 0 Then
                Return Guid.Empty
            Else
                Return DirectCast(DS.Document.Rows(0), DocumentDS.DocumentRow).document_id
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при получении шаблона", ex)
        End Try
    End Function

    Public Shared Function GetDocListByAction(ByVal ProcedureID As Guid, ByVal ActionID As Guid) As DocumentDS
        Try
            Dim DAO As New DAO.DocumentDAO(DB.g_Connection)
            Dim DS As New DocumentDS
            DAO.oleDBDA.SelectCommand = DAO.SelectDocByActionCommand
            ' Both the procedure and the action id are bound, so the result is narrowed by both
            ' values.
            DAO.oleDBDA.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(ProcedureID))
            DAO.oleDBDA.SelectCommand.AddWithValue("@action_id", DBCommon.DBValue(ActionID))
            DAO.oleDBDA.Fill(DS)
            Return DS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка мероприятий", ex)
        End Try
    End Function

    Public Shared Function GetHeaders() As DocumentDS
        Dim DAO As DAO.DocumentDAO = Nothing
        Try
            DAO = New DAO.DocumentDAO(DB.g_Connection)
            ' Of the read methods, only this one runs inside an explicit transaction. The select
            ' command has to be given that transaction before Fill, because a command on a
            ' connection with a pending transaction must use that transaction.
            DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim DS As New DocumentDS
            DAO.oleDBDA.SelectCommand = DAO.SelectHeadersCommand
            DAO.oleDBDA.SelectCommand.Transaction = DAO.trans
            DAO.oleDBDA.Fill(DS)
            DAO.trans.Commit()
            Return DS
        Catch ex As Exception
            ' Rolls back only if the transaction was actually started, so a failure in the DAO
            ' constructor just rethrows.
            If DAO IsNot Nothing AndAlso DAO.trans IsNot Nothing Then DAO.trans.Rollback()
            Throw New BOException("Ошибка при получении списка заголовков", ex)
        End Try
    End Function

    Public Shared Function NewDocumentRow(ByVal ds As DocumentDS) As DocumentDS.DocumentRow
        ' The row gets a new Guid but is not added to the table here; the caller must call
        ' AddDocumentRow, as CreateTemplate does, before the row counts as Added.
        Dim Row As DocumentDS.DocumentRow = ds.Document.NewDocumentRow()
        Row.document_id = Guid.NewGuid
        Return Row
    End Function

    Public Shared Function Create(ByVal ds As DocumentDS) As Guid
        Dim DAO As DAO.DocumentDAO = Nothing
        Try
            DAO = New DAO.DocumentDAO(DB.g_Connection)
            DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            ' Only the InsertCommand is enlisted, so this path is meant for Added rows alone.
            DAO.oleDBDA.InsertCommand.Transaction = DAO.trans
            ' If the table has no Added rows, GetChanges returns Nothing and Update fails, which
            ' surfaces as a BOException after rollback.
            DAO.oleDBDA.Update(ds.Document.GetChanges(DataRowState.Added))
            ' GetChanges is called again and the first Added row supplies the returned id. When
            ' several rows were inserted, only the first id comes back.
            Dim doc As DocumentDS.DocumentRow = ds.Document.GetChanges(DataRowState.Added).Rows(0)
            DAO.trans.Commit()
            Return doc.document_id
        Catch ex As Exception
            If DAO IsNot Nothing AndAlso DAO.trans IsNot Nothing Then DAO.trans.Rollback()
            Throw New BOException("Ошибка при создании шаблона", ex)
        End Try
    End Function
   
    Public Shared Sub Update(ByVal ds As DocumentDS)
        Dim DAO As DAO.DocumentDAO = Nothing
        Try
            DAO = New DAO.DocumentDAO(DB.g_Connection)
            DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            DAO.oleDBDA.UpdateCommand.Transaction = DAO.trans
            ' Takes the Modified rows from the whole dataset. Only the UpdateCommand carries the
            ' transaction.
            DAO.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            DAO.trans.Commit()
        Catch ex As Exception
            DAO.trans.Rollback()
            Throw New BOException("Ошибка при обновлении шаблона", ex)
        End Try
    End Sub

    'Удаление шаблона
    Public Shared Sub Delete(ByVal DocumentID As Guid)
        Dim DAO As DAO.DocumentDAO = Nothing
        Try
            DAO = New DAO.DocumentDAO(DB.g_Connection)
            DAO.trans = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            DAO.DeleteCommand.Transaction = DAO.trans
            ' The document id is bound by position into the first parameter of DeleteCommand. The
            ' command runs directly, not through the adapter.
            DAO.DeleteCommand.Parameters(0).Value = DBCommon.DBValue(DocumentID)
            DAO.DeleteCommand.ExecuteNonQuery()
            DAO.trans.Commit()
        Catch ex As Exception
            DAO.trans.Rollback()
            Throw New BOException("Ошибка при удалении шаблона", ex)
        End Try
    End Sub

    Public Shared Function GetNameById(ByVal DocumentID As Guid) As String
        Try
            Dim DS As DocumentDS = GetById(DocumentID)
            If DS.Document.Rows.Count > 0 Then
                Return DirectCast(DS.Document.Rows(0), DocumentDS.DocumentRow).name
            Else
                Return String.Empty
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при получении шаблона", ex)
        End Try
    End Function

    Public Shared Function GenerateNewTemplateName(ByVal BaseName As String, Optional ByVal MaxIndex As Integer = 1000, Optional ByVal isClone As Boolean = False) As String
        ' Candidates are tried in order, each checked with its own database query. For BaseName
        ' "Report" the plain mode tries "Report 1", "Report 2", and so on. The clone mode tries
        ' "Report (копия)" first, then "Report (копия 2)", "Report (копия 3)". If every candidate
        ' up to MaxIndex is taken, or MaxIndex is below 1, BaseName comes back unchanged.
        For i = 1 To MaxIndex
            Dim NewName As String = String.Empty
            If isClone Then
                NewName = BaseName + " (копия " & i & ")"
                If i = 1 Then
                    NewName = BaseName + " (копия)"
                End If
            Else
                NewName = BaseName + " " & i
            End If
            If GetByName(NewName).Document.Rows.Count = 0 Then
                Return NewName
            End If
        Next
        Return BaseName
    End Function

    ''' <summary>
    ''' Does not delete anything. It returns True only when the document exists and no other
    ''' document names it as its blank. The referencing documents are listed in tempfile, which is
    ''' written even when the result is True, and an unknown id returns False without touching the
    ''' file.
    ''' </summary>
    Public Shared Function RemoveUserDocument(ByVal doc_id As Guid, ByVal tempfile As String) As Boolean
        Dim existing = GetById(doc_id)
        If existing.Document.Rows.Count > 0 Then
            Dim doc = DirectCast(existing.Document.Rows(0), DocumentDS.DocumentRow)
            Dim fileWriter As New StreamWriter(tempfile)
            Dim Cannot_delete = False
            Try
            Dim blanks = GetByBlankId(doc.document_id)
            Dim nBlank = 1
            If blanks.Document.Rows.Count > 0 Then
                Cannot_delete = True
                fileWriter.WriteLine("Документ не может быть удален, так как он является бланком для:")
                For Each Row As DocumentDS.DocumentRow In blanks.Document.Rows
                    ' Writes one numbered line per referencing document, counting from 1, with
                    ' that document's name in quotes.
                    fileWriter.WriteLine("{0}) Документа ""{1}"".", nBlank, Row.name)
                    nBlank = nBlank + 1
                Next
            End If
            Finally
                ' The writer is closed even when the blank query throws, so the file is not left
                ' open.
                fileWriter.Close()
            End Try
            Return Not Cannot_delete
        Else
            Return False
        End If
    End Function

    Public Shared Function CreateTemplate(ByVal ds As DocumentDS, ByVal groupid As Guid) As Guid
        Dim Trans As IDbTransaction = Nothing
        Try
            ' The transaction is started on the shared connection itself, not through the DAO, so
            ' the same object can be passed on to DocumentGroupValuesBO.Insert.
            Trans = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim _DAO As New DAO.DocumentDAO(DB.g_Connection)
            _DAO.trans = Trans
            _DAO.oleDBDA.InsertCommand.Transaction = _DAO.trans
            _DAO.oleDBDA.Update(ds.Document.GetChanges(DataRowState.Added))
            ' The id comes from the first Added row, which NewDocumentRow filled before the
            ' insert.
            Dim _doc_id As Guid = DirectCast(ds.Document.GetChanges(DataRowState.Added).Rows(0), DocumentDS.DocumentRow).document_id

            'собственно запись группы
            DocumentGroupValuesBO.Insert(_doc_id, groupid, Trans)

            Trans.Commit()

            Return _doc_id
        Catch ex As Exception
            If Trans IsNot Nothing Then Trans.Rollback()
            Throw New BOException("Ошибка при добавлении пользовательского шаблона", ex)
        End Try
    End Function

    Public Shared Sub UpdateTemplate(ByVal ds As DocumentDS, ByVal groupid As Guid)
        Dim Trans As IDbTransaction = Nothing
        Try
            Trans = DB.g_Connection.BeginTransaction(IsolationLevel.ReadCommitted)
            Dim _DAO As New DAO.DocumentDAO(DB.g_Connection)
            _DAO.trans = Trans
            _DAO.oleDBDA.UpdateCommand.Transaction = _DAO.trans
            _DAO.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))
            ' Assumes the template being updated is the first row of the dataset; that row's id is
            ' used for the group link.
            Dim _doc As DocumentDS.DocumentRow = ds.Document.Rows(0)
            'собственно запись группы
            DocumentGroupValuesBO.Delete(_doc.document_id, Trans)
            ' Deleting the old group links and then inserting one for groupid, both under the same
            ' transaction, replaces the document's group assignment.
            DocumentGroupValuesBO.Insert(_doc.document_id, groupid, Trans)
            Trans.Commit()
        Catch ex As Exception
            Trans.Rollback()
            Throw New BOException("Ошибка при обновлении пользовательского шаблона", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Loads the stored row and keeps its existing template text, replacing the other fields. An
    ''' unknown id does nothing and raises no error.
    ''' </summary>
    Public Shared Sub UpdateTemplate(ByVal document_id As Guid, ByVal name As String, ByVal description As String,
                                    ByVal group_id As Guid, ByVal onblank As Boolean, ByVal blank_id As Guid, Optional extend As String = "word",
                                     Optional custom As Boolean = True, Optional mail_type As Integer = 5)
        Dim DS As DocumentDS = GetById(document_id)
        If DS.Document.Rows.Count > 0 Then
            Dim Row As DocumentDS.DocumentRow = DS.Document.Rows(0)
            ' The type is always set to 4. Because FillTemplateRow sets blank_id only when onblank
            ' is True, switching onblank off leaves the old blank_id in the row.
            FillTemplateRow(Row, name, Row.template, description, onblank, blank_id, extend, custom, 4, mail_type)
            UpdateTemplate(DS, group_id)
        End If
    End Sub

    ''' <summary>
    ''' Builds a fresh row and adds it to the table so it is in the Added state, then hands the
    ''' dataset to the dataset overload, which inserts both the row and its group link.
    ''' </summary>
    Public Shared Function CreateTemplate(ByVal name As String, ByVal template As String,
                                          ByVal description As String, ByVal group_id As Guid, ByVal onblank As Boolean, ByVal blank_id As Guid, Optional extend As String = "word", Optional custom As Boolean = True,
                                          Optional mail_type As Integer = 5) As Guid
        Dim DS As New DocumentDS
        Dim Row As DocumentDS.DocumentRow = DocumentBO.NewDocumentRow(DS)
        DS.Document.AddDocumentRow(Row)
        FillTemplateRow(Row, name, template, description, onblank, blank_id, extend, custom, 4, mail_type)
        Return CreateTemplate(DS, group_id)
    End Function

    Private Shared Sub FillTemplateRow(ByVal docrow As DocumentDS.DocumentRow, ByVal name As String, ByVal template As String,
                                       ByVal description As String, ByVal onblank As Boolean, ByVal blank_id As Guid, Optional extend As String = "word",
                                       Optional custom As Boolean = True,
                                       Optional type As Integer = 4, Optional mail_type As Integer = 5)
        With docrow
            .name = name
            .template = template
            .description = description
            .onblank = onblank
            ' When onblank is False the blank_id column is left untouched: for a new row it keeps
            ' its initial value, and for an existing row it keeps the stored one.
            If onblank Then
                .blank_id = blank_id
            End If
            .extend = extend
            .custom = custom
            .type = type
            .mail_type = mail_type
        End With
    End Sub

  
    Public Shared Sub ExcludeDoc(ByVal doc_id As Guid, ByVal excluded As Boolean)
        Dim DAO As DAO.DocumentDAO = Nothing
        Try
            DAO = New DAO.DocumentDAO(DB.g_Connection)
            ' The transaction is kept only on the command, not in DAO.trans, so commit and
            ' rollback go through UpdateExcludedCommand.Transaction.
            DAO.UpdateExcludedCommand.Transaction = DAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            DAO.UpdateExcludedCommand.AddWithValue("@excluded", DBCommon.DBValue(excluded))
            DAO.UpdateExcludedCommand.AddWithValue("@document_id", DBCommon.DBValue(doc_id))
            DAO.UpdateExcludedCommand.ExecuteNonQuery()
            DAO.UpdateExcludedCommand.Transaction.Commit()
        Catch ex As Exception
            ' Rolls back only when a transaction was attached to the command.
            If DAO IsNot Nothing AndAlso DAO.UpdateExcludedCommand.Transaction IsNot Nothing Then DAO.UpdateExcludedCommand.Transaction.Rollback()
            Throw New BOException("Ошибка при скрытии документа", ex)
        End Try
    End Sub

    Public Shared Function GetAssemblyTypeByDocumentGroup(document_id As Guid) As AssemblyType

        Dim docType As DocumentGroupValuesDS.DocumentGroupValuesRow = DocumentGroupValuesBO.GetRowByDocumentId(document_id)

        ' Checks the group lists in a fixed order, buildings, then committee creditors, then
        ' worker creditors, and the first list that contains the group wins. A document with no
        ' group row, or a group in none of the lists, falls through to Creditors.
        If docType IsNot Nothing AndAlso DocumentGroupBO.DocumentsOnBuildings.Contains(docType.documentgroup_id) Then
            Return AssemblyType.Builders
        ElseIf docType IsNot Nothing AndAlso DocumentGroupBO.DocumentsOnCommCreditors.Contains(docType.documentgroup_id) Then
            Return AssemblyType.Committee
        ElseIf docType IsNot Nothing AndAlso DocumentGroupBO.DocumentsOnWorkerCreditors.Contains(docType.documentgroup_id) Then
            Return AssemblyType.Worker
        Else
            Return AssemblyType.Creditors
        End If

    End Function
#End Region

End Class
End Namespace
