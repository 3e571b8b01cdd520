' Builds one contact record from a court creditor claim and saves it through ContactBO.Create,
' returning the Guid that Create gives back. There are two paths, chosen by the caller: one copies
' INN/OGRN and picks the contact type from the INN length, the other splits the name into parts.
' Both paths fill a new ContactDS, add the row and wrap any save failure in BOException.
Imports AMA.Domain
Imports GALRIRIX.AMA.Data.BO

Namespace BO
Public Class CaseBookContactBO

    Public Shared Function CreateContactWithInnOgrn(ByVal creditorClaim As CourtCreditorClaim) As Guid
        Dim ContactDataSet As New ContactDS
        Dim ContactLine = ContactBO.NewContactRow(ContactDataSet)
        ContactLine.inn = creditorClaim.CreditorINN
        ContactLine.ogrn = creditorClaim.CreditorOGRN
        If Not String.IsNullOrEmpty(creditorClaim.CreditorName) Then
            ContactLine.lastname = creditorClaim.CreditorName
        Else
            ContactLine.lastname = "Наименование организации не указано"
        End If
        If Not String.IsNullOrEmpty(creditorClaim.CreditorShortName) Then
            ContactLine.shortname = creditorClaim.CreditorShortName
        End If
        ContactLine.a_address = creditorClaim.CreditorAdress
        ContactLine.a_address2 = creditorClaim.CreditorAdress
        ' A 12-character INN gives the ...0001 type, any other length (e.g. 10) the ...0003 type;
        ' a null CreditorINN throws here, before anything is saved.
        If creditorClaim.CreditorINN.Length = 12 Then
            ContactLine.type_id = New Guid("00000001-0000-0000-0000-000000000000")
        Else
            ContactLine.type_id = New Guid("00000003-0000-0000-0000-000000000000")
        End If
        ' Create receives the whole data set, so the row must be in the Contact table first.
        ContactDataSet.Contact.AddContactRow(ContactLine)
        Try
            Return ContactBO.Create(ContactDataSet, Nothing)
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при создании контрагента по данным из загруженного черновика требования с CaseBook.", ex)
        End Try
    End Function

    Public Shared Function CreateContactWithoutInnOgrn(ByVal creditorClaim As CourtCreditorClaim) As Guid
        Dim ContactDataSet As New ContactDS
        Dim ContactLine = ContactBO.NewContactRow(ContactDataSet)
        ' The type is fixed here, unlike the INN path, which picks it by length.
        ContactLine.type_id = New Guid("00000001-0000-0000-0000-000000000000")
        ' Splits on single spaces: "A B C" gives three parts, filled into last, first and middle
        ' name; "A B" or "A  B C" (four parts) keeps the whole string as last name.
        Dim searchResult = creditorClaim.CreditorName.Split(" "c)
        If searchResult.Length = 3 Then
            ContactLine.lastname = searchResult(0)
            ContactLine.firstname = searchResult(1)
            ContactLine.middlename = searchResult(2)
        Else
            ContactLine.lastname = creditorClaim.CreditorName
        End If
        ContactLine.a_address = creditorClaim.CreditorAdress
        ContactLine.a_address2 = creditorClaim.CreditorAdress
        ContactDataSet.Contact.AddContactRow(ContactLine)
        Try
            Return ContactBO.Create(ContactDataSet, Nothing)
        Catch ex As Exception
            Throw New BOException("Произошла ошибка при создании контрагента по данным из загруженного черновика требования с CaseBook.", ex)
        End Try
    End Function

End Class
End Namespace
