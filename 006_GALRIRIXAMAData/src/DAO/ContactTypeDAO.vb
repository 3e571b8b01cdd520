' Configures the base data access object for the ContactType table: a table mapping and select,
' insert, update and delete commands keyed by type_id.
Namespace DAO
Public Class ContactTypeDAO
    Inherits BaseDAO

    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)
        'This call is required by the Component Designer.
        InitializeComponent()

    End Sub

    'Required by the Component Designer
    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        '
        'OleDBDA
        '
        Me.oleDBDA.TableMappings.AddRange(New System.Data.Common.DataTableMapping() {New System.Data.Common.DataTableMapping("Table", "ContactType")})
        '
        'SelectCommand
        '
        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM ContactType WHERE type_id=@type_id")
        '
        'SelectAllCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM ContactType")
        '
        'InsertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO ContactType(type_id, name, person, company, judg, press, other, bank, tax, commissioner, selfcontrol) VALUES (?,?,?,?,?,?,?,?,?,?,?)")
        InsertCommand.AddParameterWithoutValue("type_id", DbType.Guid, 0, "type_id")
        InsertCommand.AddParameterWithoutValue("name", DbType.String, 50, "name")
        InsertCommand.AddParameterWithoutValue("person", DbType.Boolean, 2, "person")
        InsertCommand.AddParameterWithoutValue("company", DbType.Boolean, 2, "company")
        InsertCommand.AddParameterWithoutValue("judg", DbType.Boolean, 2, "judg")
        InsertCommand.AddParameterWithoutValue("press", DbType.Boolean, 2, "press")
        InsertCommand.AddParameterWithoutValue("other", DbType.Boolean, 2, "other")
        InsertCommand.AddParameterWithoutValue("bank", DbType.Boolean, 2, "bank")
        InsertCommand.AddParameterWithoutValue("tax", DbType.Boolean, 2, "tax")
        InsertCommand.AddParameterWithoutValue("commissioner", DbType.Boolean, 2, "commissioner")
        InsertCommand.AddParameterWithoutValue("selfcontrol", DbType.Boolean, 2, "selfcontrol")

        '
        'UpdateCommand
        '
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE ContactType SET name = ?, person = ?, company = ?, judg = ?, press = ?, other = ?, bank = ?, tax = ?, commissioner = ?, selfcontrol = ? WHERE (type_id = ?)")
        Me.UpdateCommand.AddParameterWithoutValue("name", DbType.String, 50, "name")
        Me.UpdateCommand.AddParameterWithoutValue("person", DbType.Boolean, 2, "person")
        Me.UpdateCommand.AddParameterWithoutValue("company", DbType.Boolean, 2, "company")
        Me.UpdateCommand.AddParameterWithoutValue("judg", DbType.Boolean, 2, "judg")
        Me.UpdateCommand.AddParameterWithoutValue("press", DbType.Boolean, 2, "press")
        Me.UpdateCommand.AddParameterWithoutValue("other", DbType.Boolean, 2, "other")
        Me.UpdateCommand.AddParameterWithoutValue("bank", DbType.Boolean, 2, "bank")
        Me.UpdateCommand.AddParameterWithoutValue("tax", DbType.Boolean, 2, "tax")
        Me.UpdateCommand.AddParameterWithoutValue("commissioner", DbType.Boolean, 2, "commissioner")
        Me.UpdateCommand.AddParameterWithoutValue("selfcontrol", DbType.Boolean, 2, "selfcontrol")
        Me.UpdateCommand.AddParameterWithoutValue("type_id", DbType.Guid, 0, "type_id")
        '
        'DeleteCommand
        '
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM ContactType WHERE (type_id = ?)")
        Me.DeleteCommand.AddParameterWithoutValue("type_id", DbType.Guid, 0, "type_id")

        '
        'DeleteAllCommand
        '
        Me.DeleteAllCommand = Me.CreateDbCommand("DELETE * FROM ContactType")
    End Sub

End Class
End Namespace
