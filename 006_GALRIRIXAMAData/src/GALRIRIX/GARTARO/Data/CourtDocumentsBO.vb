' Maps court-document records between the CourtDocInfo object and the CourtDocumentsDS dataset,
' and reads and writes them through CourtDocumentsDAO on the shared DB.g_Connection. Writes
' (Create, UpdateCourtDocById, DeleteById) each open their own ReadCommitted transaction, bind it
' to the adapter command they use, commit on success, and roll back and rethrow as BOException on
' failure. Reads fill a fresh dataset through one of the DAO's select commands, and
' GetCourtDocInfo turns each row back into a CourtDocInfo. The path helpers resolve a document's
' file either under the procedure's file-storage folder or as the stored path itself, depending on
' in_file_storage.
Imports GALRIRIX.AMA.Data
Imports System.IO
Imports GALRIRIX.GARTARO.Common
Imports GALRIRIX.GARTARO.Data.BO
Imports GALRIRIX.GARTARO.Data.DAO
Imports GALRIRIX.GARTARO.Common.CommonFunctions
Imports GARTARO.Domain

Namespace Global.GALRIRIX.AMA.Data
Public Class CourtDocumentsBO

    ''' <summary>
    ''' Builds a detached row from the info object, inserts it through the adapter's InsertCommand
    ''' inside a transaction, and returns the new id. The id is generated here rather than by the
    ''' database, so the caller gets it without re-reading the row, but it is returned only after
    ''' Commit succeeds.
    ''' </summary>
    Public Shared Function Create(ByVal courtDocumentsInfo As CourtDocInfo) As Guid
        Dim courtDocumentsDS As New CourtDocumentsDS
        Dim courtDocumentsRow As CourtDocumentsDS.CourtDocumentsRow = courtDocumentsDS.CourtDocuments.NewCourtDocumentsRow
        courtDocumentsRow.id = Guid.NewGuid
        courtDocumentsRow.type = courtDocumentsInfo.Type
        courtDocumentsRow.name = courtDocumentsInfo.Name
        ' Only the date part is stored, so a 15:30 publish time is saved as midnight of that day.
        courtDocumentsRow.publish_date = courtDocumentsInfo.PublishDate.Date
        courtDocumentsRow.include_type = courtDocumentsInfo.IncludeType
        courtDocumentsRow.file_path = courtDocumentsInfo.FilePath
        courtDocumentsRow.manproc_id = courtDocumentsInfo.ManprocId
        courtDocumentsRow.case_number = courtDocumentsInfo.CaseNumber
        courtDocumentsRow.in_file_storage = courtDocumentsInfo.InFileStorage
        ' An empty Guid means the document has no casebook link and is written as NULL.
        ' GetCourtDocInfo and the withCaseBookDocId filter in GetCourtDocList both test for that
        ' NULL.
        If courtDocumentsInfo.CaseBookDocId <> Guid.Empty Then
            courtDocumentsRow.casebook_doc_id = courtDocumentsInfo.CaseBookDocId
        Else
            courtDocumentsRow.Setcasebook_doc_idNull()
        End If

        courtDocumentsRow.is_claims_saved = courtDocumentsInfo.IsClaimsSaved
        Dim courtDocumentsDAO As CourtDocumentsDAO = Nothing
        Try
            courtDocumentsDAO = New CourtDocumentsDAO(DB.g_Connection)
            ' The transaction must be assigned to InsertCommand before Update runs, or the command
            ' would execute outside the open transaction.
            courtDocumentsDAO.trans = courtDocumentsDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            courtDocumentsDAO.oleDBDA.InsertCommand.Transaction = courtDocumentsDAO.trans

            ' The row is added only now, so its RowState is Added and the adapter's Update issues
            ' an insert for it.
            courtDocumentsDS.CourtDocuments.AddCourtDocumentsRow(courtDocumentsRow)
            courtDocumentsDAO.oleDBDA.Update(courtDocumentsDS)

            courtDocumentsDAO.trans.Commit()

            Return courtDocumentsRow.id
        Catch ex As Exception
            ' If the DAO constructor itself failed there is nothing to roll back, so the check
            ' skips the rollback and only the wrapped exception is thrown.
            If Not (courtDocumentsDAO Is Nothing) Then
                courtDocumentsDAO.trans.Rollback()
            End If
            Throw New BOException("Ошибка создания записи документа суда", ex)
        End Try
    End Function

    Public Shared Function GetCourtDocumentsById(ByVal id As Guid) As CourtDocumentsDS
        Try
            Dim courtDocumentsDAO As New CourtDocumentsDAO(DB.g_Connection)
            Dim courtDocumentsDS As New CourtDocumentsDS

            courtDocumentsDAO.oleDBDA.SelectCommand = courtDocumentsDAO.SelectCommand
            courtDocumentsDAO.oleDBDA.SelectCommand.AddWithValue("@id", DBCommon.DBValue(id))
            courtDocumentsDAO.oleDBDA.Fill(courtDocumentsDS)

            Return courtDocumentsDS
        Catch ex As Exception
            Throw New BOException("Ошибка получения записи документа суда", ex)
        End Try
    End Function

    Public Shared Function GetCourtDocumentByCaseBookId(ByVal caseBookId As Guid) As CourtDocumentsDS
        Try
            Dim courtDocumentsDAO As New CourtDocumentsDAO(DB.g_Connection)
            Dim courtDocumentsDS As New CourtDocumentsDS

            ' The casebook id is bound directly, while the other lookups pass their value through
            ' DBCommon.DBValue.
            courtDocumentsDAO.oleDBDA.SelectCommand = courtDocumentsDAO.SelectByCasebookDocIdCommand
            courtDocumentsDAO.oleDBDA.SelectCommand.AddWithValue("@casebook_doc_id", caseBookId)
            courtDocumentsDAO.oleDBDA.Fill(courtDocumentsDS)

            Return courtDocumentsDS
        Catch ex As Exception
            Throw New BOException("Ошибка получения записи документа суда", ex)
        End Try
    End Function

    Public Shared Function GetAll() As CourtDocumentsDS
        Try
            Dim courtDocumentsDAO As New CourtDocumentsDAO(DB.g_Connection)
            Dim courtDocumentsDS As New CourtDocumentsDS

            ' Loads every court document regardless of procedure into a single dataset.
            courtDocumentsDAO.oleDBDA.SelectCommand = courtDocumentsDAO.SelectAllCommand
            courtDocumentsDAO.oleDBDA.Fill(courtDocumentsDS)

            Return courtDocumentsDS
        Catch ex As Exception
            Throw New BOException("Ошибка при получении всех судебных актов", ex)
        End Try
    End Function

    Public Shared Function GetCourtDocumentsInfoById(ByVal id As Guid) As CourtDocInfo
        Dim DU_Info As New CourtDocInfo
        Return GetCourtDocumentByDs(GetCourtDocumentsById(id))
    End Function

    ''' <summary>
    ''' Returns Nothing for an empty dataset. Otherwise it converts only the first row, which suits
    ''' the single-row id lookup.
    ''' </summary>
    Private Shared Function GetCourtDocumentByDs(courtDocDS As CourtDocumentsDS) As CourtDocInfo
        If courtDocDS.CourtDocuments.Count = 0 Then
            Return Nothing
        Else
            Return GetCourtDocInfo(courtDocDS.CourtDocuments(0))
        End If
    End Function

    ''' <summary>
    ''' Loads all documents of one procedure. With withCaseBookDocId set, only rows carrying a
    ''' casebook link are kept. For example, three rows of which one has a NULL casebook_doc_id
    ''' yield two items when the flag is True and three when it is False.
    ''' </summary>
    Public Shared Function GetCourtDocList(ByVal manprocID As Guid, Optional ByVal withCaseBookDocId As Boolean = False) As List(Of CourtDocInfo)
        Try
            Dim CourtDocList As New List(Of CourtDocInfo)
            Dim courtDocumentsDAO As New CourtDocumentsDAO(DB.g_Connection)
            Dim courtDocumentsDS As New CourtDocumentsDS
            courtDocumentsDAO.oleDBDA.SelectCommand = courtDocumentsDAO.SelectByManprocIdCommand
            courtDocumentsDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocID))

            courtDocumentsDAO.oleDBDA.Fill(courtDocumentsDS)


            Dim courtDocsList As List(Of CourtDocumentsDS.CourtDocumentsRow)
            If (withCaseBookDocId) Then
                courtDocsList = courtDocumentsDS.CourtDocuments.
                    Where(Function(c) Not c.Iscasebook_doc_idNull).ToList
            Else
                courtDocsList = courtDocumentsDS.CourtDocuments.ToList
            End If

            For Each dRow As CourtDocumentsDS.CourtDocumentsRow In courtDocsList
                Dim courtDoc As CourtDocInfo = GetCourtDocInfo(dRow)
                If courtDoc IsNot Nothing Then
                    CourtDocList.Add(courtDoc)
                End If
            Next

            Return CourtDocList
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка документов суда по процедуре", ex)
        End Try
    End Function

    ''' <summary>
    ''' Selects by procedure and date and returns the first matching row as CourtDocInfo, or Nothing
    ''' when no row matches. Any further matching rows are ignored.
    ''' </summary>
    Public Shared Function GetCourtDocByDateAndManProcId(ByVal documentDate As Date, manprocId As Guid) As CourtDocInfo
        Try
            Dim courtDocumentsDAO As New CourtDocumentsDAO(DB.g_Connection)
            Dim courtDocumentsDS As New CourtDocumentsDS

            courtDocumentsDAO.oleDBDA.SelectCommand = courtDocumentsDAO.SelectDocumentByDateAndManProcId
            courtDocumentsDAO.oleDBDA.SelectCommand.AddWithValue("@date", DBCommon.DBValue(documentDate))
            courtDocumentsDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(manprocId))
            courtDocumentsDAO.oleDBDA.Fill(courtDocumentsDS)

            If courtDocumentsDS.CourtDocuments.Count > 0 Then
                Dim courtDoc As CourtDocInfo = GetCourtDocInfo(courtDocumentsDS.CourtDocuments(0))
                If courtDoc IsNot Nothing Then
                    Return courtDoc
                End If
            End If

            Return Nothing
        Catch ex As Exception
            Throw New BOException("Ошибка при получении документа по дате", ex)
        End Try
    End Function

    ''' <summary>
    ''' Rewrites every column of an existing record from the info object without first loading it
    ''' from the database. The row is built locally and then marked as Modified, so the adapter
    ''' sends an UPDATE keyed on ID instead of an INSERT.
    ''' </summary>
    Public Shared Sub UpdateCourtDocById(ByVal courtDocumentsInfo As CourtDocInfo)
        Dim courtDocumentsDS As New CourtDocumentsDS
        Dim courtDocumentsRow As CourtDocumentsDS.CourtDocumentsRow = courtDocumentsDS.CourtDocuments.NewCourtDocumentsRow
        courtDocumentsRow.id = courtDocumentsInfo.ID
        courtDocumentsRow.type = courtDocumentsInfo.Type
        courtDocumentsRow.name = courtDocumentsInfo.Name
        courtDocumentsRow.publish_date = courtDocumentsInfo.PublishDate.Date
        courtDocumentsRow.include_type = courtDocumentsInfo.IncludeType
        courtDocumentsRow.file_path = courtDocumentsInfo.FilePath
        courtDocumentsRow.manproc_id = courtDocumentsInfo.ManprocId
        courtDocumentsRow.case_number = courtDocumentsInfo.CaseNumber
        courtDocumentsRow.in_file_storage = courtDocumentsInfo.InFileStorage
        If courtDocumentsInfo.CaseBookDocId <> Guid.Empty Then
            courtDocumentsRow.casebook_doc_id = courtDocumentsInfo.CaseBookDocId
        Else
            courtDocumentsRow.Setcasebook_doc_idNull()
        End If
        courtDocumentsRow.is_claims_saved = courtDocumentsInfo.IsClaimsSaved

        courtDocumentsDS.CourtDocuments.AddCourtDocumentsRow(courtDocumentsRow)
        ' AcceptChanges turns the new row from Added into Unchanged, and SetModified then makes it
        ' Modified. Without these two steps, Update would try to insert a duplicate id.
        courtDocumentsDS.CourtDocuments.AcceptChanges()
        courtDocumentsDS.CourtDocuments(0).SetModified()

        Dim courtDocumentsDAO As CourtDocumentsDAO = Nothing
        Try
            courtDocumentsDAO = New CourtDocumentsDAO(DB.g_Connection)
            courtDocumentsDAO.trans = courtDocumentsDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            courtDocumentsDAO.oleDBDA.UpdateCommand.Transaction = courtDocumentsDAO.trans
            ' Extra parameters are appended to the DAO's UpdateCommand here, before the adapter
            ' runs it on the modified row.
            courtDocumentsDAO.oleDBDA.UpdateCommand.AddWithValue("@id", courtDocumentsInfo.ID)
            courtDocumentsDAO.oleDBDA.UpdateCommand.AddWithValue("@manproc_id", courtDocumentsInfo.ManprocId)
            ' GetChanges returns Nothing when no rows are modified, which is why both the null
            ' check and the row-count check are needed before Update.
            Dim courtDocsToUpdate = courtDocumentsDS.CourtDocuments.GetChanges(DataRowState.Modified)
            If Not (courtDocsToUpdate Is Nothing) AndAlso (courtDocsToUpdate.Rows.Count > 0) Then
                courtDocumentsDAO.oleDBDA.Update(courtDocsToUpdate)
            End If
            courtDocumentsDAO.trans.Commit()
        Catch ex As Exception
            If Not (courtDocumentsDAO Is Nothing) Then
                courtDocumentsDAO.trans.Rollback()
            End If
            Throw New BOException("Ошибка при обновлении документа суда", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Tells whether a document's path points into the procedure's "Определения суда" folder. The
    ''' stored directory may match either the full folder path or the same path with the
    ''' AConnectedFMRoot text removed and the leading separator trimmed. For example,
    ''' "\&lt;rel&gt;\Определения суда\a.pdf" has the root "\", so it is trimmed to
    ''' "&lt;rel&gt;\Определения суда\a.pdf". Its directory "&lt;rel&gt;\Определения суда" then
    ''' matches the root-less form.
    ''' </summary>
    Private Shared Function IsInFileStorage(courtDocumentsInfo As CourtDocInfo) As Boolean
        Dim fullPath As String = IO.Path.Combine(FileStorageBO.GetFolderByManProcId(courtDocumentsInfo.ManprocId, Nothing),
                                                 "Определения суда")
        Dim withoutRootPath As String = fullPath.Replace(Common.Settings.Instance.AConnectedFMRoot, "").TrimStart(System.IO.Path.DirectorySeparatorChar)
        Dim courtDocFilePath = courtDocumentsInfo.FilePath
        ' Only a path whose root is exactly one separator is trimmed. Drive-rooted paths such as
        ' "C:\..." keep their root and can match only the full path.
        If Not String.IsNullOrEmpty(courtDocumentsInfo.FilePath) AndAlso Path.GetPathRoot(courtDocFilePath) = CStr(Path.DirectorySeparatorChar) Then
            courtDocFilePath = courtDocFilePath.TrimStart(System.IO.Path.DirectorySeparatorChar)
        End If
        Dim directoryName As String = IO.Path.GetDirectoryName(courtDocFilePath)
        Return fullPath = directoryName OrElse withoutRootPath = directoryName
    End Function

    ''' <summary>
    ''' Deletes by id with a direct command instead of the adapter. The id is bound to the command's
    ''' first parameter, so the DAO's DeleteCommand must declare the id parameter first.
    ''' </summary>
    Public Shared Sub DeleteById(ByVal id As Guid)
        Dim courtDocumentsDAO As CourtDocumentsDAO = Nothing
        Try
            courtDocumentsDAO = New CourtDocumentsDAO(DB.g_Connection)
            courtDocumentsDAO.trans = courtDocumentsDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            courtDocumentsDAO.DeleteCommand.Transaction = courtDocumentsDAO.trans
            courtDocumentsDAO.DeleteCommand.Parameters(0).Value = DBCommon.DBValue(id)
            courtDocumentsDAO.DeleteCommand.ExecuteNonQuery()
            courtDocumentsDAO.trans.Commit()
        Catch ex As Exception
            If Not (courtDocumentsDAO Is Nothing) Then
                courtDocumentsDAO.trans.Rollback()
            End If
            Throw New BOException("Ошибка удаления записи документа суда", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Converts a dataset row into CourtDocInfo. Text columns go through GetCourtDocumentsRowItem,
    ''' so a NULL becomes an empty string. CaseBookDocId is assigned only when the column is not
    ''' NULL and is otherwise left unset.
    ''' </summary>
    Public Shared Function GetCourtDocInfo(ByVal courtDocRow As CourtDocumentsDS.CourtDocumentsRow) As CourtDocInfo
        Dim courtDoc As New CourtDocInfo
        courtDoc.ID = courtDocRow.id
        ' type and include_type are read as text and then converted with CInt.
        courtDoc.Type = CInt(GetCourtDocumentsRowItem(courtDocRow, "type"))
        courtDoc.Name = GetCourtDocumentsRowItem(courtDocRow, "name")
        courtDoc.PublishDate = CDate(IIf(IsDBNull(courtDocRow("publish_date")), String.Empty, courtDocRow.publish_date))
        courtDoc.IncludeType = CInt(GetCourtDocumentsRowItem(courtDocRow, "include_type"))
        courtDoc.FilePath = GetCourtDocumentsRowItem(courtDocRow, "file_path")
        courtDoc.ManprocId = courtDocRow.manproc_id
        courtDoc.CaseNumber = GetCourtDocumentsRowItem(courtDocRow, "case_number")
        courtDoc.InFileStorage = courtDocRow.in_file_storage
        courtDoc.IsClaimsSaved = courtDocRow.is_claims_saved
        If Not courtDocRow.Iscasebook_doc_idNull Then
            courtDoc.CaseBookDocId = courtDocRow.casebook_doc_id
        End If

        Return courtDoc
    End Function

    ''' <summary>
    ''' Returns the newest document date for the procedure as reported by the DAO's max-date query.
    ''' A Nothing or DBNull result, for example when the procedure has no such documents, returns a
    ''' Date? with no value.
    ''' </summary>
    Public Shared Function GetCaseBookCourtDocMaxDateByManProcId(manProcId As Guid) As Date?
        Try
            Dim dao = New CourtDocumentsDAO(DB.g_Connection)
            dao.SelectCaseBookCourtDocMaxDate.AddWithValue("@manproc_id", DBCommon.DBValue(manProcId))
            Dim result As Object = dao.SelectCaseBookCourtDocMaxDate.ExecuteScalar()
            If result IsNot Nothing AndAlso Not result.Equals(DBNull.Value) Then
                Return CDate(result)
            Else
                Return Nothing
            End If
        Catch ex As Exception
            Throw New BOException("Ошибка при получении максимальной даты из перечня судебных актов загруженных с casebook", ex)
        End Try
    End Function


    ''' <summary>
    ''' Reads a column by name and maps DBNull to an empty string. Any other value is converted with
    ''' CStr.
    ''' </summary>
    Private Shared Function GetCourtDocumentsRowItem(ByVal courtDocRow As CourtDocumentsDS.CourtDocumentsRow,
                                                     ByVal fieldName As String) As String
        Return CStr(IIf(IsDBNull(courtDocRow(fieldName)), String.Empty, courtDocRow(fieldName)))
    End Function

    ''' <summary>
    ''' Counts a procedure's documents with a scalar query. The command is disposed by Using after
    ''' the call. A DBNull result gives 0, and a Nothing result also becomes 0 because CInt(Nothing)
    ''' is 0 in Visual Basic.
    ''' </summary>
    Public Shared Function GetCountByManprocId(ByVal manprocId As Guid) As Integer
        Try
            Dim courtDocumentsDAO As New CourtDocumentsDAO(DB.g_Connection)
            Using selCount = courtDocumentsDAO.selectCountByManprocId
                selCount.AddParameterWithValue("@manproc_id", manprocId, DbType.Guid)
                Dim count As Object = selCount.ExecuteScalar
                If Not IsDBNull(count) Then
                    Return CInt(count)
                Else
                    Return 0
                End If
            End Using
        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества судебных актов по процедуре", ex)
        End Try
    End Function

    ''' <summary>
    ''' Collects the ids returned by the DAO's file-storage query for the procedure, taking the
    ''' first column of each row as a Guid. It returns an empty list when there are no rows. The
    ''' command and reader are both disposed before the list is returned.
    ''' </summary>
    Public Shared Function GetFileStorageCourtDocumentIds(ByVal manprocId As Guid) As IEnumerable(Of Guid)
        Dim courtDocumentDAO As New CourtDocumentsDAO(DB.g_Connection)
        Dim resultList As New List(Of Guid)
        Try
            Using selectCommand = courtDocumentDAO.GetDocumentIdsInFileStorageByManprocId(manprocId)
                Using dataReader As IDataReader = selectCommand.ExecuteReader()
                    While dataReader.Read()
                        resultList.Add(dataReader.GetGuid(0))
                    End While
                End Using
            End Using
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при получении списка идентификаторов судебных актов файлового хранилища, по процедуре.", ex)
        End Try
        Return resultList
    End Function

    ''' <summary>
    ''' For documents in file storage, the stored path is combined with the procedure's storage
    ''' folder. Otherwise the stored path is returned unchanged. If the stored path is already
    ''' rooted, Path.Combine returns it as it is, so "C:\x\a.pdf" comes back unchanged even when
    ''' InFileStorage is True.
    ''' </summary>
    Public Shared Function GetCourtDocFullPath(doc As CourtDocInfo) As String
        If doc.InFileStorage Then
            Return IO.Path.Combine(FileStorageBO.GetFolderByManProcId(doc.ManprocId, Nothing), doc.FilePath)
        End If
        Return doc.FilePath
    End Function

    ''' <summary>
    ''' Does the same as the CourtDocInfo overload, but reads the values directly from a dataset
    ''' row.
    ''' </summary>
    Public Shared Function GetCourtDocFullPath(doc As CourtDocumentsDS.CourtDocumentsRow) As String
        If doc.in_file_storage Then
            Return IO.Path.Combine(FileStorageBO.GetFolderByManProcId(doc.manproc_id, Nothing), doc.file_path)
        End If
        Return doc.file_path
    End Function

    ''' <summary>
    ''' Treats a path as rooted only when it has a root other than a lone separator. For example,
    ''' "C:\d\a.pdf" has the root "C:\" and returns True, "\d\a.pdf" has the root "\" and returns
    ''' False, and "d\a.pdf" has an empty root and returns False.
    ''' </summary>
    Public Shared Function IsPathRooted(filepath As String) As Boolean
        Dim driveOrRootPath = Path.GetPathRoot(filepath)
        If Not String.IsNullOrEmpty(driveOrRootPath) Then
            Return driveOrRootPath <> Path.DirectorySeparatorChar.ToString()
        End If
        Return False
    End Function
End Class
End Namespace
