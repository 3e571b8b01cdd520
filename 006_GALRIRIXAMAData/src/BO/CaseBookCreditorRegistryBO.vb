' Creates one creditor registry row from court claim data inside its own read-committed
' transaction and returns the new registry_id. root_id is set to the row's own registry_id, so the
' new row heads its own chain. Any failure rolls back a started transaction and is rethrown as a
' BOException.
Imports AMA.Domain
Imports GALRIRIX.AMA.Data.DAO

Namespace BO
Public Class CaseBookCreditorRegistryBO

   Public Shared Function CreateRegistryFromCasebookData(creditorClaim As CourtCreditorClaim, contactId As Guid) As Guid
      Dim ds = New CreditorRegistryDS()
      Dim registryRow = CreditorRegistryBO.NewCreditorRegistryRow(ds)
      registryRow.name = creditorClaim.CreditorName
      registryRow.address = creditorClaim.CreditorAdress
      registryRow.root_id = registryRow.registry_id
      registryRow.queue = creditorClaim.QueueNumber
      registryRow.contact_id = contactId
      registryRow.manproc_id = creditorClaim.ManProcId
      registryRow.part = creditorClaim.Part

      Dim dao As CreditorRegistryDAO = Nothing
      Try
         dao = New CreditorRegistryDAO(DB.g_Connection)
         dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)

         ' The insert command has to be enlisted in the transaction explicitly, or the adapter's
         ' insert would not run under it.
         dao.oleDBDA.InsertCommand.Transaction = dao.trans
         ds.CreditorRegistry.AddCreditorRegistryRow(registryRow)
         dao.oleDBDA.Update(ds)
         dao.trans.Commit()

         Return registryRow.registry_id
      Catch ex As Exception
         If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then
            dao.trans.Rollback()
         End If
         Throw New BOException("Ошибка при создании записи кредитора реестра", ex)
      End Try
   End Function
End Class
End Namespace
