' Builds the SQL commands that read creditor and contact rows, filtered by managed procedure,
' claim inclusion, queue and date. The constructor hands the connection to the base class, then
' creates the commands once; callers fill the positional parameters in the order they appear in
' each query.
Imports GALRIRIX.AMA.DB

Namespace DAO
Public Class CreditorDAO
    Inherits BaseDAO

    Public SelectByDeptorIDCommand As IDbCommand
    Public SelectByDeptorExCommand As IDbCommand
    Public SelectByDeptorEx4Command As IDbCommand
    Public SelectByDeptorExCreditorCommand As IDbCommand
    Public SelectByDeptorEx2Command As IDbCommand
    Public SelectByDeptorEx3Command As IDbCommand
    Public SelectForBuildingRegistryCommand As IDbCommand
    Public SelectForBuildingRegistryOfBasicCommand As IDbCommand
    Public SelectCountByNameCommand As IDbCommand
    Public SelectByQueueCommandNoPart As IDbCommand
    ''' <summary>
    ''' Unlike the 33 variant, this one also filters by part and keeps only claims whose
    ''' claim_ref_id is null.
    ''' </summary>
    Public SelectByQueueCommand3Or10PartAny As IDbCommand
    Public SelectByQueueCommand33PartAny As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        Call InitializeComponent()
    End Sub

    Public Shared Function GetDeptorQBinded() As String
        ' Returns a WHERE fragment keeping only creditors linked to the @deptor_id debtor.
        Return "Creditor.contact_id IN (SELECT DC.contact_id FROM DeptorContacts DC WHERE DC.deptor_id= @deptor_id)"
    End Function

    Public Shared Function GetDeptorQ() As String
        ' Also keeps creditors with no DeptorContacts row at all, through the LEFT JOIN null test.
        Return "Creditor.contact_id IN (SELECT C.contact_id FROM Creditor C LEFT JOIN DeptorContacts DC ON C.contact_id=DC.contact_id WHERE DC.deptor_id= @deptor_id OR DC.deptor_id IS NULL)"
    End Function

    Private Sub InitializeComponent()

        Me.oleDBDA.TableMappings.Add("Table", "Contact")

        SelectCommand = CreateDbCommand("SELECT * FROM Creditor WHERE contact_id=@contact_id")


        SelectAllCommand = CreateDbCommand("SELECT DISTINCT Creditor.contact_id, Creditor.lastname, Creditor.firstname, Creditor.middlename, " _
                                               & "Creditor.inn, Creditor.ogrn, Creditor.a_address, Creditor.phone, Creditor.celphone, Creditor.fax, Creditor.email, " _
                                               & "Creditor.passport_id, Creditor.passport_series, Creditor.passport_number, Creditor.passport_given, Creditor.type_id, " _
                                               & "Creditor.bank_schet, Creditor.account_contact_id, Creditor.post_index, Creditor.director, " _
                                               & "Creditor.region1, Creditor.city, Creditor.post_index2, Creditor.region2, Creditor.city2, Creditor.a_address2, Creditor.country as _country, Creditor.country2 as _country2, Creditor.phone_code, " _
                                               & "Creditor.author, Creditor.bank_branch_name, Creditor.bank_licschet, Creditor.bank_is_structured, Creditor.bank_requisites, Creditor.sync_id " _
                                               & "FROM Creditor")

        SelectForExportCommand = CreateDbCommand("SELECT * FROM Creditor")

        SelectByDeptorExCommand = CreateDbCommand("SELECT * FROM Contact C WHERE EXISTS(SELECT * FROM CreditorRegistry CR INNER JOIN CreditorClaim CC ON CC.registry_id=CR.registry_id " _
                                                & "WHERE CR.manproc_id=? AND " & CreditorClaimDAO.IsBasic & " AND  CR.contact_id=C.contact_id AND CC.include=true)")
        SelectByDeptorEx4Command = CreateDbCommand("SELECT * FROM Contact C WHERE EXISTS(SELECT * FROM CreditorRegistry CR INNER JOIN CreditorClaim CC ON CC.registry_id=CR.registry_id " _
                                                 & "WHERE CR.manproc_id=? AND " & CreditorClaimDAO.IsBasic & " AND  CR.contact_id=C.contact_id AND CC.include=true " _
                                                 & "AND (CC.exclude_date IS NULL OR CC.exclude_date>?))")
        SelectByDeptorExCreditorCommand = CreateDbCommand("SELECT * FROM Contact C WHERE EXISTS(SELECT * FROM CreditorRegistry CR INNER JOIN CreditorClaim CC ON CC.registry_id=CR.registry_id " _
                                                & "WHERE CR.manproc_id=? AND CR.contact_id=C.contact_id AND CC.include=true " _
                                                & "AND (CC.exclude_date IS NULL OR CC.exclude_date>?))")
        SelectByDeptorEx2Command = CreateDbCommand("SELECT * FROM Contact C WHERE EXISTS(SELECT * FROM CreditorRegistry CR " _
                                                 & "WHERE CR.manproc_id=? AND CR.contact_id=C.contact_id AND " & CreditorClaimDAO.IsBasic & ")")

        SelectByDeptorEx3Command = CreateDbCommand("SELECT  CR.*, C.name AS _name, " _
            & " C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, " _
            & "C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, " _
            & "C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, " _
            & "C.country as _country, C.country2 as _country2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, " _
            & "C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account, C.director AS _director, " _
            & "CR.creditor_bank_branch_name AS _bank_branch_name, CR.creditor_bank_licschet AS _bank_licschet, CR.creditor_bank_is_structured AS _bank_is_structured, CR.creditor_bank_requisites AS _bank_requisites " _
                                                    & "FROM (Creditor C INNER JOIN CreditorRegistry CR ON C.contact_id=CR.contact_id) " _
                                                    & "WHERE " _
                                                    & "CR.manproc_id=? AND " & CreditorClaimDAO.IsBasic)

        SelectForBuildingRegistryCommand = CreateDbCommand("SELECT * FROM Contact C WHERE EXISTS(SELECT * FROM CreditorRegistry CR INNER JOIN CreditorClaim CC ON CC.registry_id=CR.registry_id " &
                                                               "WHERE CR.manproc_id=? AND " & CreditorClaimDAO.IsBuildings & " AND  CR.contact_id=C.contact_id ")

        SelectByDeptorIDCommand = Me.CreateDbCommand("SELECT * FROM Creditor WHERE ")

        SelectByQueueCommandNoPart = Me.CreateDbCommand("SELECT  CR.*, C.name AS _name, " _
            & " C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, " _
            & "C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, " _
            & "C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, " _
            & "C.country as _country, C.country2 as _country2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, " _
            & "C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account, C.director AS _director, " _
            & "CR.creditor_bank_branch_name AS _bank_branch_name, CR.creditor_bank_licschet AS _bank_licschet, CR.creditor_bank_is_structured AS _bank_is_structured, CR.creditor_bank_requisites AS _bank_requisites, " _
            & "C.type_id AS _type, C.inn AS _inn " _
                                                    & "FROM (Creditor C INNER JOIN CreditorRegistry CR ON C.contact_id=CR.contact_id) " _
                                                    & "WHERE EXISTS(SELECT * FROM CreditorClaim CC WHERE CC.registry_id=CR.root_id AND CC.include=true) AND " _
                                                    & "CR.manproc_id=? AND CR.queue=? " _
                                                    & "AND CR.date_in<=? AND CR.root_id=CR.registry_id ORDER BY CR.date_in, CR.creditor_no")

        SelectByQueueCommand3Or10PartAny = Me.CreateDbCommand("SELECT  CR.*, C.name AS _name, " _
                                                & "C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, " _
                                                    & "C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, " _
                                                    & "C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, " _
                                                    & "C.country as _country, C.country2 as _country2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, " _
                                                    & "C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account, C.director AS _director, " _
                                                    & "CR.creditor_bank_branch_name AS _bank_branch_name, CR.creditor_bank_licschet AS _bank_licschet, CR.creditor_bank_is_structured AS _bank_is_structured, CR.creditor_bank_requisites AS _bank_requisites, " _
                                                    & "C.type_id AS _type, C.inn AS _inn " _
                                                    & "FROM (Creditor C INNER JOIN CreditorRegistry CR ON C.contact_id=CR.contact_id) " _
                                                    & "WHERE EXISTS(SELECT * FROM CreditorClaim CC WHERE CC.registry_id=CR.root_id AND CC.include=true AND CC.claim_ref_id IS NULL) AND " _
                                                    & "CR.manproc_id=? AND CR.queue=? AND CR.part=? " _
                                                    & "AND CR.date_in<=? AND CR.root_id=CR.registry_id ORDER BY CR.date_in, CR.creditor_no")

        SelectByQueueCommand33PartAny = Me.CreateDbCommand("SELECT  CR.*, C.name AS _name, " _
                                                & "C.post_index AS _post_index, C.a_address AS _a_address, C.region1 AS _region1, C.city AS _city, " _
                                                    & "C.passport_id AS _passport_id, C.passport_series AS _passport_series, C.passport_number AS _passport_number, C.passport_given AS _passport_given, " _
                                                    & "C.post_index2 AS _post_index2, C.a_address2 AS _a_address2, C.region2 AS _region2, C.city2 AS _city2, " _
                                                    & "C.country as _country, C.country2 as _country2, C.phone AS _phone, C.celphone AS _celphone, C.fax AS _fax, " _
                                                    & "C.account_contact_id AS _account_contact_id, CR.creditor_bank_schet AS _account, C.director AS _director, " _
                                                    & "CR.creditor_bank_branch_name AS _bank_branch_name, CR.creditor_bank_licschet AS _bank_licschet, CR.creditor_bank_is_structured AS _bank_is_structured, CR.creditor_bank_requisites AS _bank_requisites, " _
                                                    & "C.type_id AS _type, C.inn AS _inn " _
                                                    & "FROM (Creditor C INNER JOIN CreditorRegistry CR ON C.contact_id=CR.contact_id) " _
                                                    & "WHERE EXISTS(SELECT * FROM CreditorClaim CC WHERE CC.registry_id=CR.root_id AND CC.include=true AND NOT CC.claim_ref_id IS NULL) AND " _
                                                    & "CR.manproc_id=? AND CR.queue=? " _
                                                    & "AND CR.date_in<=? AND CR.root_id=CR.registry_id ORDER BY CR.date_in, CR.creditor_no")

        SelectCountByNameCommand = Me.CreateDbCommand("SELECT * FROM Creditor WHERE name=?")
    End Sub

    Public Overloads Function CreateDbCommand(ByVal commandText As String) As IDbCommand
        Return MyBase.CreateDbCommand(commandText)
    End Function

End Class

End Namespace
