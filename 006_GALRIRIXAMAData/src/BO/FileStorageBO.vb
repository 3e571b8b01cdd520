' Builds and creates the folder layout of a file storage rooted at Settings.AConnectedFMRoot. The
' layout has a folder per manager, debtor folders under its "Файлы" section, procedure folders
' named from the debtor name plus the procedure short name, and fixed subfolders inside them. Most
' path methods look up manager, debtor or procedure records through ManagerBO, DeptorBO,
' ProcedureBO and ManagerProcedureBO, passing the optional transaction along, then join names with
' Path.Combine. Procedures whose record is closed are placed under the manager's "Архив" folder
' instead of directly under the manager folder. Create methods check each folder before creating
' it, so repeating a call only adds what is missing. Logs for data transfer live under the
' separate AFMRoot setting.
Imports System.Data
Imports System.IO
Imports System.Reflection

Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.Controllers

Namespace BO
	Public Class FileStorageBO

		''' <summary>
		''' MaxFolderpath minus MaxFmFolderpath minus the root length gives the number of
		''' debtor-name characters allowed in a procedure folder name. The result must exceed
		''' MinFmDeptor, or naming throws.
		''' </summary>
		Private Const MaxFolderpath As Integer = 247
		Private Const MaxFmFolderpath As Integer = 100
		Private Const MinFmDeptor As Integer = 3
		
		''' <summary>
		'''   Имя раздела в файловом хранилище для файлов должника
		''' </summary>
		''' <remarks></remarks>
		Private Const FOLDER_FILES As String = "Файлы"

		''' <summary>
		'''   Папка заявок на открытие спецсчетов
		''' </summary>
		''' <remarks></remarks>
		Private Const FOLDER_ACCOUNT_APPLICATIONS As String = "Заявки на открытие спецсчетов"
		Private Shared _log As log4net.ILog = log4net.LogManager.GetLogger(GetType(FileStorageBO))

		''' <summary>
		''' Returns the stored filestorage name of the first manager row, generating one when it is
		''' null or empty. The generated name is written into that row in memory only; nothing is
		''' saved here, so the row is left changed. An empty dataset yields String.Empty.
		''' </summary>
		Public Shared Function GetManagerFolderName(managerDs As ManagerDS, Optional trans As IDbTransaction = Nothing) As String
			Dim result As String
			If (managerDs.Manager.Count = 0) Then
				result = String.Empty
			Else
				Dim manager = managerDs.Manager(0)
				If (manager.IsfilestorageNull() OrElse String.IsNullOrEmpty(manager.filestorage)) Then
					manager.filestorage = GenerateManagerRootFolderName(manager, trans)
				End If
				result = manager.filestorage
			End If
			Return result
		End Function

		Public Shared Function GetManagerFolderName(managerId As Guid, Optional trans As IDbTransaction = Nothing) As String
			Dim mds As ManagerDS = ManagerBO.GetById(managerId, trans)
			Return GetManagerFolderName(mds, trans)
		End Function

		Public Shared Function GetManagerFolderPath(managerDs As ManagerDS, Optional trans As IDbTransaction = Nothing) As String
			' The manager folder name is relative, so the full path is rooted at AConnectedFMRoot.
			Return Path.Combine(AMA.Common.Settings.Instance.AConnectedFMRoot, GetManagerFolderName(managerDs, trans))
		End Function

        ''' <summary>
        ''' The applications folder sits directly under the storage root, outside every manager
        ''' folder, and is not created here.
        ''' </summary>
        Public Shared Function GetAccountApplicationFolderPath() As String
            Return Path.Combine(AMA.Common.Settings.Instance.AConnectedFMRoot, FOLDER_ACCOUNT_APPLICATIONS)
        End Function

		Public Shared Function GetManagerFolderPath(managerId As Guid, Optional trans As IDbTransaction = Nothing) As String
			'Получаем папку пользователя из базы
			Dim mds As ManagerDS = ManagerBO.GetById(managerId, trans)
			Return GetManagerFolderPath(mds, trans)
		End Function

        ''' <summary>
        ''' Fetches the manager itself rather than delegating to the Guid overload. The result is
        ''' "Личное" inside the manager folder and is not created here.
        ''' </summary>
        Public Shared Function GetManagerDocumentsFolderPath(managerId As Guid, Optional trans As IDbTransaction = Nothing) As String
            Dim managerFolderPath = GetManagerFolderPath(ManagerBO.GetById(managerId, trans), trans)
            Return Path.Combine(managerFolderPath, "Личное")
        End Function

		Public Shared Function CreateManagerFolder(managerDs As ManagerDS, Optional trans As IDbTransaction = Nothing) As String
			Dim managerFolderPath As String = GetManagerFolderPath(managerDs, trans)
			If (Not Directory.Exists(managerFolderPath)) Then
				Directory.CreateDirectory(managerFolderPath)
			End If
			Return managerFolderPath
		End Function

		''' <summary>
		'''   Подготовка папки перемещенного дела для менеджера
		''' </summary>
		''' <param name="managerId">Менеджер, для которого надо сделать архивный раздел</param>
		''' <returns>Полный путь к каталогу архивного дела</returns>
		''' <remarks></remarks>
		Public Shared Function InitArchFolder(managerId As Guid) As String
			' Returns the path of the existing or newly created "Архив" folder. This is the same
			' folder that receives closed procedures in GetProcedureFolderPath and
			' GetFolderByManProcId.
			Return CreateSpecFolder(managerId, "Архив", System.IO.FileAttributes.Normal).FullName
		End Function

		''' <summary>
		'''   Подготовка папки раздела для менеджера
		''' </summary>
		''' <param name="managerId">Менеджер для кот надо создать папку</param>
		''' <param name="specFolderName">папка раздела</param>
		''' <param name="setAtribute">атрибуты новой папки</param>
		''' <returns></returns>
		''' <remarks></remarks>
		Private Shared Function CreateSpecFolder(managerId As Guid, specFolderName As String, ByVal setAtribute As System.IO.FileAttributes) As DirectoryInfo
			' The attributes are overwritten on every call, even for an existing folder. Any flag
			' set on it earlier, such as hidden or read-only, is replaced by setAtribute.
			Dim archv As New DirectoryInfo(GetPathSpechFolder(managerId, specFolderName))
			If (Not archv.Exists) Then
				archv.Create()
			End If

			archv.Attributes = setAtribute
			Return archv
		End Function

		Public Shared Function InitDepositFolder(managerId As Guid) As String
			Return CreateSpecFolder(managerId, "Депозит", IO.FileAttributes.Normal).FullName
		End Function

		Private Shared Function GetPathSpechFolder(managerId As Guid, specFolderName As String, Optional trans As IDbTransaction = Nothing) As String
			Return Path.Combine(GetManagerFolderPath(managerId, trans), specFolderName)
		End Function

		''' <summary>
		''' Resolves the manager, debtor and procedure ids from the manager-procedure record and
		''' throws ArgumentException when that record is missing. The lookup passes no transaction.
		''' </summary>
		Public Shared Function GetProcedureFolderPath(manprocId As Guid) As String
            Dim mpds = ManagerProcedureBO.GetByManProcId(manprocId)
            If mpds.ManagerProcedure.Count > 0 Then
                Dim mp = mpds.ManagerProcedure(0)
                Return GetProcedureFolderPath(mp.manager_id, mp.deptor_id, mp.procedure_id)
            Else
                Throw New ArgumentException("Процедура с таким идентификатором не найдена")
            End If
        End Function

		''' <summary>
		'''   Возвращает папку процедуры должника менеджера
		''' </summary>
		''' <param name="managerID">Идентификатор менеджера</param>
		''' <returns>Папку процедуры должника менеджера</returns>
		Public Shared Function GetProcedureFolderPath(managerID As Guid, deptorID As Guid, procedureID As Guid, Optional trans As IDbTransaction = Nothing) As String
			' Fetched only to read closed. When no record exists, the procedure folder goes
			' directly under the manager folder.
			Dim mpds = ManagerProcedureBO.GetById(managerID, procedureID, deptorID, trans)
			Dim dfn As String = GetProcedureFolderName(deptorID, procedureID, trans)
			Dim mfp As String = GetManagerFolderPath(managerID, trans)
			If mpds.ManagerProcedure.Count > 0 AndAlso mpds.ManagerProcedure(0).closed Then
				mfp = Path.Combine(mfp, "Архив")
			End If
			' Only the parent is created here: the manager folder or its archive. The procedure
			' folder itself is left to callers such as CreateFileStorageFolders.
			If Not Directory.Exists(mfp) Then
				Directory.CreateDirectory(mfp)
			End If
			Return Path.Combine(mfp, dfn)
		End Function

		Public Shared Function GetDebtorFolderPathByDebtorId(debtorId As Guid, Optional tr As IDbTransaction = Nothing) As String
			Return GetDebtorFolderPath(GetDebtorFolderNameByDebtorId(debtorId, tr))
		End Function

        Public Shared Function GetDebtorFolderPathByManProcId(manprocId As Guid, Optional tr As IDbTransaction = Nothing) As String
            Return GetDebtorFolderPath(GetDebtorFolderNameByManProcId(manprocId, tr))
        End Function

        Public Shared Function GetDebtorFolderPath(debtorId As Guid, managerId As Guid, Optional tr As IDbTransaction = Nothing) As String
			Return GetDebtorFolderPath(GetDebtorFolderName(debtorId, managerId, tr))
		End Function

		Public Shared Function GetDebtorFolderPath(managerFolder As String, debtorName As String) As String
			Return GetDebtorFolderPath(GetDebtorFolderName(managerFolder, debtorName))
		End Function

        ''' <summary>
        ''' A rooted argument is returned as is. A relative one, such as the manager
        ''' folder\Файлы\debtor name built by GetDebtorFolderName, is placed under AConnectedFMRoot.
        ''' </summary>
        Public Shared Function GetDebtorFolderPath(ByVal debtorFolderName As String) As String
            Dim result As String

            If Not Path.IsPathRooted(debtorFolderName) Then
                result = Path.Combine(AMA.Common.Settings.Instance.AConnectedFMRoot, debtorFolderName)
            Else
                result = debtorFolderName
            End If

            Return result
        End Function

		''' <summary>
		''' Uses the first manager-procedure row returned for the debtor, so when several exist, the
		''' folder follows whichever comes back first. Returns String.Empty when the debtor has
		''' none.
		''' </summary>
		Public Shared Function GetDebtorFolderNameByDebtorId(debtorId As Guid, Optional tr As IDbTransaction = Nothing) As String
			Dim mpds = ManagerProcedureBO.GetByDeptorId(debtorId, tr, Nothing)
			If mpds.ManagerProcedure.Any Then
				Dim mp = mpds.ManagerProcedure(0)
				Return GetDebtorFolderName(mp.deptor_id, mp.manager_id, tr)
			End If

			Return String.Empty
		End Function

        Public Shared Function GetDebtorFolderNameByManProcId(manprocId As Guid, Optional tr As IDbTransaction = Nothing) As String
            Dim mpds = ManagerProcedureBO.GetByManProcId(manprocId, tr)
            If mpds.ManagerProcedure.Any Then
                Dim mp = mpds.ManagerProcedure(0)
                Return GetDebtorFolderName(mp.deptor_id, mp.manager_id, tr)
            End If

            Return String.Empty
        End Function

		Public Shared Function GetDebtorFolderName(debtorId As Guid, managerId As Guid, Optional tr As IDbTransaction = Nothing) As String
			' Works with the manager folder name rather than its path, so the result stays
			' relative until GetDebtorFolderPath roots it. An unknown debtor gives String.Empty.
			Dim managerFolder = GetManagerFolderName(managerId, tr)
			Dim dds As DeptorDS = DeptorBO.GetById(debtorId, tr)
			If dds.Deptor.Any Then
				Dim dr = dds.Deptor(0)
				Dim isph As Boolean = DeptorBO.IsPhysical(dr)
				Dim deptorName As String = dr.name
				Return GetDebtorFolderName(managerFolder, deptorName)
			Else
				Return String.Empty
			End If
		End Function

		''' <summary>
		'''   Возвращает Образование папки должника
		''' </summary>
		''' <param name="managerFolder">Папка менеджера</param>
		''' <param name="debtorName">Наименование должника</param>
		''' <returns></returns>
		Public Shared Function GetDebtorFolderName(managerFolder As String, debtorName As String) As String
			' Both parts are required: empty input raises ArgumentNullException instead of
			' producing a path that lacks a level.
			If String.IsNullOrEmpty(managerFolder) Then
				Throw New ArgumentNullException("managerFolder")
			End If

			If String.IsNullOrEmpty(debtorName) Then
				Throw New ArgumentNullException("debtorName")
			End If

			' Only characters invalid in paths are removed from the manager part. The debtor name
			' goes through Util.NormalizeFileName instead.
			For Each invChar As Char In Path.GetInvalidPathChars()
				managerFolder = managerFolder.Replace(invChar, "")
			Next

			debtorName = Util.NormalizeFileName(debtorName)

			Return Path.Combine(managerFolder, FOLDER_FILES, debtorName)
		End Function

		''' <summary>
		'''   Возвращает папку супруга должника
		''' </summary>
		''' <param name="managerId">Идентификатор менеджера</param>
		''' <param name="debtorId">Идентификатор должника</param>
		''' <param name="spouseId">Идентификатор супруга</param>
		''' <param name="tr"></param>
		''' <returns></returns>
		Public Shared Function GetSpouseFolderPath(managerId As Guid, debtorId As Guid, spouseId As Guid, Optional tr As IDbTransaction = Nothing) As String
			' Unlike the debtor-folder builders, this starts from the rooted manager path, so the
			' result is already absolute. A missing debtor raises ArgumentException.
			Dim managerFolder = GetManagerFolderPath(managerId, tr)
			Dim debtorName As String = Nothing
			Dim dds As DeptorDS = DeptorBO.GetById(debtorId, tr)
			If dds.Deptor.Count > 0 Then
				debtorName = dds.Deptor(0).name
			Else
				Throw New ArgumentException("Должник по заданному идентификатору должника не найден.")
			End If

			Return GetSpouseFolderPath(managerFolder, debtorName, spouseId)
		End Function

		''' <summary>
		'''   Возвращает папку супруга должника
		''' </summary>
		''' <param name="managerFolderPath">Полный путь к папке менеджера</param>
		''' <param name="debtorName">Наименование должника</param>
		''' <param name="spouseId">Идентификатор супруга</param>
		Public Shared Function GetSpouseFolderPath(managerFolderPath As String, debtorName As String, spouseId As Guid) As String
			' Format "N" writes the Guid as 32 hex digits without hyphens, so the folder name is
			' Супруг_ followed by those digits. The debtor-name part matches GetDebtorFolderName,
			' which places the spouse folder inside the debtor folder.
			Return Path.Combine(managerFolderPath, FOLDER_FILES, Util.NormalizeFileName(debtorName), String.Format("Супруг_{0}", spouseId.ToString("N")))
		End Function


		''' <summary>
		'''   Возвращает папку супруга должника
		''' </summary>
		''' <param name="debtorPath">Путь к папке должника</param>
		Public Shared Function GetSpouseFolderPath(debtorPath As String, spouseId As Guid) As String
			Return Path.Combine(debtorPath, String.Format("Супруг_{0}", spouseId.ToString("N")))
		End Function

        Public Shared Function GetProcedureFolderName(deptorId As Guid, procedureId As Guid, Optional trans As IDbTransaction = Nothing) As String
            ' Only when both ids are empty is String.Empty returned. Every other case either
            ' yields a name or throws.
            If (deptorId = Guid.Empty And procedureId = Guid.Empty) Then
                Return String.Empty
            End If
            Dim dds As DeptorDS = DeptorBO.GetById(deptorId, trans)
            If dds.Deptor.Count > 0 Then
                Dim procds = ProcedureBO.GetById(procedureId, trans, Nothing)
                If procds.Procedure.Count > 0 Then
                    '1. рассчитать максимальный размер наименования папки
                    '    (максимальная длина пути 259 минус длина пути до корня файлового хранилища 100 минус 12 (длинна пути \date\filestorage))
                    Dim nMaxFolderName As Integer = MaxFolderpath - MaxFmFolderpath - Settings.Instance.AConnectedFMRoot.Length

                    '2.проверить, чтобы длина пути была хотя бы 3 символа
                    If nMaxFolderName <= MinFmDeptor Then
                        ' Example: with a root of 40 characters, the debtor name may take 247 -
                        ' 100 - 40 = 107 characters, while a root of 144 leaves 3, which throws
                        ' here. The limit covers only the debtor name, not the ", " and procedure
                        ' short name appended after it.
                        Throw New Exception("Невозможно создать раздел в файловом хранилище")
                    End If

                    '3. если длина наименования с учетом аббревиатуры<длина максимальная, то название оставить как есть, если же больше, то обрезать по допустимую длину
                    Return Util.NormalizeFileName(Strings.Left(dds.Deptor(0).name, nMaxFolderName) + ", " + procds.Procedure(0).shortname)
                End If
            End If
            ' Reached when the debtor record or the procedure record is missing.
            Throw New Exception("Ошибка при получении информации по предприятию или процедуре")
        End Function

		''' <summary>
		'''  Получение имени папки процедуры должника.
		''' </summary>
		''' <param name="deptorName">Наименование должника</param>
		''' <param name="procedureId">Идентификатор процедуры</param>
		''' <param name="trans">Транзакция</param>
		''' <returns>Строка с именем папки процедуры</returns>
		Public Shared Function CombineProcedureFolderName(deptorName As String, procedureId As Guid, Optional trans As IDbTransaction = Nothing) As String
			' Same naming rule as GetProcedureFolderName, but it takes the debtor name as given
			' instead of reading it from the debtor record.
			Dim procds = ProcedureBO.GetById(procedureId, trans, Nothing)
			If procds.Procedure.Count > 0 Then
				'1. рассчитать максимальный размер наименования папки
				'    (максимальная длинна пути 259 минус длинна пути до корня файлового хранилища 100 минус 12 (длинна пути \date\filestorage))
				Dim nMaxFolderName As Integer = MaxFolderpath - MaxFmFolderpath - Settings.Instance.AConnectedFMRoot.Length

				'2.проверить, чтобы длинна пути была хотябы 3 символа
				If nMaxFolderName <= MinFmDeptor Then
					Throw New Exception("Невозможно создать раздел в файловом хранилище")
				End If

				'3. если длина наименования с учетом аббревиатуры<длина максимальная, то название оставить как есть, если же больше, то обрезать по допустимую длину
				Return Util.NormalizeFileName(Strings.Left(deptorName, nMaxFolderName) + ", " + procds.Procedure(0).shortname)
			Else
				Throw New Exception("Ошибка при получении информации по процедуре")
			End If
		End Function

		''' <summary>
		'''   Создание имени папки
		''' </summary>
		''' <param name="manager">менеджер</param>
		''' <param name="trans">Транзакция</param>
		''' <returns>Имя папки менеджера</returns>
		Public Shared Function GenerateManagerRootFolderName(ByVal manager As ManagerDS.ManagerRow, Optional trans As IDbTransaction = Nothing) As String
			' Short form: the last name, a space, then the trimmed, upper-cased first letter of
			' the first name, plus that of the middle name when present. The result is prefixed
			' with "Документы " and normalized. An empty or blank first name makes Chars(0) throw.
			Dim fs As String = manager.lastname
			fs += " " + manager.firstname.Trim.ToUpper.Chars(0)
			If (Not manager.IsmiddlenameNull) Then
				fs += manager.middlename.Trim.ToUpper.Chars(0)
			End If
			fs = Util.NormalizeFileName("Документы " + fs)
			'Проверка на уникальность
			If ManagerBO.CheckFileStorage(fs, manager.manager_id, trans) Then
				' When CheckFileStorage returns True for the short form, the full first name and
				' the untrimmed first letter of the middle name are used instead. This longer form
				' is not checked again.
				fs = Util.NormalizeFileName("Документы " + manager.lastname + " " + manager.firstname + If(manager.IsmiddlenameNull, "", " " + manager.middlename.Substring(0, 1)))
			End If
			Return fs
		End Function

		''' <summary>
		'''   Возвращает путь к папке процедуры
		''' </summary>
		''' <param name="manprocId"></param>
		''' <param name="trans"></param>
		''' <returns>Путь к папке процедуры</returns>
		Public Shared Function GetFolderByManProcId(manprocId As Guid, Optional trans As IDbTransaction = Nothing) As String
			' Row 0 is read without a count check, so an unknown id fails with an exception here.
			' Otherwise this mirrors the four-argument GetProcedureFolderPath.
			Dim mpds As ManagerProcedureDS = ManagerProcedureBO.GetByManProcId(manprocId, trans)
			Dim dfn As String = GetProcedureFolderName(mpds.ManagerProcedure(0).deptor_id, mpds.ManagerProcedure(0).procedure_id, trans)
			Dim mfp As String = GetManagerFolderPath(mpds.ManagerProcedure(0).manager_id, trans)

			If (mpds.ManagerProcedure(0).closed) _
			Then mfp = Path.Combine(mfp, "Архив")

			If Not Directory.Exists(mfp) Then Directory.CreateDirectory(mfp)

			Return Path.Combine(mfp, dfn)
		End Function

		''' <summary>
		'''   Создание папок Денежные операции
		''' </summary>
		''' <param name="manProcId"></param>
		''' <param name="trans"></param>
		''' <returns>Путь к созданной директории</returns>
		Public Shared Function CreateMoneyOperationFolder(manProcId As Guid, Optional trans As IDbTransaction = Nothing) As String
			' Directory.CreateDirectory also creates missing parents, so this builds the procedure
			' folder too if it does not exist yet.
			Dim dfn As String = GetFolderByManProcId(manProcId, trans)
			Dim fn As String = Path.Combine(dfn, "Денежные операции")
			' A new folder gets all three subfolders at once. An existing one only gets the
			' subfolders it lacks, so repeated calls change nothing further.
			If Not Directory.Exists(Path.Combine(dfn, "Денежные операции")) Then
				Directory.CreateDirectory(fn)
				Directory.CreateDirectory(Path.Combine(fn, "Расходы"))
				Directory.CreateDirectory(Path.Combine(fn, "Доходы"))
				Directory.CreateDirectory(Path.Combine(fn, "Переносы"))
			Else
				If Not Directory.Exists(Path.Combine(fn, "Расходы")) Then
					Directory.CreateDirectory(Path.Combine(fn, "Расходы"))
				End If
				If Not Directory.Exists(Path.Combine(fn, "Доходы")) Then
					Directory.CreateDirectory(Path.Combine(fn, "Доходы"))
				End If
				If Not Directory.Exists(Path.Combine(fn, "Переносы")) Then
					Directory.CreateDirectory(Path.Combine(fn, "Переносы"))
				End If
			End If
			Return fn
		End Function


		Public Shared Function CreateCorespondenceFolder(manProcId As Guid, Optional trans As IDbTransaction = Nothing) As String
			Dim dfn As String = GetFolderByManProcId(manProcId, trans)
			Dim fn As String = Path.Combine(dfn, "Корреспонденция")
			' Same pattern as the money-operations folder, with five subfolders.
			If Not Directory.Exists(Path.Combine(dfn, "Корреспонденция")) Then
				Directory.CreateDirectory(fn)
				Directory.CreateDirectory(Path.Combine(fn, "Входящие"))
				Directory.CreateDirectory(Path.Combine(fn, "Исходящие"))
				Directory.CreateDirectory(Path.Combine(fn, "Договоры"))
				Directory.CreateDirectory(Path.Combine(fn, "Приказы"))
				Directory.CreateDirectory(Path.Combine(fn, "Прочие"))
			Else
				If Not Directory.Exists(Path.Combine(fn, "Входящие")) Then
					Directory.CreateDirectory(Path.Combine(fn, "Входящие"))
				End If
				If Not Directory.Exists(Path.Combine(fn, "Исходящие")) Then
					Directory.CreateDirectory(Path.Combine(fn, "Исходящие"))
				End If
				If Not Directory.Exists(Path.Combine(fn, "Договоры")) Then
					Directory.CreateDirectory(Path.Combine(fn, "Договоры"))
				End If
				If Not Directory.Exists(Path.Combine(fn, "Приказы")) Then
					Directory.CreateDirectory(Path.Combine(fn, "Приказы"))
				End If
				If Not Directory.Exists(Path.Combine(fn, "Прочие")) Then
					Directory.CreateDirectory(Path.Combine(fn, "Прочие"))
				End If
			End If
			Return fn
		End Function

		Public Shared Function CreateEfirMessageFolder(manProcId As Guid, Optional trans As IDbTransaction = Nothing) As String
			Dim dfn As String = GetFolderByManProcId(manProcId, trans)
			Dim fn As String = Path.Combine(dfn, "Сообщения на ЕФРСБ")
			' Only the folder itself is created; it has no subfolders.
			If Not Directory.Exists(Path.Combine(dfn, "Сообщения на ЕФРСБ")) Then
				Directory.CreateDirectory(fn)
			End If
			Return fn
		End Function

		''' <summary>
		'''   Создание структуры файлового хранилища менеджера
		''' </summary>
		''' <returns></returns>
		Public Shared Function CreateFileStorageFolders(managerId As Guid, debtorId As Guid, procedureTypeId As Guid) As Boolean
			'Папки должника
			Dim debt As String() = New String() _
				{"Общие", "Корреспонденция", "Договоры", "Приказы", "Исковые заявления", "Торги", "Собрания кредиторов", "Комитет кредиторов", "Собрания работников", "Отчеты", "Инвентаризация"}

			' procedureTypeId is passed as the procedure id, so the folder name and the archive
			' placement come from that procedure record. The method returns True whenever no
			' exception escapes.
			Dim mf As String = GetProcedureFolderPath(managerId, debtorId, procedureTypeId)

			If Not Directory.Exists(mf) Then
				Directory.CreateDirectory(mf)
			End If
			Dim tst As String

			' Each name in debt becomes a direct subfolder of the procedure folder, and folders
			' that already exist are left alone.
			For Each tst In debt
				Dim fn As String = Path.Combine(mf, tst)
				If Not Directory.Exists(fn) Then
					Directory.CreateDirectory(fn)
				End If
			Next

			Return True
		End Function

		''' <summary>
		'''   Создание папки журналов обновлений
		''' </summary>
		Public Shared Sub CreateDataTransferLogsFolder()
			Dim fullPath = GetDataTransferLogsPath()

			If Not Directory.Exists(fullPath) Then
				Directory.CreateDirectory(fullPath)
			End If
		End Sub

		Public Shared Function GetDataTransferLogsPath() As String
			' Uses AFMRoot rather than AConnectedFMRoot. A relative setting is resolved against
			' the folder of the executing assembly, not the current directory.
			Dim rootPath As String = Settings.Instance.AFMRoot
			If Not Path.IsPathRooted(rootPath) Then
				rootPath = Path.Combine(Path.GetDirectoryName(Assembly.GetExecutingAssembly().Location), rootPath)
			End If
			Dim folderName As String = "Журналы обновлений"
			Return Path.Combine(rootPath, folderName)
		End Function

		''' <summary>
		'''   Создание папки Имущество гражданина
		''' </summary>
		''' <param name="manProcId"></param>
		''' <param name="trans"></param>
		Public Shared Sub CreatePersonalPropertyFolder(manProcId As Guid, Optional trans As IDbTransaction = Nothing)
			' GetPersonalPropertyFolderPath declares no return type and so returns Object, hence
			' the CStr.
			Dim fullPath As String = CStr(GetPersonalPropertyFolderPath(manProcId))
			If Not Directory.Exists(fullPath) Then
				Directory.CreateDirectory(fullPath)
			End If
		End Sub

		Public Shared Function GetPersonalPropertyFolderPath(manProcId As Guid, Optional trans As IDbTransaction = Nothing)
			Dim dfn As String = GetFolderByManProcId(manProcId, trans)
			Dim fn As String = "Имущество гражданина"
			Return Path.Combine(dfn, fn)
		End Function

		''' <summary>
		'''   Rename all debtor folders to new debtor name, based on debtorId.
		'''   Rename "debtor folder", "debtor folder in manager ownership folder" ("Дело"), "debtor folder in manager archive"
		'''   Во время переименования происходит два связанных действия: переподключение к серверу и переименование папок, если это удастся,
		'''   то в случае ошибки переуказываем пути в базе, а если не удастся, то выводим сообщение. В любом случае выкидывается исключение.
		'''   Если путь не был найден на диске, то путь в базе не изменяется
		''' </summary>
		Public Shared Sub RenameDebtorFolders(debtorId As Guid, oldDebtorDirName As String, newDebtorDirName As String, Optional tr As IDbTransaction = Nothing)
			' Forwards all arguments unchanged, transaction included, so every renaming step
			' happens inside RenameDebtorFileStorage.Run.
			RenameDebtorFileStorage.Run(debtorId, oldDebtorDirName, newDebtorDirName, tr)
		End Sub

		''' <summary>
		'''   Возвращает полный путь к папке Исходящие
		''' </summary>
		''' <param name="manProcId"></param>
		Public Shared Function GetOutcomesPath(manProcId As Guid) As String
			' Creates only Корреспонденция and its Исходящие subfolder, not the other subfolders
			' CreateCorespondenceFolder makes, and returns the Исходящие path.
			Dim dfn As String = GetFolderByManProcId(manProcId)
			Dim corrFolderPath As String = Path.Combine(dfn, "Корреспонденция")
			If Not Directory.Exists(corrFolderPath) Then
				Directory.CreateDirectory(corrFolderPath)
				Directory.CreateDirectory(Path.Combine(corrFolderPath, "Исходящие"))
			Else
				If Not Directory.Exists(Path.Combine(corrFolderPath, "Исходящие")) Then
					Directory.CreateDirectory(Path.Combine(corrFolderPath, "Исходящие"))
				End If
			End If
			Return Path.Combine(corrFolderPath, "Исходящие")
		End Function

		Public Shared Function GetWorkerOrdersPath(manProcId As Guid) As String
			' Same pattern as GetOutcomesPath, for Приказы\Работники. Neither method takes a
			' transaction, so the manager-procedure lookup runs outside any open one.
			Dim dfn As String = GetFolderByManProcId(manProcId)
			Dim docFolderPath As String = Path.Combine(dfn, "Приказы")
			If Not Directory.Exists(docFolderPath) Then
				Directory.CreateDirectory(docFolderPath)
				Directory.CreateDirectory(Path.Combine(docFolderPath, "Работники"))
			Else
				If Not Directory.Exists(Path.Combine(docFolderPath, "Работники")) Then
					Directory.CreateDirectory(Path.Combine(docFolderPath, "Работники"))
				End If
			End If
			Return Path.Combine(docFolderPath, "Работники")
		End Function
	End Class
End Namespace
