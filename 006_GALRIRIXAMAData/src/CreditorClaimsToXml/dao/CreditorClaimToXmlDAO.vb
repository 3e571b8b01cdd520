' Holds two parameterised SELECT commands, built in the constructor, that read the included root
' claims of one procedure for the CaseBook export.
Imports System.Data
Imports System.Data.SqlClient
Imports GALRIRIX.AMA.Data.DAO

Namespace CreditorClaimsToXml.dao
Public Class CreditorClaimToXmlDAO
    Inherits BaseDAO

    Public SelectClaimsAndHistoriesForSendToCasebook As IDbCommand
    Public SelectClaimsAndPawnsForSendToCasebookByManProcId As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()

        SelectClaimsAndHistoriesForSendToCasebook = Me.CreateDbCommand("SELECT " & _
          "CC.claim_id, " & _
"CR.registry_id, " & _
"PL.name AS procedure_type, " & _
"CR.name, " & _
"CR.address, " & _
"C.firstname AS contact_firstname, " & _
"C.lastname AS contact_lastname, " & _
"C.middlename AS contact_middlename, " & _
"C.type_id AS contact_type, " & _
"C.post_index2 AS post_index, " & _
"C.region2 AS region2, " & _
"C.city2 AS city, " & _
"C.a_address2 AS post_address, " & _
"C.phone, " & _
"C.celphone, " & _
"C.bank_name, " & _
"C.bank_schet, " & _
"C.bank_korrschet, " & _
"C.bank_bik, " & _
"CR.queue, " & _
"CR.part, " & _
"CC.date_in, " & _
"CC.reason, " & _
"CC.exclude_date, " & _
"CC.exclude_reason, " & _
"CC.claim_date, " & _
"CC.claim_sum, " & _
"CD.name AS document_name, " & _
"CD.type AS document_type, " & _
"C.ogrn, " & _
"C.inn, " & _
"C.passport_series, " & _
"C.passport_number, " & _
"CCH.date_in AS hist_date_in, " & _
"CCH.comment, " & _
"CCH.date_paid, " & _
"CCH.sum_paid, " & _
"CCH.note AS history_note, " & _
"CCH.percent, " & _
"D.name AS deptor_name, " & _
"D.inn AS deptor_inn, " & _
"D.ogrn AS deptor_ogrn, " & _
"D.snils, " & _
"CD.publish_date AS document_date, " & _
"C.director, " & _
"CR.manproc_id, " & _
"CC.commitment, " & _
"CC.perc_rate, " & _
 "CC.perc_period, " & _
"CC.claim_ref_id, " & _
"False AS is_builder, " & _
"M.firstname AS m_firstname, " & _
"M.lastname AS m_lastname, " & _
"M.middlename AS m_middlename, " & _
"M.efir_regnum AS m_efrsbnum, " & _
            "CD.casebook_doc_id " & _
         "FROM (((((((CreditorClaim CC " & _
         "INNER JOIN CreditorRegistry CR ON CC.registry_id = CR.registry_id) " & _
         "LEFT JOIN CourtDocuments CD ON CC.casebook_doc_id = CD.casebook_doc_id) " & _
         "INNER JOIN ManagerProcedure MP ON MP.manproc_id = CR.manproc_id) " & _
         "INNER JOIN ProcedureList PL ON PL.procedure_id = MP.procedure_id) " & _
         "INNER JOIN Contact C ON C.contact_id = CR.contact_id) " & _
         "LEFT JOIN CreditorClaimHistory CCH ON CCH.claim_id = CC.claim_id) " & _
         "INNER JOIN Deptor D ON D.deptor_id = MP.deptor_id) " & _
         "INNER JOIN Manager M ON M.manager_id = MP.manager_id " & _
         "WHERE CC.include = True AND (CR.queue <= 10 OR CR.queue >= 41) AND CR.manproc_id=@manproc_id AND (CCH.root_id = CCH.hist_id OR CCH.claim_id IS NULL) AND CC.claim_id = CC.root_id AND MP.closed = False")

        SelectClaimsAndPawnsForSendToCasebookByManProcId = Me.CreateDbCommand("SELECT " & _
                "CC.claim_id, " & _
                "CR.registry_id, " & _
                "CCP.note AS pawn_note, " & _
                "CCP.pawn_sum, " & _
                       "CCP.contract AS pawn_contract " & _
                "FROM " & _
                "(CreditorClaim CC INNER JOIN CreditorRegistry CR ON CR.registry_id = CC.registry_id) " & _
                "INNER JOIN CreditorClaimPawn CCP ON CCP.claim_id = CC.claim_id " & _
                "WHERE CC.include = true AND CC.claim_id = CC.root_id " & _
                "AND CR.manproc_id = @manproc_id " & _
                "AND (CR.queue <= 10 " & _
                "OR CR.queue >= 41) " & _
                "AND CCP.root_id = CCP.pawn_id")
    End Sub

End Class
End Namespace
