' Duplicates the records that hang off a manager procedure into a new procedure, inside a
' transaction supplied by the caller: incoming, outgoing and other mail, outgoing-mail registries,
' appointments and assemblies, each saved under a fresh Guid and copied with its attached files.
' Old-to-new id dictionaries carry identity between steps. DuplicateMailOutRegistry fills the
' registry map that DuplicateMailOut reads, and the incoming and outgoing mail maps feed
' UpdateMailOutReplyId and UpdateMailInReplyId, which can only remap replies once both kinds of
' mail exist under the new procedure. The Copy overloads clone creditor registry and claim rows
' and record the source id in _old_id, which lets later steps such as DuplicateMailIn translate
' claim references.
Imports System.IO
Imports AMA.Common
Imports AMA.Domain
Imports AMA.Domain.BankruptCommon
Imports GALRIRIX.AMA.Data.BO.Mail
Imports GALRIRIX.AMA.Data.DAO.Mail

Namespace BO
    Partial Public Class ManagerProcedureBO
        ''' <summary>
        ''' Moves each incoming mail of the old procedure to the new one under a new id and records
        ''' the pair in oldNewMailInIdList. That dictionary is passed in by the caller and filled
        ''' with Add, so a mail id already present in it throws. newRegistryDS is optional; without
        ''' it every new mail gets a null claim.
        ''' </summary>
        Private Shared Sub DuplicateMailIn(ByVal oldManProcId As Guid, ByVal newManProcId As Guid, ByVal dao As DAO.ManagerProcedureDAO,
                                    ByVal localTrans As IDbTransaction,
                                    ByRef oldNewMailInIdList As Dictionary(Of Guid, Guid),
                                    Optional newRegistryDS As CreditorRegistryDS = Nothing)

            Dim mailDAO As New DAO.Mail.MailDAO(DB.g_Connection)

            'Переносим для каждого сообщения Входящий файл
            Dim mailDS As New MailDS

            ' The select runs inside localTrans so it sees rows written earlier in the same
            ' transaction.
            mailDAO.oleDBDA.SelectCommand = mailDAO.SelectFilteredCommand
            mailDAO.oleDBDA.SelectCommand.Transaction = localTrans
            mailDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(oldManProcId))
            mailDAO.oleDBDA.Fill(mailDS)

            ' Both folder paths are resolved once before the loop because every incoming mail of a
            ' procedure shares the same Входящие folder.
            Dim oldDocFolderName As String = GetMailFolderByMailType(oldManProcId, DBCommon.MailTypeEnum.MailIn, localTrans)
            Dim newDocFolderName As String = GetMailFolderByMailType(newManProcId, DBCommon.MailTypeEnum.MailIn, localTrans)

            For Each mailInRow In mailDS.MailIn
                Dim oldMailId As Guid = mailInRow.mail_id
                Dim newMailId As Guid = Guid.NewGuid
                Dim newClaimId As Guid = Guid.Empty

                If (Not mailInRow.Isclaim_idNull AndAlso mailInRow.claim_id <> Guid.Empty AndAlso Not newRegistryDS Is Nothing) Then
                    Dim claimRow = newRegistryDS.CreditorClaim.FirstOrDefault(Function(p) p._old_id = mailInRow.claim_id)
                    If (Not claimRow Is Nothing) Then newClaimId = claimRow._new_id
                End If

                oldNewMailInIdList.Add(oldMailId, newMailId)

                ' The same command object on dao is reused for every row, so its parameters are
                ' cleared each time. Without that, the previous row's values would pile up ahead
                ' of the new ones.
                dao.moveMailInCommand.Transaction = localTrans
                dao.moveMailInCommand.Parameters.Clear()
                dao.moveMailInCommand.AddWithValue("@new_mail_id", newMailId)
                dao.moveMailInCommand.AddWithValue("@new_manproc_id", newManProcId)
                dao.moveMailInCommand.AddWithValue("@new_claim_id", If(newClaimId = Guid.Empty, DBNull.Value, CObj(newClaimId)))
                dao.moveMailInCommand.AddWithValue("@old_mail_id", oldMailId)
                dao.moveMailInCommand.ExecuteNonQuery()

                'Копируем лежащие в папке сообщения файлы
                CopyMailFilesToNewFolder(oldMailId, newMailId, oldDocFolderName, newDocFolderName)
            Next
        End Sub

        ''' <summary>
        ''' Gives each mail registry of the old procedure a new id under the new procedure and fills
        ''' oldNewRegistryIdList. DuplicateMailOut must run after this, because it looks up registry
        ''' links in that map.
        ''' </summary>
        Private Shared Sub DuplicateMailOutRegistry(ByVal oldManProcId As Guid, ByVal newManProcId As Guid, ByVal dao As DAO.ManagerProcedureDAO,
                                            ByVal localTrans As IDbTransaction,
                                            ByRef oldNewRegistryIdList As Dictionary(Of Guid, Guid))

            Dim registryDAO As New DAO.Mail.MailRegistryDAO(DB.g_Connection)

            Dim mailRegistryDS As New MailRegistryDS

            registryDAO.oleDBDA.SelectCommand = registryDAO.SelectByFilterCommand
            registryDAO.oleDBDA.SelectCommand.Transaction = localTrans
            registryDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(oldManProcId))
            registryDAO.oleDBDA.Fill(mailRegistryDS)

            For Each registryRow In mailRegistryDS.MailRegistry
                Dim oldRegistryId As Guid = registryRow.registry_id
                Dim newRegistryId As Guid = Guid.NewGuid

                oldNewRegistryIdList.Add(oldRegistryId, newRegistryId)

                dao.moveMailRegistryCommand.Transaction = localTrans
                dao.moveMailRegistryCommand.Parameters.Clear()
                dao.moveMailRegistryCommand.AddWithValue("@new_registry_id", newRegistryId)
                dao.moveMailRegistryCommand.AddWithValue("@new_manproc_id", newManProcId)
                dao.moveMailRegistryCommand.AddWithValue("@old_registry_id", oldRegistryId)
                dao.moveMailRegistryCommand.ExecuteNonQuery()
            Next
        End Sub

        Private Shared Sub DuplicateMailOut(ByVal oldManProcId As Guid, ByVal newManProcId As Guid, ByVal dao As DAO.ManagerProcedureDAO,
                                    ByVal localTrans As IDbTransaction,
                                    ByVal oldNewRegistryIdList As Dictionary(Of Guid, Guid),
                                    ByRef oldNewMailOutIdList As Dictionary(Of Guid, Guid))

            Dim mailOutDAO As New DAO.Mail.MailOutDAO(DB.g_Connection)

            Dim mailOutDS As New MailOutDS
            mailOutDAO.oleDBDA.SelectCommand = mailOutDAO.SelectFilteredCommand
            mailOutDAO.oleDBDA.SelectCommand.Transaction = localTrans
            mailOutDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(oldManProcId))
            mailOutDAO.oleDBDA.SelectCommand.AddWithValue("@is_list", False)
            mailOutDAO.oleDBDA.Fill(mailOutDS)

            Dim oldDocFolderName As String = GetMailFolderByMailType(oldManProcId, DBCommon.MailTypeEnum.MailOut, localTrans)
            Dim newDocFolderName As String = GetMailFolderByMailType(newManProcId, DBCommon.MailTypeEnum.MailOut, localTrans)

            For Each mailOutRow As MailOutDS.MailOutRow In mailOutDS.MailOut
                Dim oldMailId As Guid = mailOutRow.mail_id
                Dim newMailId As Guid = Guid.NewGuid
                oldNewMailOutIdList.Add(oldMailId, newMailId)

                dao.moveMailOutCommand.Transaction = localTrans
                dao.moveMailOutCommand.Parameters.Clear()
                dao.moveMailOutCommand.AddWithValue("@new_mail_id", newMailId)
                dao.moveMailOutCommand.AddWithValue("@new_manproc_id", newManProcId)
                dao.moveMailOutCommand.AddWithValue("@old_mail_id", oldMailId)
                dao.moveMailOutCommand.ExecuteNonQuery()

                ' Only mails whose registry was duplicated in this run are re-linked. A mail with
                ' a null registry, or one whose registry is missing from the map, keeps whatever
                ' registry value the move command left on the new row.
                If Not mailOutRow.Ismail_registry_idNull AndAlso oldNewRegistryIdList.ContainsKey(mailOutRow.mail_registry_id) Then
                    Dim newMailRegistryId As Guid
                    oldNewRegistryIdList.TryGetValue(mailOutRow.mail_registry_id, newMailRegistryId)

                    ' The update targets the new mail id within the new procedure, so it runs
                    ' after the move command has created that row.
                    dao.setNewMailRegistryId.Transaction = localTrans
                    dao.setNewMailRegistryId.Parameters.Clear()
                    dao.setNewMailRegistryId.AddWithValue("@new_mail_registry_id", newMailRegistryId)
                    dao.setNewMailRegistryId.AddWithValue("@mail_id", newMailId)
                    dao.setNewMailRegistryId.AddWithValue("@manproc_id", newManProcId)
                    dao.setNewMailRegistryId.ExecuteNonQuery()
                End If

                'Копируем лежащие в папке сообщения файлы
                CopyMailFilesToNewFolder(oldMailId, newMailId, oldDocFolderName, newDocFolderName)
            Next
        End Sub
        ''' <summary>
        ''' Rewrites reply_id on the new procedure's outgoing mail so that replies point to the
        ''' duplicated incoming mail instead of the originals. It needs DuplicateMailIn and
        ''' DuplicateMailOut to have run first. Reply ids missing from the map, such as references
        ''' to mail outside the old procedure, stay unchanged.
        ''' </summary>
        Private Shared Sub UpdateMailOutReplyId(ByVal newManProcId As Guid, ByVal localTrans As IDbTransaction, ByVal oldNewMailInIdList As Dictionary(Of Guid, Guid))
            'Find mail_out replies and set new replies id 
            If oldNewMailInIdList.Count > 0 Then
                Dim mailOutDAO As New DAO.Mail.MailOutDAO(DB.g_Connection)
                Dim mailOutDS As New MailOutDS
                mailOutDAO.oleDBDA.SelectCommand = mailOutDAO.SelectFilteredCommand
                mailOutDAO.oleDBDA.SelectCommand.Transaction = localTrans
                mailOutDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(newManProcId))
                mailOutDAO.oleDBDA.SelectCommand.AddWithValue("@is_list", False)
                mailOutDAO.oleDBDA.Fill(mailOutDS)

                If mailOutDS.MailOut.Count > 0 Then
                    ' Only rows that have a reply are examined. Assigning reply_id marks a row
                    ' Modified, which the GetChanges check below relies on.
                    Dim mailOutReplyList As List(Of MailOutDS.MailOutRow) = mailOutDS.MailOut.Where(Function(mailOut) Not mailOut.Isreply_idNull()).ToList()
                    If mailOutReplyList.Count > 0 Then
                        For Each mailOut As MailOutDS.MailOutRow In mailOutReplyList
                            Dim replyId As Guid = mailOut.reply_id
                            If oldNewMailInIdList.ContainsKey(replyId) Then
                                ' For example, reply_id X with X mapped to Y in the dictionary
                                ' becomes Y.
                                mailOut.reply_id = oldNewMailInIdList(mailOut.reply_id)
                            End If
                        Next

                        'Сохраняем все данные
                        Dim ds As DataSet = mailOutDS.GetChanges(DataRowState.Modified)
                        ' GetChanges returns Nothing when no row was modified, so the save is
                        ' skipped when no reply matched the map. The whole dataset is passed to
                        ' Update, not just the changes.
                        If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                            MailOutBO.Update(mailOutDS, localTrans, Nothing)
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Mirror of UpdateMailOutReplyId for incoming mail: reply_id values that point to old
        ''' outgoing mail are replaced with the duplicated outgoing mail ids. It must run after
        ''' DuplicateMailOut has filled oldNewMailOutIdList.
        ''' </summary>
        Private Shared Sub UpdateMailInReplyId(ByVal newManProcId As Guid, ByVal localTrans As IDbTransaction, ByVal oldNewMailOutIdList As Dictionary(Of Guid, Guid))
            'Find mail_in replies and set new replies id 
            If oldNewMailOutIdList.Count > 0 Then
                Dim mailDAO As New DAO.Mail.MailDAO(DB.g_Connection)
                Dim mailDS As New MailDS
                mailDAO.oleDBDA.SelectCommand = mailDAO.SelectFilteredCommand
                mailDAO.oleDBDA.SelectCommand.Transaction = localTrans
                mailDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(newManProcId))
                mailDAO.oleDBDA.Fill(mailDS)

                If mailDS.MailIn.Count > 0 Then
                    Dim mailInReplyList As List(Of MailDS.MailInRow) = mailDS.MailIn.Where(Function(mailIn) Not mailIn.Isreply_idNull()).ToList()
                    If mailInReplyList.Count > 0 Then
                        For Each mailIn As MailDS.MailInRow In mailInReplyList
                            Dim replyId As Guid = mailIn.reply_id
                            If oldNewMailOutIdList.ContainsKey(replyId) Then
                                mailIn.reply_id = oldNewMailOutIdList(mailIn.reply_id)
                            End If
                        Next

                        'Сохраняем все данные
                        Dim ds As DataSet = mailDS.GetChanges(DataRowState.Modified)
                        If ds IsNot Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                            MailInBO.Update(mailDS, localTrans)
                        End If
                    End If
                End If
            End If
        End Sub

        ''' <summary>
        ''' Moves other, agreement and order documents to the new procedure. No id map is returned,
        ''' so nothing later can remap references to these rows. All six folder paths are resolved
        ''' up front, and each row's document_type picks which pair is used for its files.
        ''' </summary>
        Private Shared Sub DuplicateMailOther(ByVal oldManProcId As Guid, ByVal newManProcId As Guid, ByVal dao As DAO.ManagerProcedureDAO,
                                    ByVal localTrans As IDbTransaction)

            Dim mailOtherDAO As New DAO.Mail.MailOtherDAO(DB.g_Connection)

            Dim mailOtherDS As New MailOtherDS
            mailOtherDAO.oleDBDA.SelectCommand = mailOtherDAO.SelectByManProcID
            mailOtherDAO.oleDBDA.SelectCommand.Transaction = localTrans
            mailOtherDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(oldManProcId))
            mailOtherDAO.oleDBDA.Fill(mailOtherDS)

            Dim oldDocFolderName As String = GetMailFolderByMailType(oldManProcId, DBCommon.MailTypeEnum.Other, localTrans)
            Dim newDocFolderName As String = GetMailFolderByMailType(newManProcId, DBCommon.MailTypeEnum.Other, localTrans)
            Dim oldAgreementFolderName As String = GetMailFolderByMailType(oldManProcId, DBCommon.MailTypeEnum.Agreement, localTrans)
            Dim newAgreementFolderName As String = GetMailFolderByMailType(newManProcId, DBCommon.MailTypeEnum.Agreement, localTrans)
            Dim oldOrderFolderName As String = GetMailFolderByMailType(oldManProcId, DBCommon.MailTypeEnum.Order, localTrans)
            Dim newOrderFolderName As String = GetMailFolderByMailType(newManProcId, DBCommon.MailTypeEnum.Order, localTrans)

            For Each mailOtherRow As MailOtherDS.MailOtherRow In mailOtherDS.MailOther
                Dim oldMailId As Guid = mailOtherRow.mail_id
                Dim newMailId As Guid = Guid.NewGuid


                dao.moveMailOtherCommand.Transaction = localTrans
                dao.moveMailOtherCommand.Parameters.Clear()
                dao.moveMailOtherCommand.AddWithValue("@new_mail_id", newMailId)
                dao.moveMailOtherCommand.AddWithValue("@new_manproc_id", newManProcId)
                dao.moveMailOtherCommand.AddWithValue("@old_mail_id", oldMailId)
                dao.moveMailOtherCommand.ExecuteNonQuery()

                ' A document_type outside these three cases still has its database row moved, but
                ' none of its files are copied.
                Select Case mailOtherRow.document_type
                    Case DBCommon.MailTypeEnum.Other
                        CopyMailFilesToNewFolder(oldMailId, newMailId, oldDocFolderName, newDocFolderName)
                    Case DBCommon.MailTypeEnum.Agreement
                        CopyMailFilesToNewFolder(oldMailId, newMailId, oldAgreementFolderName, newAgreementFolderName)
                    Case DBCommon.MailTypeEnum.Order
                        CopyMailFilesToNewFolder(oldMailId, newMailId, oldOrderFolderName, newOrderFolderName)
                End Select
            Next
        End Sub
        ''' <summary>
        ''' Copies appointments into the new procedure as new rows. Rows whose type is null or equal
        ''' to 1 are left out.
        ''' </summary>
        Private Shared Sub DuplicateAppointments(ByVal oldManProcId As Guid, ByVal newManProcId As Guid, ByVal dao As DAO.ManagerProcedureDAO,
                                   ByVal localTrans As IDbTransaction)

            Dim AppointmentsDAO As New DAO.AppointmentsDAO(DB.g_Connection)

            Dim App As New AppointmentDS

            AppointmentsDAO.SelectByManProcIDCommand.Transaction = localTrans
            AppointmentsDAO.SelectByManProcIDCommand.AddWithValue("@manproc_id", oldManProcId)
            AppointmentsDAO.oleDBDA.SelectCommand = AppointmentsDAO.SelectByManProcIDCommand
            AppointmentsDAO.oleDBDA.Fill(App)

            Dim duplicateAppointments = (From a In App.Appointments Where Not a.IstypeNull AndAlso a.type <> 1)

            Dim oNewApp As New AppointmentDS

            For Each objRow As AppointmentDS.AppointmentsRow In duplicateAppointments
                Dim objNewRow As AppointmentDS.AppointmentsRow = oNewApp.Appointments.NewAppointmentsRow
                ' ItemArray copies every column, including the old key and procedure. Both are
                ' then overwritten so the new row does not collide with the source.
                objNewRow.ItemArray = objRow.ItemArray
                objNewRow.appointment_id = Guid.NewGuid
                objNewRow.manproc_id = newManProcId
                oNewApp.Appointments.AddAppointmentsRow(objNewRow)
            Next

            ' The new rows are in the Added state, so the adapter's Update calls only
            ' InsertCommand. The select command is no longer needed at this point.
            AppointmentsDAO.oleDBDA.SelectCommand = Nothing
            AppointmentsDAO.oleDBDA.InsertCommand = AppointmentsDAO.InsertCommand
            AppointmentsDAO.oleDBDA.InsertCommand.Transaction = localTrans
            AppointmentsDAO.oleDBDA.Update(oNewApp)

        End Sub
        ''' <summary>
        ''' Copies the files in the item's subfolder into a new subfolder named after newItemId.
        ''' Each file is saved through ItemListFile. A missing or empty source folder returns
        ''' without creating anything.
        ''' </summary>
        Private Shared Sub CopyPersonalPropertyFilesToNewFolder(ByVal oldItemId As Guid, ByVal newItemId As Guid, oldPathToPersonalProperty As String, newPathToPersonalProperty As String)
            Try
                Dim oldMailDir As New DirectoryInfo(Path.Combine(oldPathToPersonalProperty, oldItemId.ToString))
                If Not oldMailDir.Exists Then Exit Sub

                Dim mailFiles() As FileInfo = oldMailDir.GetFiles
                If mailFiles.Count = 0 Then Exit Sub

                Dim newMailDirectory As String = Path.Combine(newPathToPersonalProperty, newItemId.ToString)
                If Not Directory.Exists(newMailDirectory) Then Directory.CreateDirectory(newMailDirectory)

                For Each mailFile As FileInfo In mailFiles
                    Dim itemFile As New ItemListFile(mailFile.FullName)
                    itemFile.Save(newMailDirectory)
                Next

            Catch ex As Exception
                _log.ErrorFormat("Ошибка при переносе приложенных к объектам имущества гражданина файлов: {0}", ex)
                Throw New Exception("Ошибка при переносе приложенных к объектам имущества гражданина файлов")
            End Try
        End Sub
        ''' <summary>
        ''' Returns the full path of the item's subfolder under pathToMailFiles. If the subfolder is
        ''' missing, it either returns String.Empty or creates the subfolder and returns its
        ''' combined path, depending on createDirIfNotExist.
        ''' </summary>
        Private Shared Function GetCurrentPersonalPropertyPath(itemId As Guid, createDirIfNotExist As Boolean, pathToMailFiles As String) As String
            Dim dir As New DirectoryInfo(pathToMailFiles)
            ' GetDirectories with the Guid string as the search pattern narrows the list. The
            ' exact name comparison then guards against a pattern match that is not an equal name.
            Dim itemDir As DirectoryInfo = dir.GetDirectories(itemId.ToString).FirstOrDefault(Function(d) d.Name = itemId.ToString)

            If itemDir Is Nothing Then
                If Not createDirIfNotExist Then Return String.Empty

                dir.CreateSubdirectory(itemId.ToString)

                Return Path.Combine(pathToMailFiles, itemId.ToString)
            End If

            Return itemDir.FullName
        End Function


        ''' <summary>
        ''' Copies every file from oldPathToMail\oldMailId into newPathToMail\newMailId. A missing
        ''' or empty source folder returns without creating the target. These file copies take place
        ''' outside the database transaction, so a rollback does not remove them.
        ''' </summary>
        Private Shared Sub CopyMailFilesToNewFolder(ByVal oldMailId As Guid, ByVal newMailId As Guid, oldPathToMail As String, newPathToMail As String)
            Dim oldMailDir As New DirectoryInfo(Path.Combine(oldPathToMail, oldMailId.ToString))

            If Not oldMailDir.Exists Then Exit Sub

            Dim mailFiles() As FileInfo = oldMailDir.GetFiles
            If mailFiles.Count = 0 Then Exit Sub

            Dim newMailDir As New DirectoryInfo(Path.Combine(newPathToMail, newMailId.ToString))
            ' DirectoryInfo.Create does nothing if the folder already exists.
            newMailDir.Create()
            For Each mailFile As FileInfo In mailFiles
                ' CopyTo without an overwrite flag throws if a file with the same name already
                ' exists in the target folder.
                mailFile.CopyTo(Path.Combine(newPathToMail, newMailId.ToString, mailFile.Name))
            Next
        End Sub
        ''' <summary>
        ''' Same lookup as GetCurrentPersonalPropertyPath, applied to a mail's folder: it returns
        ''' the existing folder path, creates and returns it, or returns String.Empty when creation
        ''' is not requested.
        ''' </summary>
        Private Shared Function GetCurrentFilesPath(ByVal mailId As Guid, ByVal createDirIfNotExist As Boolean, pathToMailFiles As String) As String
            Dim dir As New DirectoryInfo(pathToMailFiles)
            Dim mailDir As DirectoryInfo = dir.GetDirectories(mailId.ToString).FirstOrDefault(Function(d) d.Name = mailId.ToString)

            If mailDir Is Nothing Then
                If Not createDirIfNotExist Then Return String.Empty

                dir.CreateSubdirectory(mailId.ToString)

                Return Path.Combine(pathToMailFiles, mailId.ToString)
            End If

            Return mailDir.FullName
        End Function

        ''' <summary>
        ''' Resolves the procedure's correspondence folder through FileStorageBO and appends the
        ''' subfolder for the mail type. Only the path is combined here; the subfolder itself is not
        ''' created. Any mail type without a case returns String.Empty.
        ''' </summary>
        Public Shared Function GetMailFolderByMailType(ByVal manProcId As Guid, ByVal mailType As DBCommon.MailTypeEnum, localTrans As IDbTransaction) As String
            Dim mailFolder As String = FileStorageBO.CreateCorespondenceFolder(manProcId, localTrans)

            Dim result As String
            Select Case mailType
                Case DBCommon.MailTypeEnum.MailIn
                    result = System.IO.Path.Combine(mailFolder, "Входящие")
                Case DBCommon.MailTypeEnum.MailOut
                    result = System.IO.Path.Combine(mailFolder, "Исходящие")
                Case DBCommon.MailTypeEnum.Agreement
                    result = System.IO.Path.Combine(mailFolder, "Договоры")
                Case DBCommon.MailTypeEnum.Order
                    result = System.IO.Path.Combine(mailFolder, "Приказы")
                Case DBCommon.MailTypeEnum.Other
                    result = System.IO.Path.Combine(mailFolder, "Прочие")
                Case Else
                    result = String.Empty
            End Select

            Return result
        End Function

        ''' <summary>
        ''' DirectoryInfo.GetFiles throws if the folder does not exist, so callers must pass an
        ''' existing path.
        ''' </summary>
        Private Shared Function GetFilesInDirectory(ByVal pathToDirectory As String) As FileInfo()
            Dim mailFolderInfo As New IO.DirectoryInfo(pathToDirectory)

            Return mailFolderInfo.GetFiles()
        End Function

        ''' <summary>
        ''' Moves each assembly of the old procedure to the new one under a new id. It then passes
        ''' the old-to-new map, which lives only inside this call, to DuplicateAssemblyRepr.
        ''' </summary>
        Private Shared Sub DuplicateAssembly(
                                    ByVal OldManProcID As Guid,
                                    ByVal NewManProcID As Guid,
                                    ByVal dao As DAO.ManagerProcedureDAO,
                                    ByVal local_trans As IDbTransaction)
            Dim dAssembly As New DAO.AssemblyDAO(DB.g_Connection)
            Dim hAssembly As New AssemblyDS
            dAssembly.oleDBDA.SelectCommand = dAssembly.selectByManProcCommand
            dAssembly.oleDBDA.SelectCommand.Transaction = local_trans
            dAssembly.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(OldManProcID))
            dAssembly.oleDBDA.Fill(hAssembly)
            Dim oldNewAsemblyIdList As New Dictionary(Of Guid, Guid)
            For Each a As AssemblyDS.AssemblyRow In hAssembly.Assembly
                Dim old_assembly_id As Guid = a.assembly_id
                Dim new_assembly_id As Guid = Guid.NewGuid
                oldNewAsemblyIdList.Add(old_assembly_id, new_assembly_id)

                dao.moveAssemblyCommand.Transaction = local_trans
                dao.moveAssemblyCommand.Parameters.Clear()
                dao.moveAssemblyCommand.AddWithValue("@new_assembly_id", new_assembly_id)
                dao.moveAssemblyCommand.AddWithValue("@new_manproc_id", NewManProcID)
                dao.moveAssemblyCommand.AddWithValue("@old_assembly_id", old_assembly_id)
                dao.moveAssemblyCommand.ExecuteNonQuery()
            Next

            DuplicateAssemblyRepr(OldManProcID, NewManProcID, dao, local_trans, oldNewAsemblyIdList)
        End Sub

        Private Shared Sub DuplicateAssemblyRepr(
                                    ByVal OldManProcID As Guid,
                                    ByVal NewManProcID As Guid,
                                    ByVal dao As DAO.ManagerProcedureDAO,
                                    ByVal local_trans As IDbTransaction,
                                    ByVal oldNewAsemblyIdList As Dictionary(Of Guid, Guid))
        End Sub

        ''' <summary>
        ''' Fills registryTo from registryFrom for the procedure manproc_id. The optional Byte
        ''' arguments default to 0 and building_id to Guid.Empty, and 0 is read as "keep the source
        ''' value". The row gets a new registry_id and a null root_id, and _old_id keeps the source
        ''' id for later mapping.
        ''' </summary>
        Private Shared Sub Copy(ByVal registryFrom As CreditorRegistryDS.CreditorRegistryRow, ByVal registryTo As CreditorRegistryDS.CreditorRegistryRow, ByVal manproc_id As Guid, Optional ByVal building_id As Guid = Nothing, Optional newQueue As Byte = Nothing, Optional newPart As Byte = Nothing, Optional tr As IDbTransaction = Nothing)

            registryTo.ItemArray = registryFrom.ItemArray
            registryTo.registry_id = Guid.NewGuid
            registryTo.Setroot_idNull()

            registryTo.contact_id = registryFrom.contact_id

            ' Numbers are recomputed only when the queue or part changes, newQueue is non-zero and
            ' a transaction is given. For example, source queue 3 part 1 with newQueue 3, newPart
            ' 2 and tr set gets a new number_line and creditor_no. With newQueue 0 the source
            ' numbers are kept. The next numbers are looked up against the source row's procedure.
            If (newQueue <> registryFrom.queue OrElse newPart <> registryFrom.part) AndAlso newQueue <> Nothing AndAlso tr IsNot Nothing Then
                If Not registryFrom.Isnumber_lineNull Then
                    registryTo.number_line = CreditorRegistryBO.GetNextNumberLine(registryFrom.manproc_id, newQueue, newPart, building_id, tr)
                End If
                If Not registryFrom.Iscreditor_noNull Then
                    ' With a building, creditor_no comes from the building-specific sequence;
                    ' otherwise it comes from the procedure-wide sequence.
                    If building_id <> Guid.Empty Then
                        registryTo.creditor_no = CreditorRegistryBO.GetNextAvailableCreditorNumberForBuilding(registryFrom.manproc_id, building_id, tr)
                    Else
                        registryTo.creditor_no = CreditorRegistryBO.GetNextCreditorNumber(registryFrom.manproc_id, tr)
                    End If
                End If
            Else
                If Not registryFrom.Isnumber_lineNull Then
                    registryTo.number_line = registryFrom.number_line
                End If
                If Not registryFrom.Iscreditor_noNull Then
                    registryTo.creditor_no = registryFrom.creditor_no
                End If
            End If

            If Not registryFrom.Isdate_inNull Then registryTo.date_in = registryFrom.date_in
            registryTo.queue = registryFrom.queue
            ' The source queue is copied first, then replaced when newQueue is non-zero. Part
            ' works the same way, except that a null source part is left unset when newPart is 0.
            If newQueue <> Nothing Then
                registryTo.queue = newQueue
            End If
            If newPart = Nothing Then
                If Not registryFrom.IspartNull Then registryTo.part = registryFrom.part
            Else
                registryTo.part = newPart
            End If
            If Not registryFrom.IsnoteNull Then registryTo.note = registryFrom.note
            If Not registryFrom.Ismove_noteNull Then registryTo.move_note = registryFrom.move_note
            registryTo.is_moved = registryFrom.is_moved

            If Not registryFrom.IsnameNull Then registryTo.name = registryFrom.name
            If Not registryFrom.IsaddressNull Then registryTo.address = registryFrom.address
            If Not registryFrom.Isaddress_postNull Then registryTo.address_post = registryFrom.address_post
            If Not registryFrom.IsrequisitesNull Then registryTo.requisites = registryFrom.requisites
            If Not registryFrom.IsaccountNull Then registryTo.account = registryFrom.account
            If Not registryFrom.IsdirectorNull Then registryTo.director = registryFrom.director

            ' building_id is replaced only when the source row already has a building and a
            ' non-empty building_id was passed. Otherwise it keeps the value copied through
            ' ItemArray.
            If Not registryFrom.Isbuilding_idNull AndAlso building_id <> Guid.Empty Then registryTo.building_id = building_id

            registryTo.manproc_id = manproc_id
            registryTo._old_id = registryFrom.registry_id
        End Sub

        ''' <summary>
        ''' Fills claimTo from claimFrom under the new registry_id. _old_id records the source claim
        ''' so that DuplicateMailIn can translate the claim_id on mail into the new claim through
        ''' _old_id and _new_id.
        ''' </summary>
        Private Shared Sub Copy(ByVal claimFrom As CreditorRegistryDS.CreditorClaimRow, ByVal claimTo As CreditorRegistryDS.CreditorClaimRow, ByVal registry_id As Guid, Optional ByVal availabeLinkMortagagePropForNewProc As Boolean = False)
            'Не копируется claim_id!
            CreditorClaimBO.CloneFieldValue(claimFrom, claimTo)
            If Not claimFrom.Isclaim_noNull Then claimTo.claim_no = claimFrom.claim_no
            If Not claimFrom.Isclaim_ref_idNull Then claimTo.claim_ref_id = claimFrom.claim_ref_id
            If Not claimFrom.Isclaim_sumNull Then claimTo.claim_sum = claimFrom.claim_sum
            If Not claimFrom.Isnumber_lineNull Then claimTo.number_line = claimFrom.number_line
            If Not claimFrom.Iscommitment_idNull Then claimTo.commitment_id = claimFrom.commitment_id
            If Not claimFrom.IsstatusNull Then claimTo.status = claimFrom.status
            If Not claimFrom.Isman_proc_team_idNull Then claimTo.man_proc_team_id = claimFrom.man_proc_team_id
            ' is_mortgaged_property is copied only when the caller allows the mortgaged-property
            ' link in the new procedure. Otherwise claimTo keeps whatever value it holds after
            ' CloneFieldValue.
            If Not claimFrom.Isis_mortgaged_propertyNull Then
                If availabeLinkMortagagePropForNewProc Then
                    claimTo.is_mortgaged_property = claimFrom.is_mortgaged_property
                End If
            End If

            claimTo.registry_id = registry_id
            claimTo._old_id = claimFrom.claim_id
        End Sub
    End Class
End Namespace
