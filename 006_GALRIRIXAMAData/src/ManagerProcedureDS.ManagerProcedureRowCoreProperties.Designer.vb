Option Strict Off
Option Explicit On

Partial Public Class ManagerProcedureDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ManagerProcedureDataTable
        Inherits Global.System.Data.TypedTableBase(Of ManagerProcedureRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As ManagerProcedureDS = New ManagerProcedureDS()
            Dim any1 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Global.System.Xml.Schema.XmlSchemaAny = New Global.System.Xml.Schema.XmlSchemaAny()
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Global.System.Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Global.System.Xml.Schema.XmlSchemaAttribute = New Global.System.Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "ManagerProcedureDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            Dim dsSchema As Global.System.Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Dim s2 As Global.System.IO.MemoryStream = New Global.System.IO.MemoryStream()
                Try 
                    Dim schema As Global.System.Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As Global.System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Global.System.Xml.Schema.XmlSchema)
                        s2.SetLength(0)
                        schema.Write(s2)
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0
                            
                            Do While ((s1.Position <> s1.Length)  _
                                        AndAlso (s1.ReadByte = s2.ReadByte))
                                
                                
                            Loop
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If
                        
                    Loop
                Finally
                    If (Not (s1) Is Nothing) Then
                        s1.Close
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close
                    End If
                End Try
            End If
            xs.Add(dsSchema)
            Return type
        End Function
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class ManagerProcedureRow
        Inherits Global.System.Data.DataRow
        
        Private tableManagerProcedure As ManagerProcedureDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableManagerProcedure = CType(Me.Table,ManagerProcedureDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manager_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.manager_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'manager_id' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.manager_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property procedure_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.procedure_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'procedure_id' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.procedure_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deptor_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.deptor_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'deptor_id' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.deptor_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property m_firstname() As String
            Get
                If Me.Ism_firstnameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.m_firstnameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.m_firstnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property m_lastname() As String
            Get
                If Me.Ism_lastnameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.m_lastnameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.m_lastnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property m_middlename() As String
            Get
                If Me.Ism_middlenameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.m_middlenameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.m_middlenameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property p_name() As String
            Get
                If Me.Isp_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.p_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.p_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property p_readablename() As String
            Get
                If Me.Isp_readablenameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.p_readablenameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.p_readablenameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property p_shortname() As String
            Get
                If Me.Isp_shortnameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.p_shortnameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.p_shortnameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property d_name() As String
            Get
                If Me.Isd_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.d_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.d_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property declaration_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.declaration_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'declaration_date' в таблице 'ManagerProcedure' равно DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.declaration_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property verdict_def_id() As String
            Get
                If Me.Isverdict_def_idNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.verdict_def_idColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.verdict_def_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property verdict_id() As String
            Get
                If Me.Isverdict_idNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.verdict_idColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.verdict_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property beginFoundation() As Short
            Get
                If Me.IsbeginFoundationNull Then
                    Return 0
                Else
                    Return CType(Me(Me.tableManagerProcedure.beginFoundationColumn),Short)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.beginFoundationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property appointFoundation() As Short
            Get
                If Me.IsappointFoundationNull Then
                    Return 0
                Else
                    Return CType(Me(Me.tableManagerProcedure.appointFoundationColumn),Short)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.appointFoundationColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property procedure_start() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.procedure_startColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'procedure_start' в таблице 'ManagerProcedure' равно DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.procedure_startColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property procedure_finish() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.procedure_finishColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'procedure_finish' в таблице 'ManagerProcedure' равно DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.procedure_finishColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property assigned_manager_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.assigned_manager_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'assigned_manager_date' в таблице 'ManagerProcedure' равно "& _ 
                            "DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.assigned_manager_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property newspaper_contact_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.newspaper_contact_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'newspaper_contact_id' в таблице 'ManagerProcedure' равно DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.newspaper_contact_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property newspaper_no() As String
            Get
                If Me.Isnewspaper_noNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.newspaper_noColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.newspaper_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property publication_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.publication_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'publication_date' в таблице 'ManagerProcedure' равно DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.publication_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property assembly_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.assembly_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'assembly_date' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.assembly_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property next_session_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.next_session_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'next_session_date' в таблице 'ManagerProcedure' равно DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.next_session_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property contact_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.contact_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'contact_id' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.contact_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property closed() As Boolean
            Get
                If Me.IsclosedNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableManagerProcedure.closedColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.closedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property last_registry_dates() As String
            Get
                If Me.Islast_registry_datesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.last_registry_datesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.last_registry_datesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property owner_contact_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.owner_contact_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'owner_contact_id' в таблице 'ManagerProcedure' равно DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.owner_contact_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ensurence_dop_number() As String
            Get
                If Me.Isensurence_dop_numberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.ensurence_dop_numberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.ensurence_dop_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property ensurence_dop_name() As String
            Get
                If Me.Isensurence_dop_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.ensurence_dop_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.ensurence_dop_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manproc_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.manproc_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'manproc_id' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.manproc_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property managerfee() As Double
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.managerfeeColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'managerfee' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.managerfeeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property managerfee_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.managerfee_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'managerfee_date' в таблице 'ManagerProcedure' равно DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.managerfee_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property judge_name() As String
            Get
                If Me.Isjudge_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.judge_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.judge_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property procedure_continue() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.procedure_continueColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'procedure_continue' в таблице 'ManagerProcedure' равно DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.procedure_continueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property procedure_stop() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.procedure_stopColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'procedure_stop' в таблице 'ManagerProcedure' равно DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.procedure_stopColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property registryclose_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.registryclose_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'registryclose_date' в таблице 'ManagerProcedure' равно DBN"& _ 
                            "ull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.registryclose_dateColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
