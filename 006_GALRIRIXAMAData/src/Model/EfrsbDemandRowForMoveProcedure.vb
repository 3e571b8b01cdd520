' Builds one ЕФРСБ row for a manager procedure from the procedure row and its procedure type. The
' constructor fills every property: a new Id, the procedure and debtor ids, fixed message and item
' types of 1, a decree type chosen from the procedure type, and a pair of dates. The second date
' is derived from the first.
Namespace Model
''' <summary>
''' Модель строки ЕФРСБ для перемещения в процедуру
''' </summary>
''' <remarks></remarks>
Public Class EfrsbDemandRowForMoveProcedure
    Public Const MESSAGE_TYPE_MANAGER_PROCEDURE_VALUE As Short = 1
    Private Const ITEM_TYPE_MANAGER_PROCEDURE_VALUE As Short = 1
    Public Const ArbitralDecreeNone As Short = -1
    Private Const ArbitralDecree11 As Short = 11
    Private Const ArbitralDecree7 As Short = 7
    Private Const ArbitralDecree1 As Short = 1
    Private Const ArbitralDecree18 As Short = 18
    Private Const ArbitralDecree19 As Short = 19

    ''' <summary>
    ''' Прогнозируемая дата возникновения сведений (обязательства)
    ''' </summary>
    ''' <remarks></remarks>
    Private Const DATE_ESTIMATED_MANAGER_PROCEDURE_VALUE As Integer = 30

    Public Property Id As Guid
    Public Property ManagerProcedureId As Guid
    Public Property DebtorId As Guid
    Public Property MessageType As Short
    Public Property MessageArbitralDecreeType As Short
    Public Property DateNeedOccurrence As Date
    Public Property DateEstimated As Date
    Public Property ItemType As Short


    Public Sub New(newManProcRow As ManagerProcedureDS.ManagerProcedureRow, procType As DBCommon.ManagerProcedureType)
        ' Each instance gets a fresh Guid, so building twice from the same row yields two distinct
        ' ids.
        Id = Guid.NewGuid()
        ManagerProcedureId = newManProcRow.manproc_id
        DebtorId = newManProcRow.deptor_id
        MessageType = MESSAGE_TYPE_MANAGER_PROCEDURE_VALUE
        MessageArbitralDecreeType = GetMessageArbitralDecreeTypeByProcedureId(procType)

        ' The resolution start date is used when present, and procedure_start is used only when
        ' proc_start_resolute is null.
        If newManProcRow.Isproc_start_resoluteNull Then
            DateNeedOccurrence = newManProcRow.procedure_start
        Else
            DateNeedOccurrence = newManProcRow.proc_start_resolute
        End If

        ' DateEstimated is always 30 days after DateNeedOccurrence, so a start on the 1st of a
        ' 31-day month gives the 31st.
        DateEstimated = DateNeedOccurrence.AddDays(DATE_ESTIMATED_MANAGER_PROCEDURE_VALUE)
        ItemType = ITEM_TYPE_MANAGER_PROCEDURE_VALUE
    End Sub

    Private Shared Function GetMessageArbitralDecreeTypeByProcedureId(procedureType As DBCommon.ManagerProcedureType) As Short

        ' N and NN map to 11; ODN, KPN, OD and KP map to 7; VU and VUN map to 1; RD maps to 18; UD
        ' and RI map to 19. Any other type gets the public ArbitralDecreeNone value of -1, which
        ' callers can compare against.
        Select Case procedureType
            Case DBCommon.ManagerProcedureType.N, DBCommon.ManagerProcedureType.NN
                Return ArbitralDecree11
            Case DBCommon.ManagerProcedureType.ODN, DBCommon.ManagerProcedureType.KPN, DBCommon.ManagerProcedureType.OD, DBCommon.ManagerProcedureType.KP
                Return ArbitralDecree7
            Case DBCommon.ManagerProcedureType.VU, DBCommon.ManagerProcedureType.VUN
                Return ArbitralDecree1
            Case DBCommon.ManagerProcedureType.RD 'Реализация
                Return ArbitralDecree18
            Case DBCommon.ManagerProcedureType.UD, DBCommon.ManagerProcedureType.RI
                Return ArbitralDecree19
            Case Else
                Return ArbitralDecreeNone
        End Select
    End Function
End Class
End Namespace
