' Looks up how a manager's full name is declined, either from a stored declension record or from
' the name parts of a ManagerDS row. The two overloads are identical except that the first always
' uses the shared DB.g_Connection and the second uses the connection the caller passes. Each call
' builds a new person decliner backed by a declension DAO over that connection.
Imports GALRIRIX.AMA.Domain.Declension
Imports AMA.NameDeclension.Core.Interfaces

Namespace BO

Public Module ManagerDeclension
    Public Function GetNameDeclension(ByVal row As ManagerDS.ManagerRow) As Domain.Declension.DeclensionFIOInfo
        Dim personPadezhesDecliner As IKnowlendgePersonDecliner(Of DeclensionFIOInfo, Padezh) = _
                Global.AMA.NameDeclension.Core.DeclinerFactory.CreateForPersonWithDb( _
                Global.AMA.NameDeclension.Data.DeclensionDAOFactory.CreateForPerson(DB.g_Connection))

        ' The row's declension_id decides the route: when it is null, the declension is computed
        ' from the name parts; otherwise the stored record is fetched by id.
        If row.Isdeclension_idNull Then

            ' The row's sex flag is passed negated, so the decliner receives the opposite Boolean
            ' of the stored value.
            Return personPadezhesDecliner.GetDeclensionByName(row.lastname, row.firstname, row.middlename, Not row.sex)

        Else

            ' Only the id is used here; Nothing is passed as the second argument.
            Return personPadezhesDecliner.GetDeclensionById(row.declension_id, Nothing)

        End If
    End Function

    Public Function GetNameDeclension(ByVal row As ManagerDS.ManagerRow, ByVal conn As System.Data.IDbConnection) As Domain.Declension.DeclensionFIOInfo
        Dim personPadezhesDecliner As IKnowlendgePersonDecliner(Of DeclensionFIOInfo, Padezh) = _
                Global.AMA.NameDeclension.Core.DeclinerFactory.CreateForPersonWithDb( _
                Global.AMA.NameDeclension.Data.DeclensionDAOFactory.CreateForPerson(conn))

        If row.Isdeclension_idNull Then

            Return personPadezhesDecliner.GetDeclensionByName(row.lastname, row.firstname, row.middlename, Not row.sex)

        Else

            Return personPadezhesDecliner.GetDeclensionById(row.declension_id, Nothing)

        End If
    End Function
End Module

End Namespace
