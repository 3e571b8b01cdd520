' Holds the SQL commands for the AccountCategory table. The constructor passes the connection to
' BaseDAO, then InitializeComponent maps the result table and builds the select, insert, update
' and delete commands.
Imports System
Imports System.Data
Namespace DAO
Public Class AccountCategoryDAO
    Inherits BaseDAO


    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)

        'This call is required by the Component Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
    End Sub

#Region " Component Designer generated code "

    'NOTE: The following procedure is required by the Component Designer
    'It can be modified using the Component Designer.  Do not modify it
    'using the code editor.
    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "AccountCategory")
        Me.SelectCommand = Me.CreateDbCommand("SELECT * FROM AccountCategory WHERE category_id=?")

        Me.SelectByTypeCommand = Me.CreateDbCommand("SELECT * FROM AccountCategory WHERE category_type=? ORDER BY category_name")

        Me.selectByCategoryNameCommand = Me.CreateDbCommand("SELECT * FROM AccountCategory WHERE category_name=?")

        Me.selectPersonalItemGroupCommand = Me.CreateDbCommand("SELECT * FROM AccountCategory WHERE category_type=?")

        Me.SelectAllCommand = Me.CreateDbCommand("SELECT * FROM AccountCategory")

        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO AccountCategory (category_id, category_name, category_type) VALUES (?,?,?)")
        DbCommandExtension.AddParameterWithoutValue(Me.InsertCommand, "@category_id", System.Data.DbType.Guid, 0, "category_id")
        DbCommandExtension.AddParameterWithoutValue(Me.InsertCommand, "@category_name", System.Data.DbType.[String], 255, "category_name")
        DbCommandExtension.AddParameterWithoutValue(Me.InsertCommand, "@category_type", System.Data.DbType.[String], 1, "category_type")

        Me.UpdateCommand = Me.CreateDbCommand("UPDATE AccountCategory SET category_name=? WHERE category_id=?")
        DbCommandExtension.AddParameterWithoutValue(Me.UpdateCommand, "@category_name", System.Data.DbType.[String], 255, "category_name")
        DbCommandExtension.AddParameterWithoutValue(Me.UpdateCommand, "@category_id", System.Data.DbType.Guid, 0, "category_id")

        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM AccountCategory WHERE category_id=?")

    End Sub


#End Region

    Friend WithEvents SelectByTypeCommand As System.Data.IDbCommand

    ''' <summary>
    ''' Runs the same filter as SelectByTypeCommand but without sorting by category_name.
    ''' </summary>
    Friend WithEvents selectPersonalItemGroupCommand As System.Data.IDbCommand

    Friend WithEvents selectByCategoryNameCommand As System.Data.IDbCommand

End Class
End Namespace
