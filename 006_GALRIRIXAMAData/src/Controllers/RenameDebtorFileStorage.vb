' Renames a debtor's folders on disk after the debtor's name changes: each procedure folder, plus
' the debtor folder under every manager folder involved. Run builds a one-shot instance.
' DoRenameDebtorFolders then loads the debtor's procedure rows, fills two mutually inverse
' old-to-new path maps and performs the moves. Procedure mapping must come before debtor mapping
' because it caches the manager folder paths that the debtor step reads back. If any move fails,
' the moves already done are undone in reverse order and a DebtorFolderRenameException is thrown.
Imports System.IO
Imports GALRIRIX.AMA.Common

Namespace Controllers
    Friend Class RenameDebtorFileStorage
        Private _debtorId As Guid
        Private _newDebtorName As String
        Private _tr As IDbTransaction
        ''' <summary>
        ''' Maps each manager id to its folder path. It is filled while mapping procedure folders,
        ''' read by the debtor step, and created fresh on every run.
        ''' </summary>
        Private _managerFolders As Dictionary(Of Guid, String)

        Private _oldDebtorName As String
        Private _dsManProcedures As ManagerProcedureDS = Nothing

        Private _log As log4net.ILog = log4net.LogManager.GetLogger(GetType(RenameDebtorFileStorage))

        ''' <summary>
        ''' This is the only entry point, since the constructor is private, so every call works on
        ''' its own state. The optional transaction is passed to every data lookup.
        ''' </summary>
        Public Shared Sub Run(debtorId As Guid, oldDebtorName As String, newDebtorName As String, Optional tr As IDbTransaction = Nothing)
            Dim renameDebtorFileStor As New RenameDebtorFileStorage(debtorId, oldDebtorName, newDebtorName, tr)
            renameDebtorFileStor.DoRenameDebtorFolders()
        End Sub

        Private Sub New(debtorId As Guid, oldDebtorName As String, newDebtorName As String, Optional tr As IDbTransaction = Nothing)
            _debtorId = debtorId
            ' Both names go through the same normalization, so old and new paths are built the
            ' same way.
            _oldDebtorName = Util.NormalizeFileName(oldDebtorName)
            _newDebtorName = Util.NormalizeFileName(newDebtorName)
            _tr = tr
        End Sub

        Private Sub DoRenameDebtorFolders()
            Dim newFolderByOld As New Dictionary(Of String, String)
            Dim oldFolderByNew As New Dictionary(Of String, String)
            _managerFolders = New Dictionary(Of Guid, String)

            ' With no procedure rows, both maps stay empty and nothing is renamed, because the
            ' debtor step also takes its managers from these rows.
            _dsManProcedures = BO.ManagerProcedureBO.GetByDeptorId(_debtorId, _tr, Nothing)

            ' This must run first: FillDebtorMovePathDictionaries indexes _managerFolders directly
            ' and would throw KeyNotFoundException for a manager not cached here.
            FillProceduresMovePathDictionaries(newFolderByOld, oldFolderByNew)
            FillDebtorMovePathDictionaries(newFolderByOld, oldFolderByNew)

            RenameFolders(newFolderByOld, oldFolderByNew)
        End Sub

        Private Sub FillProceduresMovePathDictionaries(newFolderByOld As Dictionary(Of String, String), oldFolderByNew As Dictionary(Of String, String))
            For Each procRow As ManagerProcedureDS.ManagerProcedureRow In _dsManProcedures.ManagerProcedure
                Dim managerFolder As String = Nothing
                ' Each manager's folder path is fetched once per run, however many procedures
                ' share that manager.
                If _managerFolders.ContainsKey(procRow.manager_id) Then
                    managerFolder = _managerFolders(procRow.manager_id)
                Else
                    managerFolder = BO.FileStorageBO.GetManagerFolderPath(procRow.manager_id, _tr)
                    _managerFolders.Add(procRow.manager_id, managerFolder)
                End If
                Dim procOldFolder As String = Path.Combine(managerFolder, BO.FileStorageBO.CombineProcedureFolderName(_oldDebtorName, procRow.procedure_id, _tr))
                Dim procNewFolder As String = Path.Combine(managerFolder, BO.FileStorageBO.CombineProcedureFolderName(_newDebtorName, procRow.procedure_id, _tr))
                ' Only folders that exist are mapped, so a missing procedure folder is skipped
                ' silently. A duplicate raises InvalidOperationException before any folder is
                ' moved.
                If Directory.Exists(procOldFolder) Then
                    If oldFolderByNew.ContainsKey(procOldFolder) Then
                        Throw New InvalidOperationException([String].Format("Исходная папка процедуры '{0}' должна упоминаться 1 раз в списке на перенос файлов.", procOldFolder))
                    End If
                    If newFolderByOld.ContainsKey(procNewFolder) Then
                        Throw New InvalidOperationException([String].Format("Целевая папка процедуры '{0}' должна упоминаться 1 раз в списке на перенос файлов.", procNewFolder))
                    End If
                    ' The two maps are kept as exact inverses. The forward map drives the renames,
                    ' and the reverse map lets the rollback find the original name from a renamed
                    ' path.
                    newFolderByOld.Add(procOldFolder, procNewFolder)
                    oldFolderByNew.Add(procNewFolder, procOldFolder)
                End If
            Next
        End Sub

        Private Sub FillDebtorMovePathDictionaries(newFolderByOld As Dictionary(Of String, String), oldFolderByNew As Dictionary(Of String, String))
            Dim managerIds As New HashSet(Of Guid)()
            Dim procRow As ManagerProcedureDS.ManagerProcedureRow = Nothing

            ' Collects distinct managers, so each manager's debtor folder is handled once even
            ' when the debtor has several procedures with that manager.
            For Each procRow In _dsManProcedures.ManagerProcedure
                If Not managerIds.Contains(procRow.manager_id) Then
                    managerIds.Add(procRow.manager_id)
                End If
            Next

            For Each managerId As Guid In managerIds
                Dim managerFolder As String = _managerFolders(managerId)
                ' For both the old and the new name, the folder name is built first and then
                ' turned into a path.
                Dim debtorOldFolder As String = BO.FileStorageBO.GetDebtorFolderName(managerFolder, _oldDebtorName)
                debtorOldFolder = BO.FileStorageBO.GetDebtorFolderPath(debtorOldFolder)
                Dim debtorNewFolder As String = BO.FileStorageBO.GetDebtorFolderName(managerFolder, _newDebtorName)
                debtorNewFolder = BO.FileStorageBO.GetDebtorFolderPath(debtorNewFolder)
                If Directory.Exists(debtorOldFolder) Then
                    If newFolderByOld.ContainsKey(debtorOldFolder) Then
                        Throw New InvalidOperationException([String].Format("Исходная папка должника '{0}' должна упоминаться 1 раз в списке на перенос файлов.", debtorOldFolder))
                    End If
                    If oldFolderByNew.ContainsKey(debtorNewFolder) Then
                        Throw New InvalidOperationException([String].Format("Целевая папка должника '{0}' должна упоминаться 1 раз в списке на перенос файлов.", debtorNewFolder))
                    End If
                    newFolderByOld.Add(debtorOldFolder, debtorNewFolder)
                    oldFolderByNew.Add(debtorNewFolder, debtorOldFolder)
                End If
            Next
        End Sub

        Private Sub RenameFolders(newFolderByOld As Dictionary(Of String, String), oldFolderByNew As Dictionary(Of String, String))
            ' Holds the new paths of successful moves, so the rollback undoes them last-first.
            Dim completedFolders As New Stack(Of String)()

            Dim oldDirectory As String = Nothing
            Dim newDirectory As String = Nothing

            Try
                For Each oldDirectory In newFolderByOld.Keys
                    newDirectory = newFolderByOld(oldDirectory)
                    RenameFolder(oldDirectory, newDirectory)
                    ' The path is pushed only after the move returns, so a move that throws is not
                    ' part of the rollback.
                    completedFolders.Push(newDirectory)
                Next
            Catch ex As Exception
                While completedFolders.Any()
                    Dim returningFolder As String = completedFolders.Pop()
                    Dim returningFolderPrevName As String = oldFolderByNew(returningFolder)
                    ' A failed undo is logged and the loop goes on, so one stuck folder does not
                    ' stop the others from being restored.
                    Try
                        RenameFolder(returningFolder, returningFolderPrevName)
                    Catch innerEx As Exception
                        _log.[Error]([String].Format("Произошла ошибка при возвращении старого имени папок по должнику и процедурам должника. Папка '{0}' переименовывалась в '{1}'.", returningFolder, returningFolderPrevName), innerEx)
                    End Try
                End While

                ' oldDirectory and newDirectory still hold the pair being processed when the
                ' failure happened, and the original exception is kept as the inner one.
                Throw New DebtorFolderRenameException(oldDirectory, newDirectory, "Произошла ошибка при переименовании папок по должнику и процедурам должника.", ex)
            End Try
        End Sub

        Private Sub RenameFolder(oldFolder As String, newFolder As String)
            ' Both paths are made absolute so the comparisons below see them in the same form.
            oldFolder = Path.GetFullPath(oldFolder)
            newFolder = Path.GetFullPath(newFolder)
            ' A source that no longer exists is skipped without error, and identical paths leave
            ' the folder untouched.
            If Directory.Exists(oldFolder) Then
                Dim namesEquals As Boolean = [String].Equals(oldFolder, newFolder)
                ' This handles a case-only change, such as "ivanov" to "Ivanov", where the paths
                ' match ignoring case but differ ordinally. The folder goes through a temporary
                ' name in two moves instead of one.
                If [String].Equals(oldFolder, newFolder, StringComparison.OrdinalIgnoreCase) AndAlso Not namesEquals Then
                    ' переименование со сменой регистра - временно переименуем в _1
                    Dim tempFolder As Object = GetFolderNameWithSuffix(oldFolder)
                    Directory.Move(oldFolder, CStr(tempFolder))
                    Directory.Move(CStr(tempFolder), newFolder)
                ElseIf Not namesEquals Then
                    Directory.Move(oldFolder, newFolder)
                End If
            End If
        End Sub

        Private Function GetFolderNameWithSuffix(dir As String) As String
            ' Appends _1, _2 and so on until it finds an unused name. For example, if "X" and
            ' "X_1" exist, it returns "X_2". If dir itself does not exist, it comes back
            ' unchanged.
            Dim seq As Integer = 0
            Dim newName As String = dir
            Do While Directory.Exists(newName)
                seq += 1
                newName = String.Format("{0}_{1}", dir, seq)
            Loop
            Return newName
        End Function
    End Class
End Namespace
