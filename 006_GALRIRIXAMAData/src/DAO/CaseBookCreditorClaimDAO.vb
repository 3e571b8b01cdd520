' Builds the SQL commands for reading creditor claims joined to their registry entries, and one
' parameterised update that sets a claim's casebook_doc_id.
Imports System.Data.SqlClient
Imports System.Data.OleDb
Namespace DAO
Public Class CaseBookCreditorClaimDAO
    Inherits BaseDAO

    Public SelectByCourtDocumentRegistryIdContactIdManProcIdAndClaimSum As IDbCommand
    Public SelectByCourtDocumentAndCreditorName As IDbCommand
    Public SelectByManProcId As IDbCommand

#Region "Server Side Only"
    Public selectRootsByRegistryId As IDbCommand
    ''' <summary>
    ''' Будет использовано в более простой форме для обновления базовых данных при разархивации дела
    ''' </summary>
    Public WithEvents updateClaimsCaseBookId As IDbCommand
#End Region

    ''' <summary>
    ''' Appended to several queries as a filter: a claim is a root when its root_id equals its own
    ''' claim_id and it is not archived.
    ''' </summary>
    Public Const IsClaimRoot As String = "CC.root_id=CC.claim_id AND CC.is_archive=False"

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        oleDBDA.TableMappings.Add("Table", "CreditorClaim")

        SelectByCourtDocumentRegistryIdContactIdManProcIdAndClaimSum =
            CreateDbCommand("SELECT CC.* FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CC.registry_id = CR.registry_id WHERE Round(CC.claim_sum,2)=Round(@claim_sum,2) AND CR.registry_id = @registry_id AND CR.contact_id = @contact_id AND CR.manproc_id = @manproc_id AND CC.casebook_doc_id = @casebook_doc_id AND " & IsClaimRoot)
        SelectByCourtDocumentAndCreditorName =
            CreateDbCommand("SELECT * FROM (CreditorClaim CC INNER JOIN CreditorRegistry CR ON CR.registry_id = CC.registry_id) WHERE CC.casebook_doc_id =@casebook_doc_id AND CC.include = FALSE AND CR.name =@creditorName")
        SelectByManProcId =
            CreateDbCommand("SELECT CC.claim_id, CC.casebook_doc_id, CR.manproc_id, CC.claim_sum, CC.commitment, C.inn, C.ogrn, " &
                            "CR.name as creditor_name, CR.queue, CR.address, CR.part, " &
                            "C.firstname as contact_firstname, C.lastname as contact_lastname, C.middlename as contact_middlename, " &
                            "C.a_address " &
                            "FROM ((CreditorClaim CC INNER JOIN CreditorRegistry CR ON CR.registry_id = CC.registry_id) INNER JOIN Contact C ON CR.contact_id=C.contact_id) " &
                            "WHERE CR.manproc_id=@manproc_id AND CC.casebook_doc_id IS NOT NULL AND (CR.queue < 11 OR CR.queue > 15) AND " & IsClaimRoot)

        selectRootsByRegistryId =
            CreateDbCommand("SELECT CC.* FROM CreditorClaim CC INNER JOIN CreditorRegistry CR ON CR.registry_id = CC.registry_id WHERE CR.registry_id = @registry_id AND (CR.queue < 11 OR CR.queue > 15) AND CC.include = true AND CC.status IS NULL AND " & IsClaimRoot)

        updateClaimsCaseBookId =
            CreateDbCommand("UPDATE CreditorClaim SET casebook_doc_id = @casebook_doc_id WHERE claim_id = @claim_id")
        updateClaimsCaseBookId.AddParameterWithoutValue("@casebook_doc_id", DbType.Guid, 0, "casebook_doc_id")
        updateClaimsCaseBookId.AddParameterWithoutValue("@claim_id", DbType.Guid, 0, "claim_id")

    End Sub


End Class
End Namespace
