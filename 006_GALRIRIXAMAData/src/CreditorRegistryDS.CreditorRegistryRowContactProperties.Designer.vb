Option Strict Off
Option Explicit On

Partial Public Class CreditorRegistryDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CreditorClaimPawnDataTable
        Inherits Global.System.Data.TypedTableBase(Of CreditorClaimPawnRow)
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub RemoveCreditorClaimPawnRow(ByVal row As CreditorClaimPawnRow)
            Me.Rows.Remove(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Shared Function GetTypedTableSchema(ByVal xs As Global.System.Xml.Schema.XmlSchemaSet) As Global.System.Xml.Schema.XmlSchemaComplexType
            Dim type As Global.System.Xml.Schema.XmlSchemaComplexType = New Global.System.Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Global.System.Xml.Schema.XmlSchemaSequence = New Global.System.Xml.Schema.XmlSchemaSequence()
            Dim ds As CreditorRegistryDS = New CreditorRegistryDS()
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
            attribute2.FixedValue = "CreditorClaimPawnDataTable"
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
    Partial Public Class CreditorRegistryRow
        Inherits Global.System.Data.DataRow
        
        Private tableCreditorRegistry As CreditorRegistryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCreditorRegistry = CType(Me.Table,CreditorRegistryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property registry_id As Global.System.Guid
            Get
                Return CType(Me(Me.tableCreditorRegistry.registry_idColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableCreditorRegistry.registry_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property contact_id As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry.contact_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'contact_id' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry.contact_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property building_id As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry.building_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'building_id' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry.building_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property creditor_no As Long
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry.creditor_noColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'creditor_no' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry.creditor_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property number_line As Long
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry.number_lineColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'number_line' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry.number_lineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property date_in As Date
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry.date_inColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_in' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry.date_inColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property queue As Byte
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry.queueColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'queue' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry.queueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property part As Byte
            Get
                If Me.IspartNull Then
                    Return CType(1,Byte)
                Else
                    Return CType(Me(Me.tableCreditorRegistry.partColumn),Byte)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.partColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property note As String
            Get
                If Me.IsnoteNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.noteColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.noteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property name As String
            Get
                If Me.IsnameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property address As String
            Get
                If Me.IsaddressNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.addressColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.addressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property address_post As String
            Get
                If Me.Isaddress_postNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.address_postColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.address_postColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property requisites As String
            Get
                If Me.IsrequisitesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.requisitesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.requisitesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property account As String
            Get
                If Me.IsaccountNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.accountColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.accountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property director As String
            Get
                If Me.IsdirectorNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.directorColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.directorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manproc_id As Global.System.Guid
            Get
                Return CType(Me(Me.tableCreditorRegistry.manproc_idColumn),Global.System.Guid)
            End Get
            Set
                Me(Me.tableCreditorRegistry.manproc_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property root_id As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry.root_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'root_id' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry.root_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property prev_id As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry.prev_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'prev_id' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry.prev_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property next_id As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry.next_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'next_id' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry.next_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _name As String
            Get
                If Me.Is_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _contact_id As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry._contact_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_contact_id' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry._contact_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _queue As Byte
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry._queueColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_queue' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry._queueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _queueString As String
            Get
                If Me.Is_queueStringNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._queueStringColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._queueStringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _part As Byte
            Get
                If Me.Is_partNull Then
                    Return CType(1,Byte)
                Else
                    Return CType(Me(Me.tableCreditorRegistry._partColumn),Byte)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._partColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _passport_id As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry._passport_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_passport_id' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry._passport_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _passport_series As String
            Get
                If Me.Is_passport_seriesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._passport_seriesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._passport_seriesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _passport_number As String
            Get
                If Me.Is_passport_numberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._passport_numberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._passport_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _passport_given As String
            Get
                If Me.Is_passport_givenNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._passport_givenColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._passport_givenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _post_index As String
            Get
                If Me.Is_post_indexNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._post_indexColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._post_indexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _region1 As String
            Get
                If Me.Is_region1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._region1Column),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._region1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _city As String
            Get
                If Me.Is_cityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._cityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._cityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _a_address As String
            Get
                If Me.Is_a_addressNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._a_addressColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._a_addressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _post_index2 As String
            Get
                If Me.Is_post_index2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._post_index2Column),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._post_index2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _region2 As String
            Get
                If Me.Is_region2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._region2Column),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._region2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _city2 As String
            Get
                If Me.Is_city2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._city2Column),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._city2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _a_address2 As String
            Get
                If Me.Is_a_address2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._a_address2Column),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._a_address2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _phone As String
            Get
                If Me.Is_phoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._phoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._phoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _celphone As String
            Get
                If Me.Is_celphoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._celphoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._celphoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _fax As String
            Get
                If Me.Is_faxNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._faxColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._faxColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
