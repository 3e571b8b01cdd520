' Reads debtor debt records for analysis through DebtorDebtAnalyseDAO on the shared
' DB.g_Connection, and writes analysis results back to them. GetMaxRevision reads the highest
' stored analysis revision. The two GetUnsendedDebts functions load unsent debts, either all of
' them or those for one procedure, into a DeptorsDebtDS. UpdateDebitorDebtAnalyses merges results
' keyed by debt ID into a fresh load of all debts and saves only the rows that changed. Each call
' builds its own DAO, so no state is kept between calls apart from the logger.
Imports Interop.Probili.DebtorAnalytics.Model
Imports log4net

Namespace BO
    Public Class DebtorDebtAnalyseBO

        Private _log As ILog = LogManager.GetLogger(GetType(DebtorDebtAnalyseBO))


        ''' <summary>
        ''' Returns 0 both when the query yields NULL (no revisions stored) and when the query
        ''' fails. A failure is only logged, so the returned value alone does not tell the two cases
        ''' apart.
        ''' </summary>
        Public Function GetMaxRevision() As Integer
            Dim ret As Integer = 0
            Dim DebtorDebtAnalyseDA As New Data.DAO.DebtorDebtAnalyseDAO(DB.g_Connection)
            Try
                Dim oRes As Object = DebtorDebtAnalyseDA.SelectMaxRevisionCommand.ExecuteScalar
                If Not IsDBNull(oRes) Then
                    ret = CType(oRes, Integer)
                Else
                    ret = 0
                End If
            Catch ex As Exception
                _log.Error($"Ошибка при получении номера максимальной ревизии дебиторских задолженностей: {ex}")
            End Try
            Return ret
        End Function

        ''' <summary>
        ''' Fills a new DeptorsDebtDS with the unsent debts; errors are logged and then rethrown to
        ''' the caller.
        ''' </summary>
        Public Function GetUnsendedDebts() As DeptorsDebtDS
            Try

                Dim dsDeptorsDebt As New DeptorsDebtDS
                Dim debtorDebtAnalyseDao As New Data.DAO.DebtorDebtAnalyseDAO(DB.g_Connection)
                debtorDebtAnalyseDao.oleDBDA.SelectCommand = debtorDebtAnalyseDao.SelectAllUnsendedDebtsCommand
                debtorDebtAnalyseDao.oleDBDA.Fill(dsDeptorsDebt)

                Return dsDeptorsDebt
            Catch ex As Exception
                _log.ErrorFormat("Ошибка при получении данных для анализа дебиторских задолженностей: {0}", ex)
                Throw ex
            End Try

        End Function

        Public Function GetUnsendedDebtsByManProcId(ByVal manProcId As Guid) As DeptorsDebtDS
            Try
                Dim dsDeptorsDebt As New DeptorsDebtDS
                Dim debtorDebtAnalyseDao As New Data.DAO.DebtorDebtAnalyseDAO(DB.g_Connection)
                debtorDebtAnalyseDao.oleDBDA.SelectCommand = debtorDebtAnalyseDao.SelectAllUnsendedDebtsByManProcIdCommand
                ' Binds the procedure filter, converted by Data.DBCommon.DBValue, to the select
                ' command before Fill runs it.
                debtorDebtAnalyseDao.oleDBDA.SelectCommand.AddWithValue("@manproc_id",
                                                                                  Data.DBCommon.DBValue(manProcId))
                debtorDebtAnalyseDao.oleDBDA.Fill(dsDeptorsDebt)

                Return dsDeptorsDebt
            Catch ex As Exception
                _log.ErrorFormat("Ошибка при получении данных для анализа дебиторских задолженностей по процедуре: {0}", ex)
                Throw ex
            End Try

        End Function

        Public Function UpdateDebitorDebtAnalyses(ByVal debtAnalyseData As Dictionary(Of Guid, DebtAnalyticData)) _
            As IEnumerable(Of DeptorsDebtDS.DeptorsDebtRow)
            Dim dsDeptorsDebt As New DeptorsDebtDS
            Dim debtorDebtAnalyseDao As New Data.DAO.DebtorDebtAnalyseDAO(DB.g_Connection)
            Dim ret As New List(Of DeptorsDebtDS.DeptorsDebtRow)
            ' Loads all debts, not only unsent ones, so any key in debtAnalyseData can be matched.
            ' This load sits outside the Try, so a failure here propagates instead of being
            ' logged.
            debtorDebtAnalyseDao.oleDBDA.SelectCommand = debtorDebtAnalyseDao.SelectAllDebtsCommand
            debtorDebtAnalyseDao.oleDBDA.Fill(dsDeptorsDebt)
            Try
                For Each ol In debtAnalyseData
                    ' Keys with no matching debt row are skipped without notice.
                    Dim drDebts As DeptorsDebtDS.DeptorsDebtRow =
                            dsDeptorsDebt.DeptorsDebt.FirstOrDefault(Function(r) r.ID = ol.Key)
                    If drDebts IsNot Nothing Then
                        drDebts.ID = ol.Key
                        drDebts.analyse_revision = ol.Value.Revision
                        drDebts.analyse_data = ol.Value.ShortDescription
                        drDebts.analyse_price = ol.Value.ProbiliPrice
                        drDebts.analyse_url = ol.Value.ProbiliUrl
                    End If
                Next

                debtorDebtAnalyseDao.oleDBDA.UpdateCommand = debtorDebtAnalyseDao.UpdateDebtDebtAnalyseCommand
                ' GetChanges(Modified) copies just the edited rows, so Update sends only those
                ' through UpdateDebtDebtAnalyseCommand. It returns Nothing when no row changed,
                ' which is why the check follows.
                Dim updatedDebts As DeptorsDebtDS = dsDeptorsDebt.GetChanges(DataRowState.Modified)
                If updatedDebts IsNot Nothing Then
                    debtorDebtAnalyseDao.oleDBDA.Update(updatedDebts)
                    ' The returned rows belong to the change copy, not to dsDeptorsDebt. If Update
                    ' throws, the error is logged and the returned list is empty.
                    For Each d In updatedDebts.DeptorsDebt
                        ret.Add(d)
                    Next
                End If
            Catch ex As Exception
                _log.Error($"Ошибка при обновлении данных о дебиторских задолженностях: {ex}")
            End Try
            Return ret
        End Function
    End Class
End Namespace
