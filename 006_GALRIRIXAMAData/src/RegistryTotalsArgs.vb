' Collects the manager, procedure and debtor ids of one manager-procedure link, together with
' per-queue flags used for registry totals. One constructor loads the three ids from a
' manager-procedure id; the other looks that id up from the three ids. The queue flags stay true
' until InitAdvancedQueue sets them, using whether the debtor is a builder.
Imports GALRIRIX.AMA.Data.BO

Public Class RegistryTotalsArgs
    Public ManProcId As Guid = Guid.Empty
    Public ManagerId As Guid = Guid.Empty
    Public ProcedureId As Guid = Guid.Empty
    Public DeptorId As Guid = Guid.Empty
    Public RegistryOff As Boolean = True
    Private _advancedQueue1 As Boolean = True
    Private _advancedQueue2 As Boolean = True
    Private _advancedQueue3 As Boolean = True
    Private _advancedQueue10 As Boolean = True
    Public ReadOnly Property AdvancedQueue1 As Boolean
        Get
            Return _advancedQueue1
        End Get
    End Property
    Public ReadOnly Property AdvancedQueue2 As Boolean
        Get
            Return _advancedQueue2
        End Get
    End Property
    Public ReadOnly Property AdvancedQueue3 As Boolean
        Get
            Return _advancedQueue3
        End Get
    End Property
    Public ReadOnly Property AdvancedQueue10 As Boolean
        Get
            Return _advancedQueue10
        End Get
    End Property

    Public Sub New(ManProcIdV As Guid, Optional trans As IDbTransaction = Nothing)
        ManProcId = ManProcIdV
        ' Uses the first returned row, so the id must match at least one record.
        Dim tmp As ManagerProcedureDS.ManagerProcedureRow = ManagerProcedureBO.GetByManProcId(ManProcId, trans).ManagerProcedure(0)
        ManagerId = tmp.manager_id
        ProcedureId = tmp.procedure_id
        DeptorId = tmp.deptor_id
    End Sub
    Public Sub New(ManagerIdV As Guid, ProcedureIdV As Guid, DeptorIdV As Guid)
        ManagerId = ManagerIdV
        ProcedureId = ProcedureIdV
        DeptorId = DeptorIdV
        ' If any of the three ids is empty, no lookup is made and ManProcId stays Guid.Empty.
        If (ManagerIdV <> Guid.Empty AndAlso ProcedureIdV <> Guid.Empty AndAlso DeptorIdV <> Guid.Empty) Then
            ManProcId = ManagerProcedureBO.GetById(ManagerId, ProcedureId, DeptorId).ManagerProcedure(0).manproc_id
        End If
    End Sub

    Public Sub InitAdvancedQueue(advancedQueue1V As Boolean, advancedQueue2V As Boolean, advancedQueue3V As Boolean, advancedQueue4V As Boolean)
        Dim isBuilder As Boolean = DeptorBO.IsBuilder(DeptorId, Nothing)
        _advancedQueue1 = advancedQueue1V
        _advancedQueue2 = advancedQueue2V
        ' For a builder debtor, the third argument feeds queue 10 and the fourth feeds queue 3;
        ' otherwise the fourth is ignored and queue 10 is switched off.
        If (isBuilder) Then
            _advancedQueue3 = advancedQueue4V
            _advancedQueue10 = advancedQueue3V
        Else
            _advancedQueue3 = advancedQueue3V
            _advancedQueue10 = False
        End If
    End Sub

End Class
