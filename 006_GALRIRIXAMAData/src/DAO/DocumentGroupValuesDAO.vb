' Builds queries that join DocumentGroupValues to Document, DocumentGroup, ActionDocument and
' ActionList. They are assembled from shared SELECT and WHERE fragments, which must be set before
' the commands that concatenate them.
Imports System.ComponentModel
Imports System.Data
Imports System.Data.OleDb

Namespace DAO
Public Class DocumentGroupValuesDAO
    Inherits BaseDAO

    ' Used for join SQL query
    Public SelectByDocumentIDCommand As System.Data.IDbCommand
    Public SelectByGroupIDCommand As System.Data.IDbCommand
    Public SelectByProcedureIDCommand As System.Data.IDbCommand
    Public SelectTemplatesCommand As System.Data.IDbCommand
    Public SelectBlanksCommand As System.Data.IDbCommand
    Public SelectByDocumentIDAndActionIDCommand As System.Data.IDbCommand

    Public DeleteByDocCommand As System.Data.IDbCommand

    Public SelectTemplatesHideClosedCommand As System.Data.IDbCommand

    Private _selectStatement As String
    Private _allWhereStatement As String
    ''' <summary>
    ''' Adds the visible-group filter to the join conditions. SelectAllCommand uses only
    ''' _allWhereStatement, so it is the only query here that can return rows from hidden groups.
    ''' </summary>
    Private _baseWhereStatement As String


    Public Sub New(ByRef connection As System.Data.IDbConnection)
        MyBase.New(connection)
        Me.InitializeComponent()
    End Sub

    Private Sub InitializeComponent()
        Me._selectStatement = "SELECT DG.document_id, DG.documentgroup_id, " & _
            "AD.procedure_id AS procedure_id, " & _
            "AD.action_id AS action_id, " & _
            "D.name AS documentname, " & _
            "D.custom AS customdoc, " & _
            "A.name AS actionname, " & _
            "D.extend AS extend, " & _
            "D.template AS template, " & _
            "D.description AS docdescription, " & _
            "D.excluded as excluded, " & _
            "D.ref_document_id as ref_document_id, " & _
            "AD.custom AS customactiondoc, " & _
            "G.name AS groupname, " & _
            "A.priority AS actionpriority FROM DocumentGroupValues As DG, Document AS D, " & _
                "DocumentGroup AS G, ActionDocument AS AD, " & _
                "ActionList AS A "

        Me._allWhereStatement = "WHERE DG.document_id=D.document_id AND " & _
            "DG.document_id=AD.document_id AND " & _
            "DG.documentgroup_id=G.documentgroup_id AND " & _
            "A.action_id = AD.action_id "

        Me._baseWhereStatement = Me._allWhereStatement & _
            "AND G.visible = True "

        Me.oleDBDA.TableMappings.Add("Table", "DocumentGroupValues")
        '
        'SelectCommand
        '
        Me.SelectCommand = Me.CreateDbCommand(Me._selectStatement & Me._baseWhereStatement & _
                                              "AND DG.document_id=@document_id AND DG.documentgroup_id=@documentgroup_id AND " & _
                                              "AD.procedure_id=@procedure_id")
        '
        'SelectByDocumentIDCommand
        '
        Me.SelectByDocumentIDCommand = Me.CreateDbCommand(Me._selectStatement & Me._baseWhereStatement & _
                                                          "AND DG.document_id=@document_id")
        '
        'SelectByGroupIDCommand
        '
        Me.SelectByGroupIDCommand = Me.CreateDbCommand(Me._selectStatement & Me._baseWhereStatement & _
                                                       "AND DG.documentgroup_id=@documentgroup_id")
        '
        'SelectByProcedureIDCommand
        '
        Me.SelectByProcedureIDCommand = Me.CreateDbCommand(Me._selectStatement & Me._baseWhereStatement & _
                                                           "AND AD.procedure_id=@procedure_id")
        '
        'SelectAllCommand
        '
        Me.SelectAllCommand = Me.CreateDbCommand(Me._selectStatement & Me._allWhereStatement)
        '
        'SelectTemplatesCommand
        '
        Me.SelectTemplatesCommand = Me.CreateDbCommand("SELECT DG.document_id, DG.documentgroup_id, " & _
            "D.name AS documentname, " & _
            "D.custom AS customdoc, " & _
            "D.extend AS extend, " & _
            "D.template as template, " & _
            "G.name AS groupname, " & _
            "D.description AS docdescription, " & _
            "D.excluded as excluded, " & _
            "D.ref_document_id as ref_document_id " & _
            "FROM DocumentGroupValues As DG, Document AS D, " & _
                 "DocumentGroup AS G WHERE DG.document_id=D.document_id AND " & _
            "DG.documentgroup_id=G.documentgroup_id AND G.visible = True ")

        Me.SelectTemplatesHideClosedCommand = Me.CreateDbCommand("SELECT DG.document_id, DG.documentgroup_id, " & _
            "D.name AS documentname, " & _
            "D.custom AS customdoc, " & _
            "D.extend AS extend, " & _
            "D.template as template, " & _
            "G.name AS groupname, " & _
            "D.description AS docdescription, " & _
            "D.excluded as excluded, " & _
            "D.ref_document_id as ref_document_id " & _
            "FROM DocumentGroupValues As DG, Document AS D, " & _
                 "DocumentGroup AS G WHERE DG.document_id=D.document_id AND " & _
            "DG.documentgroup_id=G.documentgroup_id AND G.visible = True " & _
            "AND D.excluded = False")


        Me.SelectBlanksCommand = Me.CreateDbCommand("SELECT DG.document_id, DG.documentgroup_id, " & _
            "D.name AS documentname, " & _
            "D.custom AS customdoc, " & _
            "D.extend AS extend, " & _
            "D.template as template, " & _
            "G.name AS groupname, " & _
            "D.description AS docdescription, " & _
            "D.excluded as excluded, " & _
            "D.ref_document_id as ref_document_id " & _
            "FROM DocumentGroupValues As DG, Document AS D, " & _
                 "DocumentGroup AS G WHERE DG.document_id=D.document_id AND " & _
            "DG.documentgroup_id=G.documentgroup_id AND G.visible = True " & _
            "AND D.onblank = False AND G.documentgroup_id = '{00000001-0000-0000-0000-000000000000}'")

        Me.SelectByDocumentIDAndActionIDCommand = Me.CreateDbCommand(Me._selectStatement & Me._baseWhereStatement & _
                                                                     "AND DG.document_id=@document_id AND AD.action_id=@action_id")

        '
        'InsertCommand
        '
        Me.InsertCommand = Me.CreateDbCommand("INSERT INTO DocumentGroupValues (document_id, documentgroup_id) VALUES (@document_id, @documentgroup_id)")
        '
        'DeleteCommand
        '
        Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM DocumentGroupValues WHERE document_id = @document_id AND documentgroup_id = @group_id")
        '
        'DeleteByDocument
        '
        Me.DeleteByDocCommand = Me.CreateDbCommand("DELETE FROM DocumentGroupValues WHERE document_id = @document_id")
        '
        'DeleteAll Command
        '
        Me.DeleteAllCommand = Me.CreateDbCommand("DELETE FROM DocumentGroupValues")


    End Sub


End Class
End Namespace
