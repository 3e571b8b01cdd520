Namespace Global.GALRIRIX.AMA.Domain.ManagerProcedure

    ''' <summary>
    ''' The document a procedure (or the manager's appointment) rests on and the court that issued
    ''' it, with the document kind in three cases. FoundationType holds the code of
    ''' DBCommon.DocumentOnInproductionProcedure.
    ''' </summary>
    Public Class FoundationInfo
        Public Property FoundationType As Integer
        Public Property FoundationTypeTextNominative As String
        Public Property FoundationTypeTextGenitive As String
        Public Property FoundationTypeTextAblative As String
        Public Property CourtName As String
        Public Property CourtNameGenitive As String
    End Class

    ''' <summary>The manager's title in the cases a document needs (short, full, without "acting").</summary>
    Public Class ManagerTitles
        Public Property ИменПадежКрат As String
        Public Property ВинитПадежКрат As String
        Public Property ДателПадежКрат As String
        Public Property РодитПадежКрат As String
        Public Property ТворПадежКрат As String
        Public Property ИменПадеж As String
        Public Property ВинитПадеж As String
        Public Property ДателПадеж As String
        Public Property РодитПадеж As String
        Public Property ТворПадеж As String
        Public Property ИменПадежБезИО As String
        Public Property ВинитПадежБезИО As String
        Public Property ДателПадежБезИО As String
        Public Property РодитПадежБезИО As String
        Public Property ТворПадежБезИО As String
    End Class

    ''' <summary>The registration authority (Rosreestr) of the procedure.</summary>
    Public Class ДанныеОРосреестре
        Public Property FullName As String
        Public Property ShortName As String
        Public Property Address As String
    End Class

    ''' <summary>Data on the death of a debtor (rules for a deceased citizen's estate).</summary>
    Public Class ДанныеОСмерти
        Public Property ТипДокументаОПримененииПравил As FoundationInfo
        Public Property ДатаОснования As String
        Public Property ДатаРезолютивнойЧасти As String
    End Class

    ''' <summary>Procedure data laid out for document templates (dates as text).</summary>
    Public Class ManagerProcedureInfo
        Public Property номерОпределения As String
        Public Property датаВведенияПроцедуры As String
        Public Property датаЗаседания As String
        Public Property датаПриемаЗаявления As String
        Public Property датаУтвержденияАУ As String
        Public Property датаЗакрытияРеестра As String
        Public Property датаОкончанияПроцедуры As String
        Public Property времяЗаседания As String
        Public Property видПроцедуры As String
        Public Property видПроцедурыРодПадеж As String
        Public Property наименованиеСуда As String
        Public Property наименованиеСудРодитПадеж As String
        Public Property наименованиеСудТворПадеж As String
        Public Property адресСуд As String
        Public Property managerTitle As String
        Public Property managerTitles As ManagerTitles
        Public Property isIOManager As Boolean
        Public Property managerTitleRodPad As String
        Public Property managerTitleTvorPad As String
        Public Property датаРезолютивнойЧасти As String
        Public Property датаРезолютивнойЧастиАУ As String
        Public Property типДокументаОснованияОВведенииПроцедуры As FoundationInfo
        Public Property типДокументаОснованияУтвержденияАУ As FoundationInfo
        Public Property росреестр As ДанныеОРосреестре
        Public Property данныеОСмерти As ДанныеОСмерти
    End Class

    ''' <summary>Whether the deposit-related actions of a procedure are finished.</summary>
    Public Class InfoAboutDeposit
        Public Property IsDepositActionsFinished As Boolean
    End Class

End Namespace

Namespace Global.GALRIRIX.AMA.Domain.Procedures
    ''' <summary>One extension of a procedure (JSON list stored on the procedure).</summary>
    Public Class ProcedureContinueInfo
        Public Property ProcedureContinueDate As Date?
        Public Property CourtDocDate As Date?
    End Class
End Namespace

Namespace Global.GALRIRIX.AMA.Domain.ManagerProcedureTeam
    ''' <summary>An additional agreement to a team member's contract (JSON list).</summary>
    Public Class AdditionalContractInfo
        ''' <summary>End date of the agreement as entered (dd.MM.yyyy).</summary>
        Public Property DateFinish As String
    End Class

    ''' <summary>The agreement that ended a team member's contract (JSON).</summary>
    Public Class TerminationAgreementInfo
        Public Property Name As String
        Public Property Number As String
        Public Property AgreementDate As Date?
    End Class
End Namespace
