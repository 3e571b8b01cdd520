' Builds a debtor's name declension and turns each grammatical case into one display string.
' GetNameDeclension picks the source: a stored declension found by declension_id when the row has
' one, otherwise one worked out from the row's name parts. GetFullNameDeclension casts that result
' to Declension(Of DeclensionFIO) and passes all six cases through PrepareFioToString.
Imports GALRIRIX.AMA.Domain.Declension
Imports AMA.NameDeclension.Core
Imports AMA.NameDeclension.Data

Namespace BO
    Public Module DebtorDeclension


        Public Function GetNameDeclension(row As DeptorDS.DeptorRow, Optional tr As IDbTransaction = Nothing, Optional conn As IDbConnection = Nothing) As DeclensionFIOInfo
            ' Falls back to the shared connection when none is given. tr reaches only the lookup
            ' by id; the lookup by name does not receive it.
            If conn Is Nothing Then conn = DB.g_Connection
            Dim declensionBo = CType(DeclinerFactory.CreateForPersonWithDb(DeclensionDAOFactory.CreateForPerson(conn)),
                        Global.AMA.NameDeclension.Core.Interfaces.IKnowlendgePersonDecliner(Of DeclensionFIOInfo, Padezh))
            ' A null declension_id means no stored declension exists, so one is derived from the
            ' names. The gender argument passed is the negation of row.sex.
            If (row.Isdeclension_idNull) Then
                Return declensionBo.GetDeclensionByName(row.last_name, row.first_name, row.middle_name, Not row.sex)
            End If
            Return declensionBo.GetDeclensionById(row.declension_id, tr)
        End Function

        Public Function GetFullNameDeclension(row As DeptorDS.DeptorRow) As Declension(Of String)
            ' No transaction or connection is passed here, so the lookup runs on the shared
            ' connection.
            Dim fi = GetNameDeclension(row)
            Return New Declension(Of String) With {
                .Nominative = PrepareFioToString(CType(fi, Declension(Of DeclensionFIO)).Nominative),
                .Genitive = PrepareFioToString(CType(fi, Declension(Of DeclensionFIO)).Genitive),
                .Dative = PrepareFioToString(CType(fi, Declension(Of DeclensionFIO)).Dative),
                .Accusative = PrepareFioToString(CType(fi, Declension(Of DeclensionFIO)).Accusative),
                .Ablative = PrepareFioToString(CType(fi, Declension(Of DeclensionFIO)).Ablative),
                .Prepositional = PrepareFioToString(CType(fi, Declension(Of DeclensionFIO)).Prepositional)
            }
        End Function

        ''' <summary>
        ''' Null or empty parts are dropped before joining. For example, Lastname "A", Firstname "B"
        ''' and an empty Middlename give "A B" with one space. All parts empty give an empty string.
        ''' </summary>
        Public Function PrepareFioToString(fio As DeclensionFIO) As String
            Dim result As New List(Of String)
            If Not String.IsNullOrEmpty(fio.Lastname) Then
                result.Add(fio.Lastname)
            End If
            If Not String.IsNullOrEmpty(fio.Firstname) Then
                result.Add(fio.Firstname)
            End If
            If Not String.IsNullOrEmpty(fio.Middlename) Then
                result.Add(fio.Middlename)
            End If
            Return String.Join(" ", result)
        End Function
    End Module
End Namespace
