' Builds commands over the DeptorContacts link table, each select joined to Deptor for its names;
' both clone commands copy the old contact's debtor links to the new contact.
Imports System.Data

Namespace DAO
Public Class DeptorContactsDAO
    Inherits BaseDAO

    Public SelectByContactIDCommand As IDbCommand
    Public SelectByDeptorIDCommand As IDbCommand
    Public SelectCreditorByDeptorIDCommand As IDbCommand
    Public CloneToContactCommand As IDbCommand
    Public CloneToCreditorCommand As IDbCommand

    Private FieldMap As String = "DC.deptor_id, DC.contact_id, " & _
                                 "D.name AS d_name, D.fullname AS d_fullname "
    ''' <summary>
    ''' Ends at the FROM list, so callers can append a WHERE clause or further tables.
    ''' </summary>
    Private BaseSelect As String = "SELECT " & FieldMap & _
                                   "FROM DeptorContacts AS DC, Deptor D "

    Public Sub New(ByRef connection As IDbConnection)
        MyBase.New(connection)
        InitializeComponent()
    End Sub
    Private Sub InitializeComponent()
        oleDBDA.TableMappings.Add("Table", "DeptorContacts")
        Me.SelectCommand = Me.CreateDbCommand(BaseSelect & _
            "WHERE DC.deptor_id = @deptor_id AND DC.contact_id = @contact_id AND DC.deptor_id=D.deptor_id")

        Me.SelectAllCommand = Me.CreateDbCommand(BaseSelect & _
            "WHERE DC.deptor_id=D.deptor_id")

        Me.SelectByContactIDCommand = Me.CreateDbCommand(BaseSelect & _
            "WHERE DC.contact_id = @contact_id AND DC.deptor_id=D.deptor_id")
        Me.SelectByDeptorIDCommand = Me.CreateDbCommand(BaseSelect & _
            "WHERE DC.deptor_id=D.deptor_id AND DC.deptor_id = @deptor_id")
        Me.SelectCreditorByDeptorIDCommand = Me.CreateDbCommand(BaseSelect & _
            ", Creditor C WHERE DC.deptor_id=D.deptor_id AND C.contact_id = DC.contact_id AND DC.deptor_id = @deptor_id")

        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO DeptorContacts (deptor_id, contact_id) VALUES (@deptor_id, @contact_id)")

        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM DeptorContacts WHERE deptor_id = @deptor_id AND contact_id = @contact_id")

        Me.CloneToContactCommand = Me.CreateDbCommand("INSERT INTO DeptorContacts " & _
                    "   (deptor_id, contact_id ) " & _
                    "SELECT deptor_id as deptor_id, @new_contact_id as contact_id " & _
                    "FROM DeptorContacts WHERE contact_id = @old_contact_id")

        Me.CloneToCreditorCommand = Me.CreateDbCommand("INSERT INTO DeptorContacts " & _
           "   (deptor_id, contact_id ) " & _
           "SELECT deptor_id as deptor_id, @new_contact_id as contact_id " & _
           "FROM DeptorContacts WHERE contact_id = @old_contact_id")
    End Sub


End Class
End Namespace
