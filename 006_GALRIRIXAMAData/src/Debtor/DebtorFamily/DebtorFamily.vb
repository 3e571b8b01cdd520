' Reads a debtor's family members from the DebtorFamily table and turns their stored JSON into
' typed Spouse, Dependent and DebtorHeir objects. DebtorFamilyDAO.GetDebtorFamilyMembersByDebtorId
' loads every row of one debtor as a DebtorFamilyModel, and its Get...FromList functions split
' that list by member kind. The matching adapter, built with the same debtor id, then deserializes
' each row's Json and sets the row id and debtor id on the result. JSON properties the member
' classes do not declare land in OtherData through JsonExtensionData, so re-serializing a member
' writes them back, and DebtorPhysicalModelToLoad keeps the rest of a debtor card the same way.
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports GALRIRIX.AMA.Domain.DebtorFamily

Namespace Global.GALRIRIX.AMA.Domain.DebtorFamily

    ''' <summary>What a member of the debtor's family is to the debtor.</summary>
    Public Enum FamilyMemberType As Short
        ''' <summary>
        ''' These codes match the member_type values read by DebtorFamilyDAO; zero or any other
        ''' stored code falls outside every Get...FromList filter.
        ''' </summary>
        Spouse = 1
        Dependent = 2
        Heir = 3
    End Enum

    ''' <summary>A row of DebtorFamily: the member's kind and data (JSON).</summary>
    Public Class DebtorFamilyModel
        Public Property Id As Guid
        Public Property DebtorId As Guid
        Public Property MemberType As FamilyMemberType
        ''' <summary>
        ''' Never Nothing when built by DebtorFamilyDAO, because a NULL json column becomes "{}".
        ''' </summary>
        Public Property Json As String
    End Class

    ''' <summary>What every family member has: the debtor, the name and the birth date.</summary>
    Public MustInherit Class FamilyMember
        Public Property Id As Guid
        Public Property DebtorId As Guid
        Public Property Lastname As String
        Public Property Firstname As String
        Public Property Middlename As String
        ''' <summary>
        ''' Kept as text, in whatever form the stored JSON holds it.
        ''' </summary>
        Public Property BirthDate As String
        ''' <summary>The other data of the member, kept as it was stored.</summary>
        <JsonExtensionData>
        Public Property OtherData As IDictionary(Of String, JToken)
    End Class

End Namespace

Namespace Global.GALRIRIX.AMA.Domain.DebtorFamily.Spouse
    ''' <summary>
    ''' Adds nothing to FamilyMember; the separate type only decides which adapter and which list a
    ''' member belongs to.
    ''' </summary>
    Public Class Spouse
        Inherits FamilyMember
    End Class
End Namespace

Namespace Global.GALRIRIX.AMA.Domain.DebtorFamily.Dependent
    Public Class Dependent
        Inherits FamilyMember
    End Class
End Namespace

Namespace Global.GALRIRIX.AMA.Domain.DebtorFamily.Heirs
    Public Class DebtorHeir
        Inherits FamilyMember
    End Class
End Namespace

