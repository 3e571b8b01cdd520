' Builds commands for the ActionDocument link table, joining procedure, action and document names
' for display, plus a clone that copies every document link of one action to another as custom.
Option Strict On

Imports System.Data.Common
Imports System.Data.SqlClient
Imports AMA.Common


Namespace DAO

    Public Class ActionDocumentDAO : Inherits BaseDAO


        Public WithEvents SelectByProcedureIDCommand As IDbCommand

        ''' <summary>
        ''' The inner join on DocumentGroupValues drops documents with no group and repeats
        ''' documents belonging to several groups.
        ''' </summary>
        Public WithEvents SelectByActionCommand As IDbCommand

        Public WithEvents SelectByDocumentAndProcedureCommand As IDbCommand

        Public WithEvents SelectByDocumentAndActionAndProcedureCommand As IDbCommand

        Public WithEvents SelectByDocumentIDCommand As IDbCommand



        Public WithEvents CloneCommand As IDbCommand


        Public Sub New(ByRef connection As IDbConnection)
            MyBase.New(connection)
            InitializeComponent()
        End Sub

        Private Sub InitializeComponent()
            Me.oleDBDA.TableMappings.Add("Table", "ActionDocument")

            Me.SelectCommand = Me.CreateDbCommand("SELECT AD.procedure_id, AD.action_id, AD.document_id, AD.custom, P.name AS p_name, P.shortname AS p_shortname, A.name AS a_name, A.priority AS a_priority, D.name AS d_name, D.custom As iscustomdoc, D.type As doctype" &
                    " FROM ActionDocument AS AD, ProcedureList AS P, ActionList AS A, Document AS D" &
                    " WHERE AD.procedure_id=@procedure_id AND AD.action_id=@action_id AND AD.document_id=@document_id" &
                    " AND P.procedure_id = AD.procedure_id" &
                    " AND A.action_id = AD.action_id" &
                    " AND A.procedure_id = AD.procedure_id" &
                    " AND D.document_id = AD.document_id ")

            Me.SelectAllCommand = Me.CreateDbCommand("SELECT AD.procedure_id, AD.action_id, AD.document_id, AD.custom, P.name AS p_name, P.shortname AS p_shortname, A.name AS a_name, A.priority AS a_priority, D.name AS d_name, D.custom As is_custom, D.type As doctype" & _
                    " FROM ActionDocument AS AD, ProcedureList AS P, ActionList AS A, Document AS D" & _
                    " WHERE P.procedure_id = AD.procedure_id" & _
                    " AND A.action_id = AD.action_id" & _
                    " AND A.procedure_id = AD.procedure_id" & _
                    " AND D.document_id = AD.document_id ")

            Me.SelectByProcedureIDCommand = Me.CreateDbCommand("SELECT AD.procedure_id, AD.action_id, AD.document_id, AD.custom, P.name AS p_name, P.shortname AS p_shortname, A.name AS a_name, A.priority AS a_priority, D.name AS d_name, D.custom As is_custom, D.type As doctype" &
                    " FROM ActionDocument AS AD, ProcedureList AS P, ActionList AS A, Document AS D" &
                    " WHERE AD.procedure_id=@procedure_id" &
                    " AND P.procedure_id = AD.procedure_id" &
                    " AND A.action_id = AD.action_id" &
                    " AND A.procedure_id = AD.procedure_id" &
                    " AND D.document_id = AD.document_id")

            Me.SelectByActionCommand = Me.CreateDbCommand("SELECT AD.procedure_id, AD.action_id, AD.document_id, AD.custom, P.name AS p_name, P.shortname AS p_shortname, A.name AS a_name, A.priority AS a_priority, D.name AS d_name, D.custom As is_custom, D.type As doctype, DG.documentgroup_id As d_documentgroup_id" &
                    " FROM ActionDocument AS AD, ProcedureList AS P, ActionList AS A, Document AS D, DocumentGroupValues AS DG" &
                    " WHERE AD.procedure_id=@procedure_id AND AD.action_id=@action_id" &
                    " AND P.procedure_id = AD.procedure_id" &
                    " AND A.action_id = AD.action_id" &
                    " AND A.procedure_id = AD.procedure_id" &
                    " AND D.document_id = AD.document_id" &
                    " AND D.document_id = DG.document_id ")

            Me.SelectByDocumentAndProcedureCommand = Me.CreateDbCommand("SELECT AD.procedure_id, AD.action_id, AD.document_id, AD.custom" &
                    " FROM ActionDocument AS AD" &
                    " WHERE AD.procedure_id=@procedure_id AND AD.document_id=@document_id")

            Me.SelectByDocumentAndActionAndProcedureCommand = Me.CreateDbCommand("SELECT AD.procedure_id, AD.action_id, AD.document_id, AD.custom" &
                    " FROM ActionDocument AS AD" &
                    " WHERE AD.procedure_id=@procedure_id AND AD.document_id=@document_id AND AD.action_id = @action_id")

            Me.SelectByDocumentIDCommand = Me.CreateDbCommand("SELECT AD.procedure_id, AD.action_id, AD.document_id, AD.custom, P.name AS p_name, P.shortname AS p_shortname, A.name AS a_name, A.priority AS a_priority, D.name AS d_name, D.custom As is_custom, D.type As doctype" &
                    " FROM ActionDocument AS AD, ProcedureList AS P, ActionList AS A, Document AS D" &
                    " WHERE" &
                    " AD.document_id=@document_id" &
                    " AND P.procedure_id = AD.procedure_id" &
                    " AND A.action_id = AD.action_id" &
                    " AND A.procedure_id = AD.procedure_id" &
                    " AND D.document_id = AD.document_id")


            '
            'insertCommand
            '
            Me.InsertCommand = Me.CreateDbCommand("INSERT INTO ActionDocument (procedure_id, action_id, document_id, custom) VALUES (@procedure_id, @action_id, @document_id, @custom)")

            Me.DeleteCommand = Me.CreateDbCommand("DELETE FROM ActionDocument WHERE procedure_id = @procedure_id AND action_id = @action_id AND document_id = @document_id")


            Me.CloneCommand = Me.CreateDbCommand("INSERT INTO ActionDocument " & _
                     "   (procedure_id, action_id, document_id, custom ) " & _
                     "SELECT @new_procedure_id as procedure_id, @new_action_id as action_id, document_id as document_id, " & _
                     "true as custom " & _
                     "FROM ActionDocument " & _
                     "WHERE procedure_id = @old_procedure_id " & _
                     "AND action_id = @old_action_id")


        End Sub

    End Class

End Namespace
