Imports System.IO
Imports GALRIRIX.AMA.EFRSB.DB.DAO
Imports GALRIRIX.AMA.NameDeclension.Data
Imports GALRIRIX.AMA.NameDeclension.Core.Interfaces
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Common.DB
Imports GALRIRIX.AMA.Reports.CS
Imports GALRIRIX.AMA.Common.Analytics
Imports GALRIRIX.AMA.Common.Security
Imports GALRIRIX.AMA.Domain.BO
Imports GALRIRIX.AMA.Domain.DAO
Imports GALRIRIX.AMA.Domain.Entities
Imports GALRIRIX.AMA.Settings
Imports GALRIRIX.AMA.Dialogs
Imports GALRIRIX.AMA.NameDeclension.Infrastructure
Imports System.Diagnostics.CodeAnalysis

Namespace BO
    Partial Public Class ManagerProcedureBO


        Public Shared Function GetAllWithOpenFilter(filterOpenOnly As Boolean, Optional ByVal conn As IDbConnection = Nothing) As ManagerProcedureDS
            If conn Is Nothing Then
                conn = g_Connection
            End If
            Try
                Dim oDAO As New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(conn)
                Dim ds As New ManagerProcedureDS

                oDAO.oleDBDA.SelectCommand = oDAO.SelectAllCommand
                ' When filterOpenOnly is set, the filtered command replaces SelectAllCommand.
                ' Otherwise every procedure is loaded.
                If (filterOpenOnly = True) Then
                    oDAO.oleDBDA.SelectCommand = oDAO.SelectAllWithFilterClosedFilterCommand
                End If
                oDAO.oleDBDA.Fill(ds)

                ' Only this method and the GetByManagerId variants fill manager short names. The
                ' debtor, procedure-type and manProc lookups return rows exactly as loaded.
                FillManagerShortName(ds)

                Return ds

            Catch ex As Exception
                ' Every failure, including one from FillManagerShortName, reaches callers as
                ' BOException with the original exception as its inner exception.
                Throw New BOException("Ошибка при получении списка процедур", ex)
            End Try
        End Function

        Public Shared Function GetAll(ByVal ShowClosed As Boolean, Optional ByVal conn As IDbConnection = Nothing) As ManagerProcedureDS
            Try
                Dim ds As ManagerProcedureDS = GetAll(conn)
                Return FilterByClosed(ShowClosed, ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка процедур", ex)
            End Try
        End Function
        Public Shared Function GetCountClosed(conn As IDbConnection) As Integer
            Try
                Dim oDAO As New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(conn)
                Dim ret As Object = oDAO.selectCountClosed.ExecuteScalar()
                ' A NULL scalar is counted as zero closed procedures.
                If (IsDBNull(ret)) Then
                    Return 0
                End If
                Return CInt(ret)

            Catch ex As Exception
                Throw New BOException("Ошибка при получении количества закрытых процедур", ex)
            End Try
        End Function

        Public Shared Function GetManProcID(ByVal managerId As Guid, ByVal procedureTypeId As Guid, ByVal debtorId As Guid, Optional tr As IDbTransaction = Nothing) As Guid
            ' The command always runs on g_Connection, so any transaction passed in must have been
            ' opened on that connection.
            Dim dao As New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(g_Connection)
            Try
                If tr IsNot Nothing Then
                    dao.selectManProcIDCommand.Transaction = tr
                End If
                dao.selectManProcIDCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerId))
                dao.selectManProcIDCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureTypeId))
                dao.selectManProcIDCommand.AddWithValue("@deptor_id", DBCommon.DBValue(debtorId))

                Dim result As Object = dao.selectManProcIDCommand.ExecuteScalar()
                ' ExecuteScalar returns Nothing when no row matches and DBNull when the value is
                ' NULL. Both give Guid.Empty, so callers must test for Guid.Empty rather than
                ' expect an exception.
                If IsDBNull(result) OrElse IsNothing(result) Then
                    Return Guid.Empty

                Else
                    Return CType(result, Guid)
                End If

            Catch ex As Exception
                Throw New BOException("Ошибка при получении идентификатора процедуры", ex)

            End Try

        End Function

        ''' <summary>
        ''' Возвращает процедуру по идентификаторам связанных сущностей
        ''' </summary>
        ''' <param name="managerID">идентификатор арбитражного управляющего</param>
        ''' <param name="procedureID">идентификатор типа процедуры</param>
        ''' <param name="deptorID">идентификатор должника</param>
        ''' <returns>ДатаСет процедуры</returns>
        ''' <remarks>идентификаторы арбитражного управляющего, типа процедуры и должника 
        ''' образуют составной ключ таблицы ManagerProcedure выборка по какому-то одному 
        ''' или двум не имеет смысла, так как теоретически выборка вернет список записей</remarks>
        Overloads Shared Function GetById(ByVal managerID As Guid, _
                                 ByVal procedureID As Guid, _
                                 ByVal deptorID As Guid _
                                 ) As ManagerProcedureDS
            Return GetById(managerID, procedureID, deptorID, Nothing, Nothing)
        End Function

        ''' <summary>
        ''' Возвращает процедуру по идентификаторам связанных сущностей
        ''' </summary>
        ''' <param name="managerID">идентификатор арбитражного управляющего</param>
        ''' <param name="procedureID">идентификатор типа процедуры</param>
        ''' <param name="deptorID">идентификатор должника</param>
        ''' <returns>ДатаСет процедуры</returns>
        ''' <remarks>идентификаторы арбитражного управляющего, типа процедуры и должника 
        ''' образуют составной ключ таблицы ManagerProcedure выборка по какому-то одному 
        ''' или двум не имеет смысла, так как теоретически выборка вернет список записей</remarks>
        Overloads Shared Function GetById(ByVal managerID As Guid, _
                                 ByVal procedureID As Guid, _
                                 ByVal deptorID As Guid, conn As IDbConnection) As ManagerProcedureDS
            Return GetById(managerID, procedureID, deptorID, conn, Nothing)
        End Function

        ''' <summary>
        ''' Возвращает процедуру по идентификаторам связанных сущностей
        ''' </summary>
        ''' <param name="managerID">идентификатор арбитражного управляющего</param>
        ''' <param name="procedureID">идентификатор типа процедуры</param>
        ''' <param name="deptorID">идентификатор должника</param>
        ''' <returns>ДатаСет процедуры</returns>
        ''' <remarks>идентификаторы арбитражного управляющего, типа процедуры и должника 
        ''' образуют составной ключ таблицы ManagerProcedure выборка по какому-то одному 
        ''' или двум не имеет смысла, так как теоретически выборка вернет список записей</remarks>
        Overloads Shared Function GetById(ByVal managerID As Guid, _
                                 ByVal procedureID As Guid, _
                                 ByVal deptorID As Guid, tr As IDbTransaction) As ManagerProcedureDS
            Return GetById(managerID, procedureID, deptorID, Nothing, tr)
        End Function
        Public Shared Function GetAllWithDeposit(Optional tr As IDbTransaction = Nothing) As ManagerProcedureDS
            Dim ds As New ManagerProcedureDS()
            Dim oDAO As GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO = Nothing
            Try
                oDAO = New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(g_Connection)
                ' The deposit query uses today's local date at midnight, so the same call can
                ' return different rows before and after midnight.
                oDAO.oleDBDA.SelectCommand = oDAO.GetSelectDepositesCommand(Date.Now.Date)
                ' Assigning Nothing leaves the command outside any transaction. A non-null tr must
                ' belong to g_Connection, because the DAO is always built on it.
                oDAO.oleDBDA.SelectCommand.Transaction = tr
                oDAO.oleDBDA.Fill(ds)
                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка процедур с депозитами", ex)

            End Try
        End Function
        Public Shared Function GetAllWithDepositForLiteAndPro(managerId As Guid, Optional tr As IDbTransaction = Nothing) As ManagerProcedureDS
            Dim ds As New ManagerProcedureDS()
            Dim oDAO As GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO = Nothing
            Try
                oDAO = New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(g_Connection)
                oDAO.oleDBDA.SelectCommand = oDAO.GetSelectDepositesForLiteAndProCommand(Date.Now.Date, managerId)
                ' As in GetAllWithDeposit, the date is today's local date, the command always runs
                ' on g_Connection, and the rows are limited to managerId.
                oDAO.oleDBDA.SelectCommand.Transaction = tr
                oDAO.oleDBDA.Fill(ds)
                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении списка процедур с депозитами для ПРО и ЛАЙТ", ex)

            End Try
        End Function
        ''' <summary>
        ''' Возвращает процедуру по идентификаторам связанных сущностей
        ''' </summary>
        ''' <param name="managerID">идентификатор арбитражного управляющего</param>
        ''' <param name="procedureID">идентификатор типа процедуры</param>
        ''' <param name="deptorID">идентификатор должника</param>
        ''' <returns>ДатаСет процедуры</returns>
        ''' <remarks>идентификаторы арбитражного управляющего, типа процедуры и должника 
        ''' образуют составной ключ таблицы ManagerProcedure выборка по какому-то одному 
        ''' или двум не имеет смысла, так как теоретически выборка вернет список записей</remarks>
        Overloads Shared Function GetById(ByVal managerID As Guid, _
                                 ByVal procedureID As Guid, _
                                 ByVal deptorID As Guid, conn As IDbConnection, tr As IDbTransaction) As ManagerProcedureDS
            _opLog.WarnFormat("{0} GetById({1},{2},{3})", GetType(ManagerProcedureBO).Name, managerID, procedureID, deptorID)
            ' When conn is Nothing, g_Connection is used, and tr must then belong to it.
            If conn Is Nothing Then
                conn = g_Connection
            End If
            Try
                Dim oDAO As New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(conn)
                Dim ds As New ManagerProcedureDS
                oDAO.oleDBDA.SelectCommand = oDAO.SelectCommand
                If tr IsNot Nothing Then
                    oDAO.oleDBDA.SelectCommand.Transaction = tr
                End If

                oDAO.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerID))
                oDAO.SelectCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureID))
                oDAO.SelectCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorID))

                oDAO.oleDBDA.Fill(ds)

                Return ds

            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры", ex)
            End Try
        End Function

        ''' <summary>
        ''' Возвращает процедуру по манПросИД
        ''' </summary>
        Overloads Shared Function GetByManProcId(ByVal ManProcID As Guid) As ManagerProcedureDS
            Return GetByManProcId(ManProcID, Nothing, Nothing)
        End Function

        Overloads Shared Function GetByManProcId(ByVal ManProcID As Guid, conn As IDbConnection) As ManagerProcedureDS
            Return GetByManProcId(ManProcID, conn, Nothing)
        End Function
        Overloads Shared Function GetByManProcId(ByVal ManProcID As Guid, tr As IDbTransaction) As ManagerProcedureDS
            Return GetByManProcId(ManProcID, Nothing, tr)
        End Function
        ''' <summary>
        ''' Возвращает процедуру по манПросИД
        ''' </summary>
        Overloads Shared Function GetByManProcId(ByVal ManProcID As Guid, ByVal conn As IDbConnection, tr As IDbTransaction) As ManagerProcedureDS
            If (conn Is Nothing) Then
                conn = g_Connection
            End If
            ' Entry and completion are both logged at Warn level. An entry line with no matching
            ' completion line shows that the fill failed.
            _opLog.WarnFormat("{0} GetByManProcId({1})", GetType(ManagerProcedureBO).Name, ManProcID)
            Try
                Dim oDAO As New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(conn)
                Dim ds As New ManagerProcedureDS
                oDAO.oleDBDA.SelectCommand = oDAO.selectByManProcCommand
                If tr IsNot Nothing Then
                    oDAO.oleDBDA.SelectCommand.Transaction = tr
                End If
                oDAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))

                oDAO.oleDBDA.Fill(ds)
                _opLog.WarnFormat("Завершили {0}.GetByManProcId({1})", GetType(ManagerProcedureBO).Name, ManProcID)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры", ex)
            End Try
        End Function

        ''' <summary>
        ''' Проверяет, закрыта ли процедура с должником. Если одна из процедур открыта значит все открыты и процедура не закрыта.
        ''' </summary>
        Public Shared Function CheckDeptorClosed(ByVal deptorID As Guid) As Boolean
            Try
                Dim ds As ManagerProcedureDS = GetByDeptorId(deptorID)
                ' This filter is a DataTable expression applied to rows already loaded, not a
                ' second database query.
                Dim dr() As DataRow = ds.ManagerProcedure.Select("closed=false")
                ' The result is True when no open row exists, and that includes a debtor with no
                ' procedures at all.
                Return dr.Length <= 0
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры", ex)
            End Try
        End Function

        ''' <summary>
        ''' Возвращает процедуры по идентификатору управляющего
        ''' </summary>
        ''' <param name="managerID">идентификатор арбитражного управляющего</param>
        ''' <returns>ДатаСет процедуры</returns>
        ''' <remarks>метод взаимодействует с базой, производится запрос данных по процедурам управляющего</remarks>
        Public Shared Function GetByManagerId(ByVal managerID As Guid, Optional ByVal conn As IDbConnection = Nothing) As ManagerProcedureDS
            _log.DebugFormat("Начало. Выполняем запрос GetByManagerId - {0}", managerID)
            If conn Is Nothing Then
                conn = g_Connection
            End If
            Try

                Dim oDAO As New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(conn)
                Dim ds As New ManagerProcedureDS
                oDAO.oleDBDA.SelectCommand = oDAO.selectByManagerCommand
                oDAO.selectByManagerCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerID))
                oDAO.oleDBDA.Fill(ds)
                _log.Debug("Запрос выполнен")
                'получаем ФИО арбитражных управляющих
                FillManagerShortName(ds)

                _log.DebugFormat("Завершение. Выполняем запрос GetByManagerId - {0}", managerID)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры", ex)
            End Try
        End Function
        ''' <summary>
        ''' Возвращает процедуры по идентификатору управляющего
        ''' </summary>
        ''' <param name="managerID">идентификатор арбитражного управляющего</param>
        ''' <returns>ДатаСет процедуры</returns>
        ''' <remarks>метод взаимодействует с базой, производится запрос данных по процедурам управляющего</remarks>
        Public Shared Function GetByManagerIdWithOpenFilter(ByVal managerID As Guid, openOnly As Boolean, Optional ByVal conn As IDbConnection = Nothing) As ManagerProcedureDS
            _log.DebugFormat("Начало. Выполняем запрос GetByManagerId - {0}", managerID)
            If conn Is Nothing Then
                conn = g_Connection
            End If
            Try

                Dim oDAO As New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(conn)
                Dim ds As New ManagerProcedureDS
                oDAO.oleDBDA.SelectCommand = oDAO.selectByManagerCommand
                If(openOnly=True)    Then
                    oDAO.oleDBDA.SelectCommand=oDAO.selectByManagerWithOpenOnlyCommand
                End If
                ' The parameter goes onto whichever command was chosen above, so both the plain
                ' and the open-only command must declare @manager_id.
                oDAO.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerID))
                oDAO.oleDBDA.Fill(ds)
                _log.Debug("Запрос выполнен")
                'получаем ФИО арбитражных управляющих
                FillManagerShortName(ds)

                _log.DebugFormat("Завершение. Выполняем запрос GetByManagerId - {0}", managerID)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры", ex)
            End Try
        End Function
        Public Shared Function GetByManagerId(ByVal managerID As Guid, ByVal showClosed As Boolean, Optional ByVal conn As IDbConnection = Nothing) As ManagerProcedureDS
            Try
                Dim ds As ManagerProcedureDS = GetByManagerId(managerID, conn)
                Return FilterByClosed(showClosed, ds)
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры", ex)
            End Try
        End Function

        ''' <summary>
        ''' Возвращает процедуры по идентификатору должника
        ''' </summary>
        ''' <param name="deptorID">идентификатор должника</param>
        ''' <returns>ДатаСет процедуры</returns>
        ''' <remarks>метод взаимодействует с базой, производится запрос данных по процедурам 
        ''' в которых участвует должник</remarks>
        Public Shared Function GetByDeptorId(ByVal deptorID As Guid, Optional tr As IDbTransaction = Nothing, Optional conn As IDbConnection = Nothing) As ManagerProcedureDS
            Try
                ' When no connection is passed, g_Connection is used, and a transaction passed in
                ' must belong to whichever connection is in use.
                If conn Is Nothing Then conn = g_Connection
                Dim oDAO As New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(conn)
                Dim ds As New ManagerProcedureDS
                oDAO.oleDBDA.SelectCommand = oDAO.selectByDeptorCommand
                If (Not tr Is Nothing) Then
                    oDAO.oleDBDA.SelectCommand.Transaction = tr
                End If
                oDAO.selectByDeptorCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorID))
                oDAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры", ex)
            End Try
        End Function
        ''' <summary>
        ''' Возвращает процедуры по идентификаторам процедуры и должника
        ''' </summary>
        ''' <param name="deptorID">идентификатор должника</param>
        ''' <param name="procedureID">идентификатор типа процедуры</param>
        ''' <returns>ДатаСет процедуры</returns>
        ''' <remarks>метод взаимодействует с базой, производится запрос данных по процедурам 
        ''' в которых участвует должник и которые выполняются по какой-то процедуре</remarks>
        Public Shared Function GetByDeptorProcId(ByVal deptorID As Guid, ByVal procedureID As Guid) As ManagerProcedureDS
            ' Procedure type plus debtor is only part of the key, so several rows can come back,
            ' one for each manager.
            Try
                Dim oDAO As New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(g_Connection)
                Dim ds As New ManagerProcedureDS
                oDAO.oleDBDA.SelectCommand = oDAO.selectByDeptorProcCommand
                oDAO.selectByDeptorProcCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureID))
                oDAO.selectByDeptorProcCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorID))
                oDAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры", ex)
            End Try
        End Function

        ''' <summary>
        ''' Возвращает процедуру для указанного типа процедуры
        ''' </summary>
        ''' <param name="procedureID">идентификатор типа процедуры</param>
        ''' <returns> ДатаСет процедур с указаным типом процедуры </returns>
        Public Shared Function GetByProcedureId(ByVal procedureID As Guid) As ManagerProcedureDS
            Try
                Dim oDAO As New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(g_Connection)
                Dim ds As New ManagerProcedureDS
                oDAO.oleDBDA.SelectCommand = oDAO.selectByProcedureCommand
                oDAO.selectByProcedureCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureID))
                oDAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры", ex)
            End Try
        End Function
        ''' <summary>
        ''' Возвращает процедуру должника на которой работает управляющий
        ''' </summary>
        ''' <param name="managerID">идентификатор арбитражного управляющего</param>
        ''' <param name="deptorID">идентификатор должника</param>
        ''' <returns>ДатаСет процедуры</returns>
        Public Shared Function GetByManagerDeptorId(ByVal managerID As Guid, ByVal deptorID As Guid) As ManagerProcedureDS
            ' Manager plus debtor is only part of the key, so several rows can come back, one for
            ' each procedure type.
            Try
                Dim oDAO As New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(g_Connection)
                Dim ds As New ManagerProcedureDS
                oDAO.oleDBDA.SelectCommand = oDAO.selectByManagerDeptorCommand
                oDAO.selectByManagerDeptorCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerID))
                oDAO.selectByManagerDeptorCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorID))
                oDAO.oleDBDA.Fill(ds)
                Return ds
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедур", ex)
            End Try
        End Function

        ''' <summary>
        ''' Возвращает процедуры по идентификатору должника
        ''' </summary>
        ''' <param name="deptorID">идентификатор должника</param>
        ''' <returns>ДатаСет процедуры, к которым относится должник</returns>
        ''' <remarks>метод взаимодействует с базой, производится запрос данных по процедурам 
        ''' в которых участвует должник</remarks>
        Public Shared Function GetByDeptorId(ByVal deptorID As Guid, ByVal IsShowClosed As Boolean) As ManagerProcedureDS
            Try
                Dim ds As ManagerProcedureDS = GetByDeptorId(deptorID)

                'если в списке нужно отображать все процедуры то возвращаем результат
                If IsShowClosed Then
                    Return ds
                Else
                    'за пределом IsShowClosed отображаются только незакрытые процедуры
                    Dim retDS As New ManagerProcedureDS
                    'фильтрация по незакрытым процедурам
                    retDS.Merge(ds.ManagerProcedure.Select("closed=false"))
                    Return retDS
                End If
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедур", ex)
            End Try
        End Function

        ''' <summary>
        ''' Определяет есть ли процедура по должнику
        ''' </summary>
        ''' <param name="DeptorID">идентификатор должника</param>
        ''' <returns>True, False</returns>
        Public Shared Function ContainsDeptor(ByVal DeptorID As Guid) As Boolean
            Try
                Dim ds As ManagerProcedureDS = GetByDeptorId(DeptorID)
                ' Every procedure of the debtor is loaded just to count it. The result is True if
                ' at least one exists, whether it is closed or open.
                Return ds.ManagerProcedure.Count > 0
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры", ex)
            End Try
        End Function

        ''' <summary>
        ''' Определяет есть ли процедура у указанного управляющего
        ''' </summary>
        ''' <param name="ManagerID">идентификатор арбитражного управляющего</param>
        ''' <returns>True, False</returns>
        Public Shared Function ContainsManager(ByVal ManagerID As Guid) As Boolean
            Try
                ' This goes through GetByManagerId, so manager short names are filled before the
                ' count is taken.
                Dim ds As ManagerProcedureDS = GetByManagerId(ManagerID)
                Return ds.ManagerProcedure.Count > 0
            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры", ex)
            End Try
        End Function

        ''' <summary>
        ''' Производит поиск и возвращает список процедур в которых контрагент является судом, реестродержателем, заявителем, печатной организацией или  управляющей компанией.
        ''' </summary>
        ''' <param name="contactId">идентификатор контрагента</param>
        ''' <param name="field">Поле в котором проверяется контрагент: суд, реестродержатель,заявитель, печатная организация, управляющая компания</param>
        Public Shared Function ProcedureNamesByField(ByVal contactId As Guid, ByVal field As ManagerProcedureLinkTypes) As IEnumerable(Of String)

            Dim fieldName As String = String.Empty
            ' LawCourt maps to the plain contact_id column, while every other link type maps to a
            ' column named after its role.
            Select Case field
                Case ManagerProcedureLinkTypes.LawCourt
                    fieldName = "contact_id"
                Case ManagerProcedureLinkTypes.Rosreestr
                    fieldName = "rosreestr_id"
                Case ManagerProcedureLinkTypes.Declarant
                    fieldName = "declarant_id"
                Case ManagerProcedureLinkTypes.Newspaper
                    fieldName = "newspaper_contact_id"
                Case ManagerProcedureLinkTypes.RegistryOwner
                    fieldName = "owner_contact_id"
            End Select

            ' fieldName comes only from the Select Case above and never from input, so only one of
            ' five fixed column names is joined into the text. The contact id goes in as a
            ' parameter. A link type outside the five leaves fieldName empty, which makes the
            ' statement invalid, and the failure surfaces as BOException. LEFT JOIN keeps
            ' procedures whose debtor row is missing.
            Dim sql As String = "SELECT D.name AS name, MP.procedure_id AS procedure_id FROM ManagerProcedure MP LEFT JOIN Deptor D ON MP.deptor_id = D.deptor_id WHERE MP." & fieldName & "=@contact_id"

            Try
                Using command As IDbCommand = DB.g_Connection.CreateCommand()
                    command.CommandText = sql
                    command.AddWithValue("@contact_id", contactId)

                    Using reader = command.ExecuteReader()
                    Dim procedureNames As New List(Of String)
                    While reader.Read()
                        ' This performs one procedure-type lookup for each row read, so the cost
                        ' grows with the number of matching procedures.
                        Dim procedureType = DBCommon.GetProcedureType(CType(reader("procedure_id"), Guid), Nothing)
                        Dim currentProcedureName = DBCommon.GetShortCurrentProcedureName(procedureType)
                        Dim deptorName = reader("name")
                        ' Each entry has the form "debtor name, short procedure name". The list
                        ' follows reader order, because the query has no ORDER BY.
                        procedureNames.Add(deptorName + ", " + currentProcedureName)
                    End While
                    reader.Close()
                    Return procedureNames
                    End Using
                End Using
            Catch ex As Exception
                Throw New BOException("Произошла ошибка при получении имён процедур в которых контрагент является судом, реестродержателем, заявителем, печатной организацией или  управляющей компанией", ex)
            End Try
        End Function

        ''' <summary>
        '''  Определяет есть ли реестродержатель в процедурах
        ''' </summary>
        ''' <param name="contactID">идентификатор контрагента</param>
        ''' <returns>True,False</returns>
        ''' <remarks>метод взаимодействует с базой и выполняет запрос о наличии в 
        ''' таблице ManagerProcedure записей с заданным owner_contact_id</remarks>
        Public Shared Function ContainsRegistryOwner(ByVal contactID As Guid) As Boolean
            Dim dao As New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(g_Connection)
            Try
                dao.selectCountByRegistryOwnerCommand.AddWithValue("@contact_id", DBCommon.DBValue(contactID))
                Dim count As Object = dao.selectCountByRegistryOwnerCommand.ExecuteScalar
                Try
                    ' A result that CInt cannot convert, such as DBNull, is reported as False
                    ' instead of raising an error. Only a count above zero gives True.
                    Return CInt(count) > 0
                Catch ex As Exception
                    Return False
                End Try

            Catch ex As Exception
                Throw New BOException("Ошибка при получении процедуры", ex)
            End Try
        End Function


        ''' <summary>
        ''' Выполняет закрытие процедуры
        ''' </summary>
        ''' <param name="managerID">идентификатор арбитражного управляющего</param>
        ''' <param name="procedureID">идентификатор типа процедуры</param>
        ''' <param name="deptorID">идентификатор должника</param>
        ''' <param name="Closed">состояние Закрыта или нет, по умолчанию закрытие</param>
        ''' <remarks>метод взаимодействует с базой и переводит процедуру в состояние закрыто</remarks>
        Public Shared Sub CloseProcedure(ByVal managerID As Guid, _
                                         ByVal procedureID As Guid, _
                                         ByVal deptorID As Guid, _
                                         Optional ByVal Closed As Boolean = True)
            Dim oDAO As GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO = Nothing
            Dim manProcID As Guid = GetManProcID(managerID, procedureID, deptorID)

            ' This is read before the update, so it is the folder for the state the procedure is
            ' in now. The path is read again after the commit, and only a difference between the
            ' two paths triggers a move.
            Dim oldFolderPath As String = FileStorageBO.GetFolderByManProcId(manProcID, Nothing)
            Try

                oDAO = New GALRIRIX.AMA.Data.DAO.ManagerProcedureDAO(g_Connection)
                ' The update runs in its own ReadCommitted transaction on the DAO's connection.
                ' GetManProcID and the first folder lookup have already run outside it.
                oDAO.updateCloseProcedureCommand.Transaction = oDAO.conn.BeginTransaction(IsolationLevel.ReadCommitted)

                oDAO.updateCloseProcedureCommand.AddWithValue("@closed", DBCommon.DBValue(Closed))
                ' Closing stamps the current local time as the close date, and reopening sets it
                ' back to NULL. The date is therefore filled only while the procedure is closed.
                If (Closed = True) Then
                    oDAO.updateCloseProcedureCommand.AddParameterWithValue("@ama_procedure_close_date", DateTime.Now, DbType.DateTime)
                Else
                    oDAO.updateCloseProcedureCommand.AddParameterWithValue("@ama_procedure_close_date", DBNull.Value, DbType.DateTime)
                End If

                oDAO.updateCloseProcedureCommand.AddWithValue("@manager_id", DBCommon.DBValue(managerID))
                oDAO.updateCloseProcedureCommand.AddWithValue("@procedure_id", DBCommon.DBValue(procedureID))
                oDAO.updateCloseProcedureCommand.AddWithValue("@deptor_id", DBCommon.DBValue(deptorID))

                oDAO.updateCloseProcedureCommand.ExecuteNonQuery()
                ' The commit happens only after ExecuteNonQuery returns. Any failure up to here
                ' makes the catch throw BOException, so the folder step is never reached.
                oDAO.updateCloseProcedureCommand.Transaction.Commit()
            Catch ex As Exception
                If oDAO IsNot Nothing AndAlso oDAO.updateCloseProcedureCommand.Transaction IsNot Nothing Then
                    oDAO.updateCloseProcedureCommand.Transaction.Rollback()
                End If

                Throw New BOException("Ошибка при закрытии процедуры", ex)
            End Try

            'перенос файлов в архив
            Try
                ' Guid.Empty means GetManProcID found no row for the three ids. The update has
                ' still run, but there is no folder to move.
                If manProcID <> Guid.Empty Then
                    ' This is read after the commit, so it reflects the new closed value. When it
                    ' equals oldFolderPath, nothing is moved.
                    Dim newFolderPath As String = FileStorageBO.GetFolderByManProcId(manProcID, Nothing)

                    Try
                        ' A missing source folder is not treated as an error: the move is skipped
                        ' and the procedure stays closed or reopened as requested.
                        If newFolderPath <> oldFolderPath AndAlso Directory.Exists(oldFolderPath) Then
                            'если новая папка уже существует то надо её удалить
                            If Directory.Exists(newFolderPath) Then
                                Directory.Delete(newFolderPath, True)
                            End If

                            Directory.Move(oldFolderPath, newFolderPath)
                        End If

                    Catch ex As IOException
                        _log.Error(ex.Message, ex)
                        Alert.Warning(Nothing, "При переносе документов произошла ошибка. " + vbCrLf + "Файлы с документами не будут перенесены в архив.")
                    Catch ex As System.Security.SecurityException
                        _log.Error(ex.Message, ex)
                        Alert.Warning(Nothing, "Не удается переместить в архив " & newFolderPath & vbCrLf & "Нехватает прав у пользователя, обратитесь к системному администратору")
                    Catch ex As BOException
                        _log.Error(ex.Message, ex)
                        Alert.Warning(Nothing, ex.Message)
                    Catch ex As Exception
                        _log.Error(ex.Message, ex)
                        Throw New BOException("Ошибка при переносе из/в архив", ex)
                    End Try
                End If
            Catch ex As BOException
                Alert.Warning(Nothing, ex.Message)
            End Try
        End Sub

    End Class
End Namespace