Namespace Global.AMA.Debtor.Main.DebtorFamily.Data

    ''' <summary>The family part of a citizen debtor's card (the debtor's json column).</summary>
    Public Class DebtorPhysicalModelToLoad
        ''' <summary>
        ''' All three lists stay Nothing when the card's JSON lacks the matching key.
        ''' </summary>
        Public Property spouses As IList(Of GALRIRIX.AMA.Domain.DebtorFamily.Spouse.Spouse)
        Public Property dependents As IList(Of GALRIRIX.AMA.Domain.DebtorFamily.Dependent.Dependent)
        Public Property heirs As IList(Of GALRIRIX.AMA.Domain.DebtorFamily.Heirs.DebtorHeir)
        ''' <summary>The other data of the card, kept as it was stored.</summary>
        <JsonExtensionData>
        Public Property OtherData As IDictionary(Of String, JToken)
    End Class

    ''' <summary>A previous passport as stored in previous_passport_info (JSON list).</summary>
    Public Class DebtorPreviousPassport
        ''' <summary>
        ''' A flat form of a previous passport, unlike the nested DebtorPreviousPassportData of the
        ''' domain model.
        ''' </summary>
        Public Property PassportSerial As String
        Public Property PassportNumber As String
        Public Property IssuedBy As String
        Public Property BirthDate As String
        Public Property BirthPlace As String
    End Class

    ''' <summary>Reads the debtor's family from DebtorFamily (family_member_id, deptor_id, member_type, json).</summary>
    Public Class DebtorFamilyDAO
        ''' <summary>
        ''' Never opened or closed here; the caller owns the connection and must have it open before
        ''' GetDebtorFamilyMembersByDebtorId runs, since ExecuteReader needs an open connection.
        ''' </summary>
        Private ReadOnly conn As IDbConnection

        Public Sub New(connection As IDbConnection)
            conn = connection
        End Sub

        Public Function GetDebtorFamilyMembersByDebtorId(debtorId As Guid) As IList(Of DebtorFamilyModel)
            Dim result As New List(Of DebtorFamilyModel)
            Using cmd = conn.CreateCommand()
                ' Filters on deptor_id only, with no ORDER BY, so rows come back in whatever order
                ' the database returns them.
                cmd.CommandText = "SELECT family_member_id, deptor_id, member_type, json FROM DebtorFamily WHERE deptor_id = @deptor_id"
                Dim p = cmd.CreateParameter()
                p.ParameterName = "@deptor_id"
                p.DbType = DbType.Guid
                ' Passed as a typed Guid parameter rather than spliced into the SQL text.
                p.Value = debtorId
                cmd.Parameters.Add(p)
                Using reader = cmd.ExecuteReader()
                    While reader.Read()
                        ' family_member_id and deptor_id are read with GetGuid, so both must be
                        ' non-NULL; member_type goes through Convert.ToInt16, which accepts
                        ' whichever numeric type the provider returns, so a stored 2 read as Int32
                        ' becomes Dependent.
                        result.Add(New DebtorFamilyModel With {
                            .Id = reader.GetGuid(0), .DebtorId = reader.GetGuid(1),
                            .MemberType = CType(Convert.ToInt16(reader.GetValue(2)), FamilyMemberType),
                            .Json = If(reader.IsDBNull(3), "{}", reader.GetString(3))})
                    End While
                End Using
            End Using
            Return result
        End Function

        ''' <summary>
        ''' Shared filter of the three Get...FromList functions. A Nothing list gives a new empty
        ''' list; otherwise it returns a new list of the matching rows in their original order, so
        ''' changing the result leaves the input untouched.
        ''' </summary>
        Private Shared Function OfType(members As IList(Of DebtorFamilyModel), kind As FamilyMemberType) As IList(Of DebtorFamilyModel)
            If members Is Nothing Then Return New List(Of DebtorFamilyModel)
            Return members.Where(Function(m) m.MemberType = kind).ToList()
        End Function

        Public Function GetSpousesFromList(members As IList(Of DebtorFamilyModel)) As IList(Of DebtorFamilyModel)
            Return OfType(members, FamilyMemberType.Spouse)
        End Function

        Public Function GetDependentsFromList(members As IList(Of DebtorFamilyModel)) As IList(Of DebtorFamilyModel)
            Return OfType(members, FamilyMemberType.Dependent)
        End Function

        Public Function GetHeirsFromList(members As IList(Of DebtorFamilyModel)) As IList(Of DebtorFamilyModel)
            Return OfType(members, FamilyMemberType.Heir)
        End Function
    End Class

End Namespace

Namespace Global.AMA.Debtor.Main.DebtorFamily.Helpers

    ''' <summary>Turns stored family rows into the members of one debtor.</summary>
    Public MustInherit Class FamilyAdapter(Of T As {FamilyMember, New})
        ''' <summary>
        ''' Written onto every mapped member, overriding the row's own DebtorId and any debtor id in
        ''' its JSON.
        ''' </summary>
        Private ReadOnly debtorId As Guid

        Protected Sub New(debtorId As Guid)
            Me.debtorId = debtorId
        End Sub

        ''' <summary>
        ''' For each row this deserializes Json as T, falls back to a new T when the result is
        ''' Nothing (for example JSON text null), then sets Id from the row and DebtorId from the
        ''' adapter; malformed JSON makes DeserializeObject throw, so no list is returned.
        ''' </summary>
        Protected Function Map(models As IList(Of DebtorFamilyModel)) As IList(Of T)
            Dim result As New List(Of T)
            If models Is Nothing Then Return result
            For Each m In models
                Dim member = If(JsonConvert.DeserializeObject(Of T)(m.Json), New T())
                member.Id = m.Id
                member.DebtorId = debtorId
                result.Add(member)
            Next
            Return result
        End Function
    End Class

    ''' <summary>
    ''' Each concrete adapter only fixes T and calls Map, so pass it the output of the matching
    ''' Get...FromList, since Map does not check MemberType.
    ''' </summary>
    Public Class SpouseAdapter
        Inherits FamilyAdapter(Of GALRIRIX.AMA.Domain.DebtorFamily.Spouse.Spouse)
        Public Sub New(debtorId As Guid)
            MyBase.New(debtorId)
        End Sub
        Public Function MapToSpouseList(models As IList(Of DebtorFamilyModel)) As IList(Of GALRIRIX.AMA.Domain.DebtorFamily.Spouse.Spouse)
            Return Map(models)
        End Function
    End Class

    Public Class DependentAdapter
        Inherits FamilyAdapter(Of GALRIRIX.AMA.Domain.DebtorFamily.Dependent.Dependent)
        Public Sub New(debtorId As Guid)
            MyBase.New(debtorId)
        End Sub
        Public Function MapToDependentList(models As IList(Of DebtorFamilyModel)) As IList(Of GALRIRIX.AMA.Domain.DebtorFamily.Dependent.Dependent)
            Return Map(models)
        End Function
    End Class

    Public Class HeirAdapter
        Inherits FamilyAdapter(Of GALRIRIX.AMA.Domain.DebtorFamily.Heirs.DebtorHeir)
        Public Sub New(debtorId As Guid)
            MyBase.New(debtorId)
        End Sub
        Public Function MapToHeirsList(models As IList(Of DebtorFamilyModel)) As IList(Of GALRIRIX.AMA.Domain.DebtorFamily.Heirs.DebtorHeir)
            Return Map(models)
        End Function
    End Class

End Namespace
