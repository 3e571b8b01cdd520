' Defines commands for the Document table: selects by id, name, blank_id or type 0, a join through
' ActionDocument, and insert, update and delete.
Imports System.ComponentModel
Imports System.Data
Imports System.Data.OleDb

Namespace DAO
''' <summary>
''' Insert, update and delete use positional ? markers, so parameters must be added in the order the
''' markers appear; update adds document_id last to match its WHERE.
''' </summary>
Public Class DocumentDAO
    Inherits BaseDAO

    ' Used for join SQL query
    Public SelectDocByActionCommand As System.Data.IDbCommand
    Public SelectParamsCommand As System.Data.IDbCommand
    Public SelectHeadersCommand As System.Data.IDbCommand
    Public SelectByNameCommand As System.Data.IDbCommand
    Public SelectByBlankCommand As System.Data.IDbCommand

    Public UpdateExcludedCommand As System.Data.IDbCommand

    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)
        Me.InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me.oleDBDA.TableMappings.Add("Table", "Document")
        '
        'SelectCommand
        '
        Me.SelectCommand = Me.CreateDbCommand("SELECT document_id, type, name, template, copy_file, add_reports, mail_type, r_name, r_addr, custom, extend, onblank, blank_id, description, excluded, ref_document_id, checksumm, elems, fields FROM Document WHERE document_id = @document_id")

        Me.SelectHeadersCommand = Me.CreateDbCommand("SELECT document_id, type, name, template, copy_file, add_reports, mail_type, r_name, r_addr, custom, extend, onblank, blank_id, description, excluded, ref_document_id, checksumm, elems, fields FROM Document WHERE type = 0")

        '
        'SelectAllCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand("SELECT document_id, type, name, template, copy_file, add_reports, mail_type, r_name, r_addr, custom, extend, onblank, blank_id, description, excluded, ref_document_id, checksumm, elems, fields FROM Document")
        '
        'SelectDocByActionCommand
        '
        Me.SelectDocByActionCommand = Me.CreateDbCommand("SELECT D.document_id, D.extend, D.type, D.name, D.template, D.copy_file, D.add_reports, D.excluded, D.ref_document_id, mail_type, r_name, r_addr, D.custom FROM Document as D, ActionDocument as AD WHERE AD.procedure_id = @procedure_id and AD.action_id = @action_id and AD.document_id = D.document_id")
        '
        'SelectParamsCommand
        '
        Me.SelectParamsCommand = Me.CreateDbCommand("")

        Me.SelectByNameCommand = Me.CreateDbCommand("SELECT document_id, type, name, template, copy_file, add_reports, mail_type, r_name, r_addr, custom, extend, onblank, blank_id, description, excluded, ref_document_id, checksumm, elems, fields FROM Document WHERE name = @name")

        Me.SelectByBlankCommand = Me.CreateDbCommand("SELECT document_id, type, name, template, copy_file, add_reports, mail_type, r_name, r_addr, custom, extend, onblank, blank_id, description, excluded, ref_document_id, checksumm, elems, fields FROM Document WHERE blank_id = @blank_id")

        '
        'InsertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO Document (document_id, type, name, template, copy_file, add_reports, mail_type, r_name, r_addr, custom, extend, onblank, blank_id, description, excluded, ref_document_id, checksumm, elems, fields) VALUES (?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?, ?)")

        With Me.InsertCommand
            .AddParameterWithoutValue("document_id", DbType.Guid, 0, "document_id")
            .AddParameterWithoutValue("type", DbType.Int32, 0, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "type", DataRowVersion.Current)
            .AddParameterWithoutValue("name", DbType.String, 255, "name")
            .AddParameterWithoutValue("template", DbType.String, 255, "template")
            .AddParameterWithoutValue("copy_file", DbType.Boolean, 1, "copy_file")
            .AddParameterWithoutValue("add_reports", DbType.Boolean, 1, "add_reports")
            .AddParameterWithoutValue("mail_type", DbType.Int32, 0, "mail_type")
            .AddParameterWithoutValue("r_name", DbType.Guid, 0, "r_name")
            .AddParameterWithoutValue("r_addr", DbType.Guid, 0, "r_addr")
            .AddParameterWithoutValue("custom", DbType.Boolean, 1, "custom")
            .AddParameterWithoutValue("extend", DbType.String, 255, "extend")
            .AddParameterWithoutValue("onblank", DbType.Boolean, 1, "onblank")
            .AddParameterWithoutValue("blank_id", DbType.Guid, 0, "blank_id")
            .AddParameterWithoutValue("description", DbType.String, 0, "description")
            .AddParameterWithoutValue("excluded", DbType.Boolean, 1, "excluded")
            .AddParameterWithoutValue("ref_document_id", DbType.Guid, 0, "ref_document_id")
            .AddParameterWithoutValue("checksumm", DbType.String, 32, "checksumm")
            .AddParameterWithoutValue("elems", DbType.String, 0, "elems")
            .AddParameterWithoutValue("fields", DbType.String, 0, "fields")
        End With
        '
        'UpdateCommand
        '
        Me.UpdateCommand = Me.CreateDbCommand("UPDATE Document SET type = ?, name = ?, template = ?, copy_file = ?, add_reports = ?, mail_type = ?, r_name = ?, r_addr = ?, custom = ?, extend = ?, onblank = ?, blank_id = ?, description = ?, excluded = ?, ref_document_id = ?, checksumm = ?, elems = ?, fields = ? WHERE document_id = ?")

        With Me.UpdateCommand
            .AddParameterWithoutValue("type", DbType.Int32, 0, ParameterDirection.Input, False, CType(10, Byte), CType(0, Byte), "type", DataRowVersion.Current)
            .AddParameterWithoutValue("name", DbType.String, 255, "name")
            .AddParameterWithoutValue("template", DbType.String, 255, "template")
            .AddParameterWithoutValue("copy_file", DbType.Boolean, 1, "copy_file")
            .AddParameterWithoutValue("add_reports", DbType.Boolean, 1, "add_reports")
            .AddParameterWithoutValue("mail_type", DbType.Int32, 0, "mail_type")
            .AddParameterWithoutValue("r_name", DbType.Guid, 0, "r_name")
            .AddParameterWithoutValue("r_addr", DbType.Guid, 0, "r_addr")
            .AddParameterWithoutValue("custom", DbType.Boolean, 1, "custom")
            .AddParameterWithoutValue("extend", DbType.String, 255, "extend")
            .AddParameterWithoutValue("onblank", DbType.Boolean, 1, "onblank")
            .AddParameterWithoutValue("blank_id", DbType.Guid, 0, "blank_id")
            .AddParameterWithoutValue("description", DbType.String, 0, "description")
            .AddParameterWithoutValue("excluded", DbType.Boolean, 1, "excluded")
            .AddParameterWithoutValue("ref_document_id", DbType.Guid, 0, "ref_document_id")
            .AddParameterWithoutValue("checksumm", DbType.String, 32, "checksumm")
            .AddParameterWithoutValue("elems", DbType.String, 0, "elems")
            .AddParameterWithoutValue("fields", DbType.String, 0, "fields")
            .AddParameterWithoutValue("document_id", DbType.Guid, 0, "document_id")
        End With

        ' UpdateExcluded
        Me.UpdateExcludedCommand = Me.CreateDbCommand("UPDATE Document SET excluded=@excluded WHERE document_id = @document_id")

        '
        'DeleteCommand
        '
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM Document WHERE document_id = ?")

        With Me.DeleteCommand
            .AddParameterWithoutValue("document_id", DbType.Guid, 0, "document_id")
        End With
        Me.DeleteAllCommand = Me.CreateDbCommand("DELETE FROM Document")


    End Sub


End Class
End Namespace
