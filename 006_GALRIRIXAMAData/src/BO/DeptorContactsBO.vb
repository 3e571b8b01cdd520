' Reads and changes the links between a debtor (deptor) and contacts through DeptorContactsDAO,
' which every method builds on the shared DB.g_Connection. The four Get functions put one of the
' DAO's select commands on its data adapter, bind the ID parameter where there is one, and fill a
' fresh DeptorContactsDS. The write methods each open a ReadCommitted transaction on the DAO's
' connection, attach it to one command, bind parameters, execute and commit. On any error they
' roll back and rethrow as BOException. The single-pair Insert can instead join a caller's
' transaction, and the list Insert calls GetByDeptor first so it can skip links that already
' exist.
Imports GALRIRIX.AMA.Data.DAO

Namespace BO
    Public Class DeptorContactsBO
        ''' <summary>
        ''' Returns the links for one contact in a new DeptorContactsDS. Any failure, from building
        ''' the DAO or from the fill, is wrapped in BOException with the original as the inner
        ''' exception.
        ''' </summary>
        Public Shared Function GetByContactId(ContactID As Guid) As DeptorContactsDS
            Try
                Dim dao As New DeptorContactsDAO(DB.g_Connection)
                Dim ds = New DeptorContactsDS

                ' The select command is assigned before its parameter is bound, so the parameter
                ' lands on the command that Fill runs.
                dao.oleDBDA.SelectCommand = dao.SelectByContactIDCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@contact_id", ContactID)
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка привязки контрагента к предприятиям", ex)
            End Try
        End Function

        Public Shared Function GetAll() As DeptorContactsDS
            Try
                Dim dao As New DeptorContactsDAO(DB.g_Connection)
                Dim ds = New DeptorContactsDS

                ' No parameter is bound, so all link rows are loaded.
                dao.oleDBDA.SelectCommand = dao.SelectAllCommand
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка привязки контрагентов к предприятиям", ex)
            End Try
        End Function

        Public Shared Function GetByDeptor(deptorId As Guid) As DeptorContactsDS
            Try
                Dim dao As New DeptorContactsDAO(DB.g_Connection)
                Dim ds = New DeptorContactsDS

                dao.oleDBDA.SelectCommand = dao.SelectByDeptorIDCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", deptorId)
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка привязки контрагентов к предприятиям", ex)
            End Try
        End Function

        ''' <summary>
        ''' Загрузка контрагентов в качестве кредиторов по предприятиях дебитора
        ''' </summary>
        ''' <param name="deptorId">Идентификатор дебитора</param>
        ''' <returns>Привязки к деятльности предприятий</returns>
        Public Shared Function GeCreditorByDeptor(deptorId As Guid) As DeptorContactsDS
            Try
                Dim dao As New DeptorContactsDAO(DB.g_Connection)
                Dim ds = New DeptorContactsDS

                ' Same flow as GetByDeptor, but it uses the DAO's creditor select instead of the
                ' plain debtor select.
                dao.oleDBDA.SelectCommand = dao.SelectCreditorByDeptorIDCommand
                dao.oleDBDA.SelectCommand.AddWithValue("@deptor_id", deptorId)
                dao.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка привязки контрагентов к предприятиям", ex)
            End Try
        End Function

        ''' <summary>
        ''' When tr is Nothing, the method owns its transaction: it begins it, commits it, and rolls
        ''' it back on failure. When a caller's transaction is passed, the method neither commits
        ''' nor rolls back, so the caller decides the outcome after catching the BOException.
        ''' </summary>
        Public Shared Sub Insert(deptorId As Guid, contactID As Guid, Optional tr As IDbTransaction = Nothing)
            Dim dao As New DeptorContactsDAO(DB.g_Connection)
            Try
                If tr Is Nothing Then dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted) Else dao.trans = tr
                dao.InsertCommand.Transaction = dao.trans
                dao.InsertCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorId))
                dao.InsertCommand.AddWithValue("@contact_id", DBCommon.DBValue(contactID))

                dao.InsertCommand.ExecuteNonQuery()
                If tr Is Nothing Then dao.trans.Commit()
            Catch ex As Exception
                ' The ?. skips rollback when BeginTransaction itself threw and trans is still
                ' Nothing.
                If tr Is Nothing Then dao.trans?.Rollback()
                Throw New BOException("Ошибка при привязки предприятия к контрагенту", ex)
            End Try
        End Sub

        Public Shared Sub Insert(deptorId As Guid, contactIDs As IList)
            Dim dao As DeptorContactsDAO = Nothing
            Try
                ' Existing links are read before the transaction opens, through GetByDeptor's own
                ' DAO.
                Dim ds = GetByDeptor(deptorId)
                dao = New DeptorContactsDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                Dim contactID As Guid = Nothing
                ' For Each converts each element of contactIDs to Guid. An element that cannot be
                ' converted throws, and the catch rolls back every insert already made in this
                ' call.
                For Each contactID In contactIDs
                    ' Only rows loaded before the loop are checked, and rows inserted by this loop
                    ' are not added to ds. For example, with the link {A} existing and the input
                    ' {A, B}, only B is inserted.
                    If (ds.DeptorContacts.Any(Function(r) r.contact_id = contactID)) Then Continue For
                    ' A new DAO for each contact gives each insert its own InsertCommand, while
                    ' all of them share the transaction opened on dao.
                    Dim trDAO As New DeptorContactsDAO(DB.g_Connection)
                    trDAO.trans = dao.trans


                    trDAO.InsertCommand.Transaction = trDAO.trans
                    trDAO.InsertCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorId))
                    trDAO.InsertCommand.AddWithValue("@contact_id", DBCommon.DBValue(contactID))

                    trDAO.InsertCommand.ExecuteNonQuery()
                Next

                ' One commit covers every insert, so the whole list is bound or none of it is.
                dao.trans.Commit()
            Catch ex As Exception
                ' dao is Nothing if GetByDeptor or the DAO constructor failed, and the ?. chain
                ' then skips the rollback.
                dao?.trans?.Rollback()
                Throw New BOException("Ошибка привязки списка контрагентов к предприятию", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Removes the link for one debtor/contact pair in its own transaction, with both IDs
        ''' passed through DBCommon.DBValue as in Insert.
        ''' </summary>
        Public Shared Sub Delete(deptorId As Guid, contactID As Guid)
            Dim dao As DeptorContactsDAO = Nothing
            Try
                dao = New DeptorContactsDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                dao.DeleteCommand.Transaction = dao.trans
                dao.DeleteCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorId))
                dao.DeleteCommand.AddWithValue("@contact_id", DBCommon.DBValue(contactID))


                dao.DeleteCommand.ExecuteNonQuery()
                dao.trans.Commit()
            Catch ex As Exception
                dao?.trans?.Rollback()
                Throw New BOException("Ошибка при удалении привязки предприятия к контрагенту", ex)
            End Try
        End Sub

        ''' <summary>
        ''' Runs CloneToContactCommand once with the new and old contact IDs, committing or rolling
        ''' back as a unit; which rows get copied is set by that command.
        ''' </summary>
        Public Shared Sub CloneBindingsToContact(newContactId As Guid, oldContactId As Guid)
            Dim dao As DeptorContactsDAO = Nothing
            Try
                dao = New DeptorContactsDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                dao.CloneToContactCommand.Transaction = dao.trans
                dao.CloneToContactCommand.AddWithValue("@new_contact_id", DBCommon.DBValue(newContactId))
                dao.CloneToContactCommand.AddWithValue("@old_contact_id", DBCommon.DBValue(oldContactId))


                dao.CloneToContactCommand.ExecuteNonQuery()
                dao.trans.Commit()
            Catch ex As Exception
                dao?.trans?.Rollback()
                Throw New BOException("Ошибка при клонировании в контрагенты привязки к предприятиям", ex)
            End Try
        End Sub

        Public Shared Sub CloneBindingsToCreditor(newCreditorId As Guid, oldContactId As Guid)
            Dim dao As DeptorContactsDAO = Nothing
            Try
                dao = New DeptorContactsDAO(DB.g_Connection)
                dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                dao.CloneToCreditorCommand.Transaction = dao.trans
                dao.CloneToCreditorCommand.AddWithValue("@new_contact_id", DBCommon.DBValue(newCreditorId))
                dao.CloneToCreditorCommand.AddWithValue("@old_contact_id", DBCommon.DBValue(oldContactId))


                dao.CloneToCreditorCommand.ExecuteNonQuery()
                dao.trans.Commit()
            Catch ex As Exception
                dao?.trans?.Rollback()
                Throw New BOException("Ошибка при копировании в кредиторы привязки к предприятиям", ex)
            End Try
        End Sub

    End Class
End Namespace
