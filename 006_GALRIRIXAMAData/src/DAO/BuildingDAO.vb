' Defines the SQL commands for Building rows: selects by id, procedure, registry, debtor and name,
' a max-number query, a duplicate-number count, and insert, update and delete commands. Their
' positional parameters are added in the same order as the ? placeholders. The number and name
' columns are quoted to suit the connection type when the commands are built.
Imports System.Data
Imports GALRIRIX.AMA.Domain
Imports GALRIRIX.DBHelpers
Imports System.Guid
Imports log4net
Imports GALRIRIX.DBHelpers.Utils
Imports AMA.DBHelpers.DBCommandExtension
Namespace DAO
    Public Class BuildingDAO
        Inherits BaseDAO
#Region "SQL statements"
        Public WithEvents SelectByManProcID As IDbCommand
        Public WithEvents SelectByManProcWithClaimsOnly As IDbCommand
        Public WithEvents SelectByRegistry As IDbCommand
        Public WithEvents SelectByDeptorID As IDbCommand
        ''' <summary>
        ''' Returns the highest number within one manproc_id.
        ''' </summary>
        Public WithEvents SelectMaxBuildingNumber As IDbCommand
        Public WithEvents SelectIsExistsBuildingNumber As IDbCommand
#End Region

        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        ''' <summary>
        ''' Access gets square brackets and other connections get double quotes.
        ''' </summary>
        Private Function NameFieldName() As String
            Return CType(IIf(DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess, "[name]", """name"""), String)
        End Function

        Private Function NumberFieldName() As String
            Return CType(IIf(DB.GetConnectionType(conn) = DB.DBConnectionType.MsAccess, "[number]", """number"""), String)
        End Function

        Private Sub InitializeComponent()

            Me.oleDBDA.TableMappings.Add("Table", "Building")
            Me.SelectCommand = Me.CreateDbCommand _
                ("SELECT * FROM Building WHERE building_id=@building_id")

            Me.SelectAllCommand = Me.CreateDbCommand _
                ("SELECT * FROM Building")

            Me.SelectByManProcID = Me.CreateDbCommand _
                ("SELECT * FROM Building WHERE manproc_id=@manproc_id ORDER BY name")

            Me.SelectByManProcWithClaimsOnly = Me.CreateDbCommand _
                ("SELECT DISTINCT B.* FROM Building B INNER JOIN CreditorRegistry CR ON B.building_id=CR.building_id WHERE B.manproc_id=@manproc_id")

            Me.SelectMaxBuildingNumber = Me.CreateDbCommand _
                ("SELECT Max(" & NumberFieldName() & ") FROM Building WHERE manproc_id=@manproc_id")

            Me.SelectIsExistsBuildingNumber = Me.CreateDbCommand _
                ("SELECT Count(*) FROM Building WHERE " & NumberFieldName() & "=@number AND manproc_id=@manproc_id AND building_id<>@building_id")

            Me.SelectByRegistry = Me.CreateDbCommand _
                ("SELECT B.* FROM CreditorRegistry CR INNER JOIN Building B ON CR.building_id=B.building_id WHERE CR.registry_id=?")

            Me.SelectByDeptorID = Me.CreateDbCommand _
                ("SELECT B.* FROM ManagerProcedure MP INNER JOIN Building B ON MP.manproc_id=B.manproc_id WHERE MP.deptor_id=@deptor_id")

            Me.selectByName = Me.CreateDbCommand("SELECT * FROM Building WHERE name=@name")
            Me.InsertCommand = Me.CreateDbCommand _
                ("INSERT INTO Building(building_id, manproc_id, " & NumberFieldName() & ", " & NameFieldName() & ", address, post_index, province, city, author, building_sum, building_rest) VALUES (?,?,?,?,?,?,?,?,?,?,?)")

            InsertCommand.AddParameterWithoutValue("building_id", DbType.Guid, 0, "building_id")
            InsertCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            InsertCommand.AddParameterWithoutValue("number", DbType.Int64, 0, "number")
            InsertCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")
            InsertCommand.AddParameterWithoutValue("address", DbType.String, 255, "address")
            InsertCommand.AddParameterWithoutValue("post_index", DbType.String, 6, "post_index")
            InsertCommand.AddParameterWithoutValue("province", DbType.String, 255, "province")
            InsertCommand.AddParameterWithoutValue("city", DbType.String, 100, "city")
            InsertCommand.AddParameterWithoutValue("author", DbType.Guid, 0, "author")
            InsertCommand.AddParameterWithoutValue("building_sum", DbType.Currency, 0, "building_sum")
            InsertCommand.AddParameterWithoutValue("building_rest", DbType.Currency, 0, "building_rest")


            Me.UpdateCommand = Me.CreateDbCommand _
                ("UPDATE Building SET manproc_id=?, " & NumberFieldName() & "=?, " & NameFieldName() & "=?, address=?, post_index=?, province=?, city=?, author=? , building_sum=?, building_rest=? WHERE building_id = ?")
            UpdateCommand.AddParameterWithoutValue("manproc_id", DbType.Guid, 0, "manproc_id")
            UpdateCommand.AddParameterWithoutValue("number", DbType.Int64, 0, "number")
            UpdateCommand.AddParameterWithoutValue("name", DbType.String, 255, "name")
            UpdateCommand.AddParameterWithoutValue("address", DbType.String, 255, "address")
            UpdateCommand.AddParameterWithoutValue("post_index", DbType.String, 6, "post_index")
            UpdateCommand.AddParameterWithoutValue("province", DbType.String, 255, "province")
            UpdateCommand.AddParameterWithoutValue("city", DbType.String, 100, "city")
            UpdateCommand.AddParameterWithoutValue("author", DbType.Guid, 0, "author")

            UpdateCommand.AddParameterWithoutValue("building_sum", DbType.Currency, 0, "building_sum")
            UpdateCommand.AddParameterWithoutValue("building_rest", DbType.Currency, 0, "building_rest")

            UpdateCommand.AddParameterWithoutValue("building_id", DbType.Guid, 0, "building_id")
            Me.DeleteCommand = Me.CreateDbCommand _
                ("DELETE FROM Building WHERE building_id = ?")
            DeleteCommand.AddParameterWithoutValue("building_id", DbType.Guid, 0, "building_id")
        End Sub

        Public WithEvents selectByName As IDbCommand
    End Class
End Namespace
