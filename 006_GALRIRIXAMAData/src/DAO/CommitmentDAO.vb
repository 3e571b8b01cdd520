' Builds the Commitment table commands; parameters are added in the order of the positional
' placeholders they fill.
Imports System.Data.OleDb
Namespace DAO
Public Class CommitmentDAO
    Inherits BaseDAO

    Friend SelectByTypeCommand As IDbCommand
    Public GetNonVotingByIdCommand As IDbCommand

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        oleDBDA.TableMappings.Add("Table", "Commitment")

        SelectCommand = CreateDbCommand("SELECT * FROM Commitment WHERE commitment_id=?")
        SelectAllCommand = CreateDbCommand("SELECT * FROM Commitment")

        InsertCommand = CreateDbCommand("INSERT INTO Commitment (commitment_id, commitment_name, non_voting) VALUES (?,?,?)")
        InsertCommand.AddParameterWithoutValue("@commitment_id", DbType.Guid, 0, "commitment_id")
        InsertCommand.AddParameterWithoutValue("@commitment_name", DbType.String, 255, "commitment_name")
        InsertCommand.AddParameterWithoutValue("@non_voting", DbType.Boolean, 0, "non_voting")

        UpdateCommand = CreateDbCommand("UPDATE Commitment SET commitment_name=?, non_voting=? WHERE commitment_id=?")
        UpdateCommand.AddParameterWithoutValue("@commitment_name", DbType.String, 255, "commitment_name")
        UpdateCommand.AddParameterWithoutValue("@non_voting", DbType.Boolean, 0, "non_voting")
        UpdateCommand.AddParameterWithoutValue("@commitment_id", DbType.Guid, 0, "commitment_id")

        GetNonVotingByIdCommand = CreateDbCommand("SELECT non_voting FROM Commitment WHERE commitment_id=@commitment_id")

        DeleteCommand = CreateDbCommand("DELETE FROM Commitment WHERE commitment_id=?")
    End Sub

End Class
End Namespace
