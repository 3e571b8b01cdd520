' Reads creditor claims for a bankruptcy case through CreditorClaimDAO: list methods fill a
' caller-supplied CreditorRegistryDS, and number, sum and count methods read one scalar. Each
' method builds its own DAO on the shared DB.g_Connection and picks one of the DAO's prepared
' select commands, sometimes adding conditions to its text. It then binds parameters in the order
' of the query's placeholders, since OleDb binds by position rather than by name. Sum and count
' methods that have a joint-creditor (group) counterpart add that result to their own, and the
' numbering methods return one more than the scalar the query yields. Failures are rethrown as
' BOException with the original kept as inner exception.
Imports System.Data
Imports System.Data.OleDb
Imports log4net
Imports GALRIRIX.AMA.Data.DTO
Imports GALRIRIX.AMA.Data.DAO

Namespace BO
Partial Public Class CreditorClaimBO

    ''' <summary>
    ''' Получить список включённых требований/
    ''' </summary>
    ''' <param name="ds"></param>
    ''' <param name="manproc_id">ID дела o банкротстве</param>
    ''' <remarks></remarks>
    Public Shared Sub GetListIncludedByManProcId(ByVal ds As CreditorRegistryDS, ByVal CalculateRestDate As Date, ByVal manproc_id As Guid)
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            DAO.oleDBDA.SelectCommand = DAO.selectAllForAssemblyByManprocIdCommand

            ' The base query takes only the case parameter. The added conditions keep claims with
            ' no claim_ref_id, marked included, with no exclusion date, that are the root of their
            ' chain (root_id equals their own id) and not archived.
            DAO.oleDBDA.SelectCommand.CommandText += " AND claim_ref_id IS NULL AND CC.include=true AND CC.exclude_date IS NULL"
            DAO.oleDBDA.SelectCommand.CommandText += " AND CC.root_id=CC.claim_id AND CC.is_archive=False"

            ' Bound after the text is extended, which keeps the order right because the added
            ' conditions bring no placeholders of their own.
            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(manproc_id))

            DAO.oleDBDA.Fill(ds)

            ' Runs after Fill so that CalculateClaimRestSum receives the loaded claims together
            ' with CalculateRestDate.
            CalculateClaimRestSum(True, ds, CalculateRestDate, False)

        Catch ex As Exception
            ' Any failure, including one raised inside the rest calculation, is wrapped here.
            Throw New BOException("Ошибка при получении списка включённых требований", ex)
        End Try
    End Sub


    ''' <summary>
    ''' Получить список данных кредиторов объекта строительства
    ''' </summary>
    ''' <param name="RegistryID">ID реестра требований кредиторов</param>
    ''' <param name="ds"></param>
    ''' <remarks></remarks>
    Public Shared Sub GetListForBuildingByRegistryID(ByVal RegistryID As Guid, ByVal ds As CreditorRegistryDS)
        Try
            ' Loads the registry through GetListByRegistryID with fixed flags and Date.MinValue as
            ' the date. CalculateIsHistoryForBuilding then works on the same dataset, so it must
            ' come after the load.
            GetListByRegistryID(RegistryID, False, ds, False, False, Date.MinValue, False)
            CalculateIsHistoryForBuilding(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка данных кредитора объекта стоительства", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Получить список данных кредитора
    ''' </summary>
    ''' <param name="RegistryID">ID реестра требований кредиторов</param>
    ''' <param name="ds"></param>
    ''' <remarks></remarks>
    Public Shared Sub GetListByRegistryIDAll(ByVal RegistryID As Guid, ByVal ds As CreditorRegistryDS, Optional tr As IDbTransaction = Nothing)
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            ' No extra filter or calculation is applied here: the registry's rows are loaded as
            ' the prepared query returns them.
            DAO.oleDBDA.SelectCommand = DAO.selectByRegistryIDCommand
            ' With a transaction, the read runs inside the caller's transaction and so sees its
            ' uncommitted writes.
            If Not (tr Is Nothing) Then
                DAO.oleDBDA.SelectCommand.Transaction = tr
            End If

            DAO.oleDBDA.SelectCommand.AddWithValue("@registry_id", DBValue(RegistryID))

            DAO.oleDBDA.Fill(ds)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка данных кредитора", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Получить список требований начисленных на доли
    ''' </summary>
    ''' <param name="ClaimRefID">ID требования, от которого запатентовано</param>
    ''' <param name="ds"></param>
    ''' <remarks></remarks>
    Public Shared Sub GetListByClaimRefID(ByVal ClaimRefID As Guid, ByVal ds As CreditorRegistryDS, Optional ByVal tr As IDbTransaction = Nothing)
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            ' Loads the claims whose claim_ref_id equals ClaimRefID, the rows that
            ' GetListIncludedByManProcId leaves out with its claim_ref_id IS NULL condition.
            DAO.oleDBDA.SelectCommand = DAO.selectByClaimRefIDCommand
            If Not (tr Is Nothing) Then
                DAO.oleDBDA.SelectCommand.Transaction = tr
            End If
            DAO.oleDBDA.SelectCommand.AddWithValue("@claim_ref_id", DBValue(ClaimRefID))
            DAO.oleDBDA.Fill(ds)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка требований", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Получить следующий номер требования
    ''' </summary>
    ''' <param name="ManProcID">ID дела о банкротстве</param>
    ''' <param name="BuildingId">ID объекта строительства</param>
    ''' <param name="QueueNo">Номер очереди</param>
    ''' <param name="tr">Транзакции</param>
    ''' <returns>Номер требования</returns>
    ''' <remarks></remarks>
    Public Shared Function GetNextNumber(ByVal ManProcID As Guid, ByVal BuildingID As Guid, ByVal QueueNo As Byte, Optional ByVal tr As IDbTransaction = Nothing) As Int64
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            ' Comparing a Guid with Nothing tests for Guid.Empty. An empty BuildingID numbers
            ' across the whole case and queue, and any other value restricts the numbering to that
            ' building.
            Dim useBuilding As Boolean = (BuildingID <> Nothing)
            DAO.oleDBDA.SelectCommand = DAO.selectNextNumberCommand
            If Not (tr Is Nothing) Then
                ' selectNextNumberCommand is the object just assigned as SelectCommand, so the
                ' transaction lands on the command that actually runs.
                DAO.selectNextNumberCommand.Transaction = tr
            End If
            If useBuilding Then
                ' Added at the end so its placeholder lines up with the building parameter, which
                ' is bound last after the case and queue.
                DAO.oleDBDA.SelectCommand.CommandText += " AND CR.building_id=?"
            End If

            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            DAO.oleDBDA.SelectCommand.AddWithValue("@queue", DBValue(QueueNo))
            If useBuilding Then DAO.oleDBDA.SelectCommand.AddWithValue("@building_id", BuildingID)

            ' ExecuteScalar returns the first column of the first row, or Nothing when no row
            ' comes back.
            Dim Res As Object = DAO.oleDBDA.SelectCommand.ExecuteScalar()

            Try
                ' A DBNull result gives 1. Nothing also gives 1, because CLng turns it into 0. Any
                ' other value is incremented, so 7 gives 8. A value that fails to convert falls
                ' back to 1 through the inner Catch instead of raising.
                If IsDBNull(Res) Then Return 1
                Return CLng(Res) + 1
            Catch
                Return 1
            End Try

        Catch ex As Exception
            Throw New BOException("Ошибка при получении следующего номера требования", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получить следующий номер записи
    ''' </summary>
    ''' <param name="ManProcID">ID дела о банкротстве</param>
    ''' <param name="QueueNo">Номер очереди</param>
    ''' <returns>Номер записи</returns>
    ''' <remarks></remarks>
    Public Shared Function GetNextNumberLine(ByVal ManProcID As Guid, ByVal QueueNo As Byte, ByVal Part As Byte, ByVal BuildingID As Guid, Optional tr As IDbTransaction = Nothing) As Int64
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            ' As in GetNextNumber, Guid.Empty means no building restriction.
            Dim useBuilding As Boolean = (BuildingID <> Nothing)
            ' Part is a Byte, so Nothing means 0. Part 0 always uses the general line query,
            ' whatever the queue.
            If Part = Nothing Then
                DAO.oleDBDA.SelectCommand = DAO.selectNextNumberLineCommand
            Else
                ' For queue 10, part 3 takes the percent-claims query, while part 1 falls through
                ' to the general query. In queue 2, any nonzero part that did not match this
                ' branch takes the queue-2 query.
                If QueueNo = 3 Or QueueNo = 10 Or QueueNo = 43 Or QueueNo = 44 Or QueueNo = QUEUE_PRIOR_LIQUIDATION_QUOTA Then
                    If Part = 3 Then
                        DAO.oleDBDA.SelectCommand = DAO.selectNextNumberLineForPercentClaimsCommand
                        ' The jump leaves the Else block so that the queue check below cannot
                        ' overwrite the percent-claims command.
                        GoTo skip
                    End If
                End If
                If QueueNo = 2 Then
                    DAO.oleDBDA.SelectCommand = DAO.selectNextNumberLine2Command
                Else
                    DAO.oleDBDA.SelectCommand = DAO.selectNextNumberLineCommand
                End If
            End If
skip:
            If useBuilding AndAlso DAO.oleDBDA.SelectCommand Is DAO.selectNextNumberLineCommand Then
                ' The name @building_id does not matter to OleDb. The condition is appended
                ' last to the general query, whose three placeholders take manproc_id, queue
                ' and part, so it lines up with the parameter added last below. The queue-2 and
                ' percent-claims queries have fewer placeholders and number across buildings.
                DAO.oleDBDA.SelectCommand.CommandText &= " AND CR.building_id=@building_id"
            End If
            ' Attached only after the choice is made, because the branches assign different
            ' command objects.
            If Not (tr Is Nothing) Then
                DAO.oleDBDA.SelectCommand.Transaction = tr
            End If
            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            DAO.oleDBDA.SelectCommand.AddWithValue("@queue", DBValue(QueueNo))
            DAO.oleDBDA.SelectCommand.AddWithValue("@part", DBValue(Part))
            If useBuilding Then DAO.oleDBDA.SelectCommand.AddWithValue("@building_id", BuildingID)
            Dim Res As Object = DAO.oleDBDA.SelectCommand.ExecuteScalar()

            Try
                ' Same result rule as GetNextNumber: DBNull, Nothing or a value that fails to
                ' convert gives 1, and anything else is incremented by one.
                If IsDBNull(Res) Then Return 1
                Return CLng(Res) + 1
            Catch
                Return 1
            End Try
        Catch ex As Exception
            Throw New BOException("Ошибка при получении следующего номера записи", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получить список требований на дату
    ''' </summary>
    ''' <param name="ManProcID"></param>
    ''' <param name="QueueNo"></param>
    ''' <param name="ToDate"></param>
    ''' <param name="IncludePart">Часть в которую ндо включить требования</param>
    ''' <param name="ds"></param>
    ''' <remarks></remarks>
    Public Shared Sub GetListByDate(ByVal ManProcID As Guid, ByVal QueueNo As Byte, ByVal ToDate As Date, ByVal ExcludePart As Byte, ByVal IncludePart As Byte, ByVal ds As CreditorRegistryDS)
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            ' Part stays 0 when neither part is given, and 0 is still bound as @part.
            Dim Part As Byte = Nothing
            ' ExcludePart takes precedence: with ExcludePart 2 and IncludePart 1 the exclude query
            ' runs with part 2. The plain date query runs only when both are 0.
            If ExcludePart > 0 Then
                DAO.oleDBDA.SelectCommand = DAO.selectByDateExcludeCommand
                Part = ExcludePart
            ElseIf IncludePart > 0 Then
                DAO.oleDBDA.SelectCommand = DAO.selectByDateIncludeCommand
                Part = IncludePart
            Else
                DAO.oleDBDA.SelectCommand = DAO.selectByDateCommand
            End If
            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            DAO.oleDBDA.SelectCommand.AddWithValue("@queue", DBValue(QueueNo))
            ' ToDate.Date drops the time of day, so any moment on the same date gives the same
            ' rows. The date is bound twice because each positional placeholder needs its own
            ' value.
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt", DBValue(ToDate.Date))
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt2", DBValue(ToDate.Date))
            DAO.oleDBDA.SelectCommand.AddWithValue("@part", DBValue(Part))

            DAO.oleDBDA.Fill(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка требований", ex)
        End Try
    End Sub

    Public Shared Sub GetListByCreditorID(ByVal ManProcID As Guid, ByVal CreditorId As Guid, ByVal QueueNo As Byte, ByVal ToDate As Date, ByVal ExcludePart As Byte, ByVal IncludePart As Byte, ByVal ds As CreditorRegistryDS)
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            Dim Part As Byte = Nothing
            ' Part selection matches GetListByDate. The creditor is bound second to follow these
            ' queries' placeholder order.
            If ExcludePart > 0 Then
                DAO.oleDBDA.SelectCommand = DAO.selectByCreditorExcludeCommand
                Part = ExcludePart
            ElseIf IncludePart > 0 Then
                DAO.oleDBDA.SelectCommand = DAO.selectByCreditorIncludeCommand
                Part = IncludePart
            Else
                DAO.oleDBDA.SelectCommand = DAO.selectByCreditorCommand
            End If
            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            DAO.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBValue(CreditorId))
            DAO.oleDBDA.SelectCommand.AddWithValue("@queue", DBValue(QueueNo))
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt", DBValue(ToDate.Date))
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt2", DBValue(ToDate.Date))
            DAO.oleDBDA.SelectCommand.AddWithValue("@part", DBValue(Part))

            DAO.oleDBDA.Fill(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка требований", ex)
        End Try
    End Sub

    Public Shared Function GetAllClaimsByCreditorID(ByVal ManProcID As Guid, ByVal CreditorId As Guid, Optional ds As CreditorRegistryDS = Nothing) As CreditorRegistryDS
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            ' When ds is Nothing, a new dataset is created and returned. A passed dataset is
            ' filled, with the new rows added to the ones it already holds, and is returned as
            ' well.
            If ds Is Nothing Then
                ds = New CreditorRegistryDS
            End If
            DAO.oleDBDA.SelectCommand = DAO.selectAllClaimsByCreditorCommand
            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            DAO.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBValue(CreditorId))
            ' Unlike the other date-based queries here, this one binds DateTime.Now with its time
            ' of day rather than only the date.
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt", DBValue(DateTime.Now))
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt2", DBValue(DateTime.Now))

            DAO.oleDBDA.Fill(ds)
            Return ds
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка требований кредитора", ex)
        End Try
    End Function


    Public Shared Sub GetNotIncludedListByCreditorID(ByVal ManProcID As Guid, ByVal CreditorId As Guid, ByVal ds As CreditorRegistryDS)
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            DAO.oleDBDA.SelectCommand = DAO.selectNotIncludedByCreditorCommand
            ' Only the case and the creditor are bound; this query takes no queue, date or part.
            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            DAO.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBValue(CreditorId))

            DAO.oleDBDA.Fill(ds)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка требований", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Получить сумму требований кредитора нет включённых в реестр
    ''' </summary>
    ''' <param name="ManProcID">Код дела о БГ</param>
    ''' <param name="CreditorId">Код кредитора</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTotalClaimSumByNotIncludedCreditor(ByVal ManProcID As Guid, ByVal CreditorId As Guid) As Double
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try

            DAO.oleDBDA.SelectCommand = DAO.selectTotalClaimSumByNotIncludedCreditorCommand
            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcID))
            DAO.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBValue(CreditorId))

            ' If no row comes back, ExecuteScalar returns Nothing and CDbl turns it into 0.
            Dim Res As Object = DAO.oleDBDA.SelectCommand.ExecuteScalar()
            ' A DBNull sum is reported as 0 rather than raising.
            If IsDBNull(Res) Then Return 0R
            Return CDbl(Res)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получить сумму требований кредитора
    ''' </summary>
    ''' <param name="ManProcId">Код дела о БГ</param>
    ''' <param name="CreditorId">Код кредитора</param>
    ''' <param name="QueueNo">Очередь</param>
    ''' <param name="ToDate">Дата реестра</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTotalClaimSumByCreditor(ByVal ManProcId As Guid, ByVal CreditorId As Guid, ByVal QueueNo As Byte, ByVal ToDate As Date, ByVal ExcludePart As Byte, ByVal IncludePart As Byte) As Double
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            Dim Part As Byte = Nothing
            ' Command choice and parameter order follow GetListByCreditorID, but a single summed
            ' value is read instead of rows.
            If ExcludePart > 0 Then
                DAO.oleDBDA.SelectCommand = DAO.selectTotalClaimSumByCreditorExcludeCommand
                Part = ExcludePart
            ElseIf IncludePart > 0 Then
                DAO.oleDBDA.SelectCommand = DAO.selectTotalClaimSumByCreditorIncludeCommand
                Part = IncludePart
            Else
                DAO.oleDBDA.SelectCommand = DAO.selectTotalClaimSumByCreditorCommand
            End If

            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcId))
            DAO.oleDBDA.SelectCommand.AddWithValue("@contact_id", DBValue(CreditorId))
            DAO.oleDBDA.SelectCommand.AddWithValue("@queue", DBValue(QueueNo))
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt", DBValue(ToDate.Date))
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt2", DBValue(ToDate.Date))
            DAO.oleDBDA.SelectCommand.AddWithValue("@part", DBValue(Part))

            Dim Res As Object = DAO.oleDBDA.SelectCommand.ExecuteScalar()
            If IsDBNull(Res) Then Return 0R
            Return CDbl(Res)

        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получить сумму требований кредиторов по вг очереди на дату
    ''' </summary>
    ''' <param name="ManProcId">Код дела о БГ</param>
    ''' <param name="QueueNo">Очередь</param>
    ''' <param name="ToDate">Дата реестра</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTotalClaimSumInQueue(ByVal ManProcId As Guid, ByVal QueueNo As Byte, ByVal ToDate As Date) As Double
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            DAO.oleDBDA.SelectCommand = DAO.selectTotalClaimSumInQueueCommand

            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcId))
            DAO.oleDBDA.SelectCommand.AddWithValue("@queue", DBValue(QueueNo))
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt", DBValue(ToDate.Date))
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt2", DBValue(ToDate.Date))


            ' The claims without a group are summed by this query. The group claims are summed by
            ' a separate call with its own DAO.
            Dim result As Object = DAO.oleDBDA.SelectCommand.ExecuteScalar()

            ' A DBNull sum from this query counts as 0, so the group sum is still added.
            Dim sumNotGroup As Double = 0R
            If Not IsDBNull(result) Then
                sumNotGroup = CDbl(result)
            End If

            Dim sumGroup As Double = GetTotalGroupClaimSumInQueue(ManProcId, QueueNo, ToDate)

            ' For example, 1500 from ordinary claims plus 300 from group claims returns 1800.
            Return sumNotGroup + sumGroup

        Catch ex As Exception
            ' The queue number is placed into the message so the failing queue can be seen.
            Throw New BOException($"Ошибка при получении суммы требований {QueueNo} очереди", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получить сумму требований солидарных кредиторов по вг очереди на дату
    ''' </summary>
    ''' <param name="ManProcId">Код дела о БГ</param>
    ''' <param name="QueueNo">Очередь</param>
    ''' <param name="ToDate">Дата реестра</param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Shared Function GetTotalGroupClaimSumInQueue(ByVal ManProcId As Guid, ByVal QueueNo As Byte, ByVal ToDate As Date) As Double
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            DAO.oleDBDA.SelectCommand = DAO.selectTotalGroupClaimSumInQueueCommand

            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(ManProcId))
            DAO.oleDBDA.SelectCommand.AddWithValue("@queue", DBValue(QueueNo))
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt", DBValue(ToDate.Date))
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt2", DBValue(ToDate.Date))


            Dim result As Object = DAO.oleDBDA.SelectCommand.ExecuteScalar()
            ' Returns 0 for DBNull so that GetTotalClaimSumInQueue can add the result directly.
            If IsDBNull(result) Then Return 0R
            Return CDbl(result)
        Catch ex As Exception
            Throw New BOException($"Ошибка при получении суммы требований сокредиторов {QueueNo} очереди", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получить сумму требований кредиторов на дату по объектам строительства
    ''' </summary>
    ''' <param name="manProcId">Код дела о банкротстве</param>
    ''' <param name="toDate">дата реестра</param>
    ''' <returns>сумма требований</returns>
    ''' <remarks></remarks>
    Public Shared Function GetTotalClaimSumForBuilding(ByVal manProcId As Guid, ByVal toDate As Date) As Double
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            ' Not restricted by queue: only the case and the date are bound.
            DAO.oleDBDA.SelectCommand = DAO.selectTotalClaimSumBuildingCommand

            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(manProcId))

            DAO.oleDBDA.SelectCommand.AddWithValue("@dt", DBValue(toDate.Date))
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt2", DBValue(toDate.Date))

            Dim result As Object = DAO.oleDBDA.SelectCommand.ExecuteScalar()

            Dim sumCreditors As Double = 0R
            If Not IsDBNull(result) Then
                sumCreditors = CDbl(result)
            End If

            ' The group sum is read by a separate call and added to this query's sum, with a
            ' DBNull sum from this query counted as 0.
            Dim sumGroups As Double = GetTotalGroupClaimSumBuilding(manProcId, toDate)

            Return sumCreditors + sumGroups
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований по реестру жилых помещений", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получить сумму требований солидарных кредиторов на дату по объектам строительства
    ''' </summary>
    ''' <param name="manProcId">Код дела о банкротстве</param>
    ''' <param name="toDate">дата реестра</param>
    ''' <returns>сумма требований</returns>
    ''' <remarks></remarks>
    Public Shared Function GetTotalGroupClaimSumBuilding(ByVal manProcId As Guid, ByVal toDate As Date) As Double
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            ' This is the group counterpart of GetTotalClaimSumForBuilding and uses the same
            ' parameters.
            DAO.oleDBDA.SelectCommand = DAO.selectTotalGroupClaimSumBuildingCommand

            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(manProcId))

            DAO.oleDBDA.SelectCommand.AddWithValue("@dt", DBValue(toDate.Date))
            DAO.oleDBDA.SelectCommand.AddWithValue("@dt2", DBValue(toDate.Date))

            Dim result As Object = DAO.oleDBDA.SelectCommand.ExecuteScalar()
            ' Returns 0 for DBNull so that the building total can add the result directly.
            If IsDBNull(result) Then Return 0R
            Return CDbl(result)
        Catch ex As Exception
            Throw New BOException("Ошибка при получении суммы требований сокредиторов по реестру жилых помещений", ex)
        End Try
    End Function

    ''' <summary>
    ''' Получить количество предъявленных требований кредиторов по процедуре
    ''' </summary>
    ''' <param name="manProcId">Код дела о банкротстве</param>
    ''' <returns>кол-во требований</returns>
    ''' <remarks></remarks>
    Public Shared Function GetClaimsCountByQueue(ByVal manProcId As Guid, ByVal queueNo As Byte) As Integer
        Dim DAO As New CreditorClaimDAO(DB.g_Connection)
        Try
            ' The count takes no date; only the case and the queue restrict it.
            DAO.oleDBDA.SelectCommand = DAO.selectClaimCountWithoutArchiveCommand
            DAO.oleDBDA.SelectCommand.AddWithValue("@manproc_id", DBValue(manProcId))
            DAO.oleDBDA.SelectCommand.AddWithValue("@queue", DBValue(queueNo))

            Dim result As Object = DAO.oleDBDA.SelectCommand.ExecuteScalar()

            Dim claimCount As Integer = 0
            ' A DBNull count counts as 0. Nothing also gives 0 through CInt.
            If Not IsDBNull(result) Then
                claimCount = CInt(result)
            End If

            ' The group claims count is read separately and added, so 12 ordinary claims and 3
            ' group claims return 15.
            Dim groupClaimCount As Integer = GetGroupClaimsCountByQueueu(manProcId, queueNo)

            Return claimCount + groupClaimCount
        Catch ex As Exception
            Throw New BOException("Ошибка при получении количества предъявленных требований кредиторов по процедуре", ex)
        End Try
    End Function

End Class
End Namespace
