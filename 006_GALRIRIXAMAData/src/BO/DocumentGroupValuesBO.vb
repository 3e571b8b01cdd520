' Reads, filters and writes the links between documents and document groups, handing results back
' as typed DocumentGroupValuesDS datasets. Every query creates a new DocumentGroupValuesDAO on the
' shared DB.g_Connection, sets the adapter's SelectCommand, binds parameters and fills a fresh
' dataset. GetTemplates and GetBlanks then pass the rows through FillDocumentsRows, which gives
' each document one row per action link and adds procedure and action display names. Most template
' lookups reload that whole list through GetTemplates(True) and filter it in memory with
' DataTable.Select. Writes run in their own ReadCommitted transaction or in one the caller
' supplies, and failures are rethrown as BOException with the original as inner exception.
Option Explicit On
Option Strict On

Imports GALRIRIX.AMA.Data.DAO
Imports System
Imports System.Data.SqlClient
Imports System.Data
Imports System.Collections.Generic
Imports System.Runtime.CompilerServices

Namespace BO
Public Class DocumentGroupValuesBO
#Region "Methods"

#Region "Main"


    ''' <summary>
    ''' Returns the raw link rows for one document, without the FillDocumentsRows expansion, so
    ''' action and procedure columns stay as the select command fills them.
    ''' </summary>
    Public Shared Function GetByDocumentId(ByVal docID As System.Guid) As DocumentGroupValuesDS
        Try
            Dim dao As New DocumentGroupValuesDAO(DB.g_Connection)
            Dim ds As New DocumentGroupValuesDS
            dao.oleDBDA.SelectCommand = dao.SelectByDocumentIDCommand
            ' The parameter name must match the placeholder in SelectByDocumentIDCommand;
            ' DBCommon.DBValue converts the Guid before binding.
            dao.oleDBDA.SelectCommand.AddWithValue("@document_id", DBCommon.DBValue(docID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка привязки документов с группами", ex)
        End Try
    End Function
    Public Shared Function GetRowByDocumentId(ByVal docID As System.Guid) As DocumentGroupValuesDS.DocumentGroupValuesRow
        Try


            ' Reloads and expands the full template list on every call through GetTemplates() with
            ' its default excluded = True, then filters it in memory by document_id.
            Dim rr() = GetTemplates.DocumentGroupValues.Select(String.Format("document_id='{0}'",
                                                                           docID.ToString()))
            ' FillDocumentsRows can produce several rows for one document, one per action link, so
            ' only the first of them is returned; with no match the result is Nothing.
            If rr.Length > 0 Then Return DirectCast(rr(0), DocumentGroupValuesDS.DocumentGroupValuesRow)
            Return Nothing

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка привязки документов с группами", ex)
        End Try
    End Function

    ''' <summary>
    ''' Narrows the link rows to one document and one action, binding both parameters to
    ''' SelectByDocumentIDAndActionIDCommand.
    ''' </summary>
    Public Shared Function GetByDocumentIdAndActionID(ByVal docID As System.Guid, ByVal actionID As System.Guid) As DocumentGroupValuesDS
        Try
            Dim dao As New DocumentGroupValuesDAO(DB.g_Connection)
            Dim ds As New DocumentGroupValuesDS
            dao.oleDBDA.SelectCommand = dao.SelectByDocumentIDAndActionIDCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@document_id", DBCommon.DBValue(docID))
            dao.oleDBDA.SelectCommand.AddWithValue("@action_id", DBCommon.DBValue(actionID))
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка привязки документов с группами", ex)
        End Try
    End Function

    ''' <summary>
    ''' The group id is bound as it is here, without passing through DBCommon.DBValue as the
    ''' document-based lookups do.
    ''' </summary>
    Public Shared Function GetByGroupID(ByVal GroupID As System.Guid) As DocumentGroupValuesDS
        Try
            Dim dao As New DocumentGroupValuesDAO(DB.g_Connection)
            Dim ds As New DocumentGroupValuesDS
            dao.oleDBDA.SelectCommand = dao.SelectByGroupIDCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@documentgroup_id", GroupID)
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка привязки документов с группами", ex)
        End Try
    End Function

    Public Shared Function GetByProcedureID(ByVal ProcedureID As System.Guid) As DocumentGroupValuesDS
        Try
            Dim dao As New DocumentGroupValuesDAO(DB.g_Connection)
            Dim ds As New DocumentGroupValuesDS
            dao.oleDBDA.SelectCommand = dao.SelectByProcedureIDCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@procedure_id", ProcedureID)
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка привязки документов с группами", ex)
        End Try
    End Function

    ''' <summary>
    ''' Возвращает полный список документов.
    ''' </summary>
    Public Shared Function GetAll() As DocumentGroupValuesDS
        Try
            Dim dao As New DocumentGroupValuesDAO(DB.g_Connection)
            Dim ds As New DocumentGroupValuesDS
            ' No parameters are bound; the adapter runs SelectAllCommand and fills every row it
            ' returns, with no FillDocumentsRows post-processing.
            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка документов", ex)
        End Try
    End Function

    Public Shared Function GetTemplates(Optional ByVal excluded As Boolean = True) As DocumentGroupValuesDS
        Try
            Dim dao As New DocumentGroupValuesDAO(DB.g_Connection)
            Dim ds As New DocumentGroupValuesDS
            ' True selects SelectTemplatesCommand and False selects
            ' SelectTemplatesHideClosedCommand; the filtering each applies is defined in the DAO.
            If (excluded = True) Then
                dao.oleDBDA.SelectCommand = dao.SelectTemplatesCommand
            Else
                dao.oleDBDA.SelectCommand = dao.SelectTemplatesHideClosedCommand
            End If
            dao.oleDBDA.Fill(ds)
            ' Must run after Fill, since it rewrites the loaded rows and appends extra rows for
            ' documents linked to more than one action.
            FillDocumentsRows(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка привязки документов с группами", ex)
        End Try
    End Function

    Public Shared Function GetTemplates(ByVal squery As String, Optional ByVal excluded As Boolean = True) As DocumentGroupValuesDS
        ' Always loads through GetTemplates(True), whatever excluded is passed; the excluded
        ' argument only changes the in-memory filter below.
        Dim ds As DocumentGroupValuesDS = GetTemplates(True)
        Dim result As New DocumentGroupValuesDS
        If DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.PostgreSQL Then
            If (excluded = True) Then
                ' Nothing for squery becomes an empty string, and single quotes are doubled so the
                ' text stays inside the literal, e.g. a'b becomes a''b; the * wildcards make it a
                ' substring match on documentname.
                result.Merge(ds.DocumentGroupValues.Select(String.Format("documentname LIKE '*{0}*'", If(squery, String.Empty).Replace("'", "''"))))
            Else
                ' With excluded False the filter appends "AND excluded = False", keeping only rows
                ' not marked excluded; with True no condition on excluded is added.
                result.Merge(ds.DocumentGroupValues.Select(String.Format("documentname LIKE '*{0}*'", If(squery, String.Empty).Replace("'", "''")) + " AND excluded = " + excluded.ToString()))
            End If
        Else
            If (excluded = True) Then
                result.Merge(ds.DocumentGroupValues.Select(String.Format("documentname LIKE '*{0}*'", If(squery, String.Empty).Replace("'", "''"))))
            Else
                result.Merge(ds.DocumentGroupValues.Select(String.Format("documentname LIKE '*{0}*'", If(squery, String.Empty).Replace("'", "''")) + " AND excluded = " + excluded.ToString()))
            End If
        End If

        Return result
    End Function

    Public Shared Function GetBlanks() As DocumentGroupValuesDS
        Try
            Dim dao As New DocumentGroupValuesDAO(DB.g_Connection)
            Dim ds As New DocumentGroupValuesDS
            dao.oleDBDA.SelectCommand = dao.SelectBlanksCommand
            dao.oleDBDA.Fill(ds)
            ' Blank rows get the same action and procedure expansion as templates, so one blank
            ' can appear more than once.
            FillDocumentsRows(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка привязки документов с группами", ex)
        End Try
    End Function

    ''' <summary>
    ''' Names are added in row order, so a blank expanded for several actions contributes its name
    ''' once per row.
    ''' </summary>
    Public Shared Function GetBlankNames() As ArrayList
        Dim ds As DocumentGroupValuesDS = GetBlanks()
        Dim result As New ArrayList
        For Each row As DocumentGroupValuesDS.DocumentGroupValuesRow In ds.DocumentGroupValues.Rows
            result.Add(row.documentname)
        Next
        Return result
    End Function

    Public Shared Sub Insert(ByVal docID As System.Guid, ByVal groupID As System.Guid)
        Dim dao As DocumentGroupValuesDAO = Nothing
        Try
            dao = New DocumentGroupValuesDAO(DB.g_Connection)
            ' Opens a ReadCommitted transaction on the DAO's connection and attaches it to
            ' InsertCommand, so the insert is committed here on success.
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.InsertCommand.Transaction = dao.trans
            dao.InsertCommand.AddWithValue("@document_id", DBCommon.DBValue(docID))
            dao.InsertCommand.AddWithValue("@documentgroup_id", DBCommon.DBValue(groupID))
            dao.InsertCommand.ExecuteNonQuery()
            dao.trans.Commit()
        Catch ex As Exception
            ' Rollback is attempted only when the DAO was built and the transaction was begun, so
            ' an exception from the constructor or BeginTransaction is still wrapped without a
            ' second failure.
            If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then dao.trans.Rollback()
            Throw New BOException("Ошибка при добавлении связи документа с группой", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Joins the caller's transaction and never commits or rolls back; the caller owns the outcome
    ''' of the insert and must end the transaction.
    ''' </summary>
    Public Shared Sub Insert(ByVal docID As System.Guid, ByVal groupID As System.Guid, ByVal trans As IDbTransaction)
        Try
            Dim dao As New DocumentGroupValuesDAO(DB.g_Connection)
            dao.trans = trans
            dao.InsertCommand.Transaction = dao.trans
            dao.InsertCommand.AddWithValue("@document_id", DBCommon.DBValue(docID))
            dao.InsertCommand.AddWithValue("@documentgroup_id", DBCommon.DBValue(groupID))
            dao.InsertCommand.ExecuteNonQuery()
        Catch ex As Exception
            Throw New BOException("Ошибка при добавлении связи документа с группой", ex)
        End Try
    End Sub

    Public Shared Sub Delete(ByVal docID As System.Guid, ByVal groupID As System.Guid)
        Dim dao As DocumentGroupValuesDAO = Nothing
        Try
            dao = New DocumentGroupValuesDAO(DB.g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.DeleteCommand.Transaction = dao.trans
            dao.DeleteCommand.AddWithValue("@document_id", DBCommon.DBValue(docID))
            dao.DeleteCommand.AddWithValue("@group_id", DBCommon.DBValue(groupID))
            dao.DeleteCommand.ExecuteNonQuery()
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при удалении связи документа с группой", ex)
        End Try
    End Sub
    ''' <summary>
    ''' Removes every group link of one document through DeleteByDocCommand, committing in its own
    ''' transaction.
    ''' </summary>
    Public Shared Sub Delete(ByVal docID As System.Guid)
        Dim dao As DocumentGroupValuesDAO = Nothing
        Try
            dao = New DocumentGroupValuesDAO(DB.g_Connection)
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.DeleteByDocCommand.Transaction = dao.trans
            dao.DeleteByDocCommand.AddWithValue("@document_id", DBCommon.DBValue(docID))
            dao.DeleteByDocCommand.ExecuteNonQuery()
            dao.trans.Commit()
        Catch ex As Exception
            dao.trans.Rollback()
            Throw New BOException("Ошибка при удалении связи документа с группой", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Same delete as above but enlisted in the caller's transaction; the caller commits or rolls
    ''' back.
    ''' </summary>
    Public Shared Sub Delete(ByVal docID As System.Guid, ByVal trans As IDbTransaction)
        Try
            Dim dao As New DocumentGroupValuesDAO(DB.g_Connection)
            dao.trans = trans
            dao.DeleteByDocCommand.Transaction = dao.trans
            dao.DeleteByDocCommand.AddWithValue("@document_id", DBCommon.DBValue(docID))
            dao.DeleteByDocCommand.ExecuteNonQuery()
        Catch ex As Exception
            Throw New BOException("Ошибка при удалении связи документа с группой", ex)
        End Try
    End Sub

    Private Shared Sub FillDocumentsRows(ByVal ds As DocumentGroupValuesDS)
        ' Loads every action-document link once up front, so each row below is matched in memory
        ' instead of by a query per document.
        Dim actiondocds As ActionDocumentDS = ActionDocumentBO.GetAll()


        Dim nrlist As New ArrayList
        For Each row As DocumentGroupValuesDS.DocumentGroupValuesRow In ds.DocumentGroupValues.Rows
            ' Set before any clone is made, so rows created by CreateNewRow copy this status as
            ' well.
            row.status = "ok"
            Dim adr = actiondocds.ActionDocument.Select(String.Format("document_id = '{0}'", row.document_id.ToString))
            ' A document with no action link gets a fixed label and Guid.Empty for both action_id
            ' and procedure_id; GetUnlinkedTemplates later filters on that empty action_id.
            If adr.Length = 0 Then
                row.actionname = "Шаблоны без привязки к мероприятиям"
                row.action_id = System.Guid.Empty
                row.procedure_id = System.Guid.Empty
            Else
                Dim firstrow As Boolean = True
                For Each ad As ActionDocumentDS.ActionDocumentRow In adr
                    ' The first link found fills the existing row; each later link becomes a
                    ' cloned row, so a document linked to three actions ends up as three rows.
                    If firstrow = True Then
                        row.procedure_id = ad.procedure_id
                        row.action_id = ad.action_id
                        row.actionname = ad.a_name
                        row.actionpriority = Convert.ToInt32(ad.a_priority)
                        row.customactiondoc = ad.custom
                        firstrow = False
                    Else
                        ' Clones are collected in a list rather than added now, because adding to
                        ' Rows while the For Each walks it would break the enumeration.
                        nrlist.Add(CreateNewRow(row, ad, ds))
                    End If
                Next
            End If
        Next
        ' The appended rows are also visited by the naming loop below, so clones get their
        ' procedure and action names too.
        For Each newrow As DocumentGroupValuesDS.DocumentGroupValuesRow In nrlist
            ds.DocumentGroupValues.Rows.Add(newrow)
        Next

        Dim ht As New Hashtable
        ' Indexes procedures by procedure_id for constant-time lookup; Hashtable.Add throws if two
        ' procedures share an id.
        For Each pr As ProcedureDS.ProcedureRow In ProcedureBO.GetAll.Procedure
            ht.Add(pr.procedure_id, pr)
        Next
        For Each dgvrow As DocumentGroupValuesDS.DocumentGroupValuesRow In ds.DocumentGroupValues.Rows
            If dgvrow.customdoc = True Then
                dgvrow.documentname = dgvrow.documentname
            End If
            ' Rows set to Guid.Empty above find no procedure unless one carries that id, and fall
            ' to the else branch.
            If ht.ContainsKey(dgvrow.procedure_id) Then
                Dim prow As ProcedureDS.ProcedureRow = DirectCast(ht.Item(dgvrow.procedure_id), ProcedureDS.ProcedureRow)
                dgvrow.procname = prow.readablename
                ' Prefixes the action name with the procedure short name and the two-digit
                ' priority, e.g. short name X, priority 3 and action Y give "X-03, Y".
                dgvrow.actionname = prow.shortname & "-" & PrepNumber(dgvrow.actionpriority) & ", " & dgvrow.actionname
            Else
                ' Rows whose procedure is not in the table keep their action name and are labelled
                ' as general documents.
                dgvrow.procname = "Общие документы"
            End If
        Next


    End Sub

    ''' <summary>
    ''' Builds a row for a second or later action link: document fields come from dgrow and action
    ''' fields from ad, and the row is created but not added to the table.
    ''' </summary>
    Public Shared Function CreateNewRow(ByVal dgrow As DocumentGroupValuesDS.DocumentGroupValuesRow, ByVal ad As ActionDocumentDS.ActionDocumentRow, ByVal ds As DocumentGroupValuesDS) As DocumentGroupValuesDS.DocumentGroupValuesRow
        ' NewDocumentGroupValuesRow gives a detached row with the table's schema; the caller adds
        ' it after enumeration ends.
        Dim newrow As DocumentGroupValuesDS.DocumentGroupValuesRow = ds.DocumentGroupValues.NewDocumentGroupValuesRow()
        If Not dgrow.Isdocument_idNull Then newrow.document_id = dgrow.document_id
        If Not dgrow.Isdocumentgroup_idNull Then newrow.documentgroup_id = dgrow.documentgroup_id
        If Not dgrow.IsdocumentnameNull Then newrow.documentname = dgrow.documentname
        If Not dgrow.IscustomdocNull Then newrow.customdoc = dgrow.customdoc
        If Not dgrow.IsextendNull Then newrow.extend = dgrow.extend
        If Not dgrow.IstemplateNull Then newrow.template = dgrow.template
        If Not dgrow.IsgroupnameNull Then newrow.groupname = dgrow.groupname
        If Not dgrow.IsstatusNull Then newrow.status = dgrow.status
        If Not dgrow.IsdocdescriptionNull Then newrow.docdescription = dgrow.docdescription
        ' Each copy is guarded by its null check because reading a null column through a typed
        ' accessor throws, so null source fields stay at the new row's defaults.
        If Not ad.Isprocedure_idNull Then newrow.procedure_id = ad.procedure_id
        If Not ad.Isaction_idNull Then newrow.action_id = ad.action_id
        If Not ad.Isa_nameNull Then newrow.actionname = ad.a_name
        If Not ad.Isa_priorityNull Then newrow.actionpriority = ad.a_priority
        If Not ad.IscustomNull Then newrow.customactiondoc = ad.custom
        If Not dgrow.IsexcludedNull Then newrow.excluded = dgrow.excluded
        If Not dgrow.Isref_document_idNull Then newrow.ref_document_id = dgrow.ref_document_id
        Return newrow
    End Function

    ''' <summary>
    ''' Pads values below 10 with one leading zero so priorities sort as text, e.g. 7 gives "07" and
    ''' 12 gives "12".
    ''' </summary>
    Public Shared Function PrepNumber(ByVal number As Integer) As String
        If number < 10 Then
            Return "0" + number.ToString
        Else
            Return number.ToString
        End If
    End Function

    ''' <summary>
    ''' Drops rows that repeat the same document, procedure and either action (isactiongroup True)
    ''' or document group (False), keeping the first row of each set.
    ''' </summary>
    Public Shared Sub RemoveDuplicateDocuments(ByVal docs As DocumentGroupValuesDS, ByVal isactiongroup As Boolean)

        Dim dupalist As New ArrayList
        For Each row As DocumentGroupValuesDS.DocumentGroupValuesRow In docs.DocumentGroupValues
            ' Each row is looked up again by document and procedure; only combinations that occur
            ' more than once are recorded as candidates.
            Dim rows() As DataRow = docs.DocumentGroupValues.Select(String.Format("document_id = '{0}' AND procedure_id = '{1}'", row.document_id.ToString, row.procedure_id.ToString))
            If rows.Length > 1 Then
                For i As Integer = 0 To rows.Length - 1
                    ' Packs columns 0, 1, 3 and 2 of the row into one key; the split below treats
                    ' part 0 as document_id, 1 as documentgroup_id, 2 as action_id and 3 as
                    ' procedure_id, and IndexOf keeps each key once.
                    Dim ds As String = String.Format("{0};{1};{2};{3}", rows(i).Item(0).ToString, rows(i).Item(1).ToString, rows(i).Item(3).ToString, rows(i).Item(2).ToString)
                    If dupalist.IndexOf(ds) = -1 Then
                        dupalist.Add(ds)
                    End If
                Next
            End If
        Next

        Dim removerowslist As New ArrayList

        For Each str As String In dupalist
            Dim str2() As String = str.Split(Convert.ToChar(";"))
            ' Reduces each candidate to document, then action or group, then procedure, so rows
            ' differing only in the other id collapse into one removal key.
            Dim unique As String = String.Format("{0};", str2(0))
            If isactiongroup = True Then
                unique += String.Format("{0}", str2(2))
            Else
                unique += String.Format("{0}", str2(1))
            End If
            unique += String.Format(";{0}", str2(3))
            If removerowslist.IndexOf(unique) = -1 Then
                removerowslist.Add(unique)
            End If
        Next

        For Each str As String In removerowslist
            Dim unique() As String = str.Split(Convert.ToChar(";"))
            ' Rebuilds a Select filter from the three parts, choosing action_id or
            ' documentgroup_id to match the key built above.
            Dim selcriteria As String = String.Format("document_id='{0}' AND ", unique(0))
            If isactiongroup = True Then
                selcriteria += String.Format("action_id='{0}'", unique(1))
            Else
                selcriteria += String.Format("documentgroup_id='{0}'", unique(1))
            End If
            selcriteria += String.Format(" AND procedure_id='{0}'", unique(2))
            Dim drows() As DataRow = docs.DocumentGroupValues.Select(selcriteria)
            If drows.Length > 0 Then
                ' Starts at index 1, so the first matching row stays; three matching rows leave
                ' one after two removals.
                For i As Integer = 1 To drows.Length - 1
                    docs.DocumentGroupValues.Rows.Remove(drows(i))
                Next
            End If
        Next

       
    End Sub

    Public Shared Function GetTemplatesByProcedureID(ByVal ProcedureID As System.Guid, Optional ByVal CustomDoc As Boolean = False, Optional ByVal excluded As Boolean = False, Optional ByVal isBuilder As Boolean = False, Optional ByVal squery As String = Nothing) As DocumentGroupValuesDS
        Dim ds As DocumentGroupValuesDS = GetTemplates(True)
        Dim result As New DocumentGroupValuesDS
        ' The filter starts with the procedure condition, and each optional switch below narrows
        ' it further.
        Dim finalselstr As String = String.Format("procedure_id = '{0}'", ProcedureID.ToString)
        ' By default custom documents and excluded rows are left out; passing True for either
        ' drops that condition instead of selecting only such rows.
        If Not CustomDoc Then
            finalselstr = "customdoc = false AND " + finalselstr
        End If
        If Not excluded Then
            finalselstr = "excluded = false AND " + finalselstr
        End If
        ' Outside builder mode, every group in DocumentGroupBO.DocumentsOnBuildings adds a
        ' documentgroup_id <> condition, removing documents of those groups.
        If Not isBuilder Then
            For Each buildingdg As Guid In DocumentGroupBO.DocumentsOnBuildings
                finalselstr += String.Format(" AND documentgroup_id <> '{0}'", buildingdg)
            Next
        End If

        'search
        If Not String.IsNullOrWhiteSpace(squery) Then
            ' The search operator depends on the connection type: ILIKE with % on PostgreSQL, LIKE
            ' with * otherwise; squery goes into the literal without quote doubling.
            If DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.PostgreSQL Then
                finalselstr += String.Format(" AND documentname ILIKE '%{0}%'", squery)
            Else
                finalselstr += String.Format(" AND documentname LIKE '*{0}*'", squery)
            End If

        End If

        ' Merge puts the selected rows into the new dataset, which is returned while the full
        ' template list is dropped.
        result.Merge(ds.DocumentGroupValues.Select(finalselstr))
        Return result
    End Function

#Region "CustomDoc"

    Public Shared Function GetTemplatesByCustomDoc(ByVal customdoc As Boolean, ByVal excluded As Boolean, Optional ByVal squery As String = Nothing) As DocumentGroupValuesDS
        Dim ds As DocumentGroupValuesDS = GetTemplates(True)
        Dim result As New DocumentGroupValuesDS
        Dim finalselstr As String
        ' With excluded True only customdoc is tested, so excluded and non-excluded rows both come
        ' back; with False only non-excluded rows remain.
        If excluded Then
            finalselstr = "customdoc = " + customdoc.ToString()
        Else
            finalselstr = "customdoc = " + customdoc.ToString + " AND excluded = " + excluded.ToString()
        End If

        'search
        If Not String.IsNullOrWhiteSpace(squery) Then
            If DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.PostgreSQL Then
                finalselstr += String.Format(" AND documentname ILIKE '%{0}%'", squery)
            Else
                finalselstr += String.Format(" AND documentname LIKE '*{0}*'", squery)
            End If

        End If

        result.Merge(ds.DocumentGroupValues.Select(finalselstr))
        Return result
    End Function
#End Region

#Region "UnlinkedTemplates"

    Public Shared Function GetUnlinkedTemplates(ByVal excluded As Boolean, Optional ByVal squery As String = Nothing) As DocumentGroupValuesDS
        Dim ds As DocumentGroupValuesDS = GetTemplates(True)
        Dim result As New DocumentGroupValuesDS
        Dim finalselstr As String
        ' Matches the rows FillDocumentsRows gave Guid.Empty as action_id because no action link
        ' was found; excluded works as in GetTemplatesByCustomDoc.
        If excluded Then
            finalselstr = "action_id = '00000000-0000-0000-0000-000000000000'"
        Else
            finalselstr = "action_id = '00000000-0000-0000-0000-000000000000' AND excluded = " + excluded.ToString()
        End If

        'search
        If Not String.IsNullOrWhiteSpace(squery) Then
            If DB.GetConnectionType(DB.g_Connection) = DB.DBConnectionType.PostgreSQL Then
                finalselstr += String.Format(" AND documentname ILIKE '%{0}%'", squery)
            Else
                finalselstr += String.Format(" AND documentname LIKE '*{0}*'", squery)
            End If

        End If

        result.Merge(ds.DocumentGroupValues.Select(finalselstr))
        Return result
    End Function
#End Region


#Region "TemplateGroup"

    ''' <summary>
    ''' Filters the expanded template list by group, so a template linked to several actions appears
    ''' once per action.
    ''' </summary>
    Public Shared Function GetTemplatesByGroupID(ByVal group_id As System.Guid) As DocumentGroupValuesDS
        Dim ds As DocumentGroupValuesDS = GetTemplates(True)
        Dim result As New DocumentGroupValuesDS
        result.Merge(ds.DocumentGroupValues.Select(String.Format("documentgroup_id = '{0}'", group_id.ToString)))
        Return result
    End Function

    ''' <summary>
    ''' Returns names in row order, including repeats left by the action expansion.
    ''' </summary>
    Public Shared Function GetTemplateNamesByGroupID(ByVal group_id As System.Guid) As ArrayList
        Dim ds As DocumentGroupValuesDS = GetTemplatesByGroupID(group_id)
        Dim result As New ArrayList
        For Each row As DocumentGroupValuesDS.DocumentGroupValuesRow In ds.DocumentGroupValues.Rows
            result.Add(row.documentname)
        Next
        Return result
    End Function

    ''' <summary>
    ''' Overload that narrows the group's templates to one procedure.
    ''' </summary>
    Public Shared Function GetTemplatesByGroupID(ByVal procedure_id As System.Guid, ByVal group_id As System.Guid) As DocumentGroupValuesDS
        Dim ds As DocumentGroupValuesDS = GetTemplates(True)
        Dim result As New DocumentGroupValuesDS
        result.Merge(ds.DocumentGroupValues.Select(String.Format("documentgroup_id = '{0}' AND procedure_id = '{1}'", group_id.ToString, procedure_id.ToString)))
        Return result
    End Function

#End Region

    ''' <summary>
    ''' Reports whether any row in the array has the same document_id and documentgroup_id; other
    ''' columns, action_id included, are ignored.
    ''' </summary>
    Public Shared Function FindRowInArray(ByVal row As DocumentGroupValuesDS.DocumentGroupValuesRow, ByVal rows() As DataRow) As Boolean
        For Each rrow As DocumentGroupValuesDS.DocumentGroupValuesRow In rows
            If rrow.document_id = row.document_id AndAlso rrow.documentgroup_id = row.documentgroup_id Then
                Return True
            End If
        Next
        Return False
    End Function

#End Region

#End Region

End Class
End Namespace
