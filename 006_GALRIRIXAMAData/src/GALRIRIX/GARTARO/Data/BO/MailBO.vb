' Reads, writes and numbers incoming mail records through a MailDAO over OleDb, and most MailBO
' methods rethrow any error as a BOException with a Russian message. Create, Update and Delete run
' inside a ReadCommitted transaction and push the same rows to LuceneObserver before committing,
' so a failed index update rolls back the database change. A new mail number is either the last
' stored number plus one or a per-procedure mask filled with the year and running counts.
' MailInventory and MailInventoryItem adapt one outgoing mail row to the PostRegisters inventory
' interfaces, and each item keeps a reference to its inventory so it can remove itself.
Imports GALRIRIX.AMA.Data
Imports System.Data.OleDb

Imports GALRIRIX.GARTARO.Data.DAO
Imports GALRIRIX.GARTARO.Common
Imports GALRIRIX.PostRegisters

Namespace Global.GALRIRIX.AMA.Data.BO
Public Class MailBO

#Region " GetAll "

  ''' <summary>
  ''' Opens a private connection from the shared connection string, and the Using block closes it
  ''' even though the return happens inside it.
  ''' </summary>
  Public Shared Function GetAll() As MailDS
    Try
      Dim ms As MailDS
      Using con As New OleDbConnection(g_Connection.ConnectionString)
        con.Open()
        Dim dao As New MailDAO(con)

        ms = New MailDS
        dao.oleDBDA.SelectCommand = dao.selectAllCommand
        dao.oleDBDA.Fill(ms)

        Return ms
      End Using

    Catch ex As Exception
      Throw New BOException("Ошибка при получении списка сообщений", ex)
    End Try
  End Function

#End Region

#Region " GetById "

  Public Shared Function GetById(ByVal mailID As System.Guid) As MailDS
    Try
      Dim ms As MailDS
      Dim dao As New MailDAO(g_Connection)
      ms = New MailDS

      dao.oleDBDA.SelectCommand = dao.selectCommand
      dao.oleDBDA.SelectCommand.Parameters.AddWithValue("@mail_id", DBCommon.DBValue(mailID))
      dao.oleDBDA.Fill(ms)

      Return ms
    Catch ex As Exception
      Throw New BOException("Ошибка при получении сообщений по ID", ex)
    End Try
  End Function

#End Region

#Region " GetFiltered "
  Public Shared Function GetFiltered(ByVal ManProcID As Guid, Optional ByVal FilterString As String = "") As MailDS
    Try
      Dim dao As New MailDAO(g_Connection)
      Dim ms As New MailDS

      ' The filter is concatenated into the SQL text as an extra AND group, so it must be valid
      ' SQL for the provider; an empty string leaves the base query unchanged.
      If FilterString <> String.Empty Then
        dao.selectFiltered.CommandText = dao.selectFiltered.CommandText & " AND (" & FilterString & ")"
      End If

      dao.oleDBDA.SelectCommand = dao.selectFiltered
      dao.oleDBDA.SelectCommand.Parameters.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
      dao.oleDBDA.Fill(ms)

      Return ms
    Catch ex As Exception
      Throw New BOException("Ошибка при получении сообщений по ManagerID, ProcedureID, DeptorID", ex)
    End Try
  End Function
#End Region

#Region " NewMailInRow "
  ''' <summary>
  ''' The row only gets a fresh Guid key and is not yet in the table; the caller must add it so
  ''' Create finds it as an Added row.
  ''' </summary>
  Public Shared Function NewMailInRow(ByVal ds As MailDS) As MailDS.MailInRow
    Dim row As MailDS.MailInRow = ds.MailIn.NewMailInRow
    row.mail_id = Guid.NewGuid
    Return row
  End Function
#End Region

#Region " Create "
  ''' <summary>
  ''' Every Added row in MailIn is inserted, but only the first is indexed and its id returned; with
  ''' no Added rows GetChanges yields Nothing and the call fails with a BOException.
  ''' </summary>
  Public Shared Function Create(ByVal ds As MailDS) As Guid
    Dim dao As MailDAO = Nothing
    Try
      dao = New MailDAO(g_Connection)
      ' With a pending local transaction OleDb rejects commands that are not enlisted, which is
      ' why the adapter's InsertCommand is given the transaction first.
      dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
      dao.oleDBDA.InsertCommand.Transaction = dao.trans
      dao.oleDBDA.Update(ds.MailIn.GetChanges(DataRowState.Added))

      ' Update worked on a copy from GetChanges, so the rows in ds are still Added and this second
      ' call still finds them.
      Dim mail As MailDS.MailInRow = ds.MailIn.GetChanges(DataRowState.Added).Rows(0)
      ' Indexing before Commit means an index exception reaches the catch block and rolls the
      ' insert back.
      LuceneObserver.Instance().Update(mail, "mailin")

      dao.trans.Commit()
      Create = mail.mail_id
    Catch ex As Exception
      ' dao or its transaction can still be Nothing when the constructor or BeginTransaction
      ' failed, so only an opened transaction is rolled back.
      If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then
        dao.trans.Rollback()
      End If
      Throw New BOException("Ошибка при создании сообщения", ex)
    End Try

  End Function
#End Region

#Region " Update "
  Public Shared Sub Update(ByVal ds As MailDS)
    Dim dao As MailDAO = Nothing
    Try
      dao = New MailDAO(g_Connection)
      dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
      dao.oleDBDA.UpdateCommand.Transaction = dao.trans
      ' GetChanges(Modified) holds no added or deleted rows, so only the UpdateCommand enlisted
      ' above is used; the index receives just the MailIn rows.
      dao.oleDBDA.Update(ds.GetChanges(DataRowState.Modified))

      LuceneObserver.Instance().Update(ds.MailIn.GetChanges(DataRowState.Modified), "mailin")

      dao.trans.Commit()
    Catch ex As Exception
      If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then
        dao.trans.Rollback()
      End If
      Throw New BOException("Ошибка при обновлении сообщения", ex)
    End Try
  End Sub
#End Region

#Region " Delete "
  Public Shared Sub Delete(ByVal MailID As Guid)
    Dim dao As MailDAO = Nothing
    Try
      dao = New MailDAO(g_Connection)
      dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
      dao.deleteCommand.Transaction = dao.trans
      dao.deleteCommand.Parameters.AddWithValue("@mail_id", DBCommon.DBValue(MailID))
      ' An unknown id affects zero rows without an error, so the index delete and the commit still
      ' run.
      dao.deleteCommand.ExecuteNonQuery()
      LuceneObserver.Instance().Delete(MailID, "mailin")
      dao.trans.Commit()
    Catch ex As Exception
      If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then
        dao.trans.Rollback()
      End If
      Throw New BOException("Ошибка при удалении записи", ex)
    End Try
  End Sub
#End Region

#Region " GetNextMailNumberSimply "
  ''' <summary>
  ''' Returns one more than the stored last number, e.g. 41 gives 42; no mail for the procedure
  ''' (DBNull) or any failure of the query itself gives 1.
  ''' </summary>
  Public Shared Function GetNextMailNumberSimply(ByVal ManProcID As Guid) As Long
    Try
      Dim dao As New MailDAO(g_Connection)
      dao.selectLastMailNumberCommand.Parameters.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
      Dim ObjRslt As Object
      Try
        ObjRslt = dao.selectLastMailNumberCommand.ExecuteScalar()
        If IsDBNull(ObjRslt) Then
          Return 1
        Else
          Return CLng(ObjRslt) + 1
        End If
      Catch
        Return 1
      End Try

    Catch ex As Exception
      Throw New BOException("Ошибка при получении номера сообщений", ex)
    End Try
  End Function
#End Region

#Region " GetByFilter "
  Public Shared Function GetByFilter(ByVal ManProcID As Guid, ByVal wheretext As String, ByVal parameters As ArrayList) As MailDS
    Try
      Using con As New OleDbConnection(g_Connection.ConnectionString)
        con.Open()
        Dim dao As New MailDAO(con)

        Dim ms As New MailDS
        ' Only the shared prefix of selectFiltered is reused; the caller's condition is appended
        ' below.
        dao.oleDBDA.SelectCommand = dao.selectFiltered
        dao.oleDBDA.SelectCommand.Parameters.AddWithValue("@manproc_id", DBCommon.DBValue(ManProcID))
        If wheretext <> String.Empty Then
          Dim param As OleDbParameter
          ' OleDb binds parameters by position, so the list must follow the order of placeholders
          ' in wheretext, after @manproc_id.
          For Each param In parameters
            dao.oleDBDA.SelectCommand.Parameters.Add(param)
          Next
          ' A leading WHERE is turned into AND to join the base condition, e.g. " WHERE sender =
          ' ?" becomes " AND sender = ?"; Replace is case sensitive and changes every occurrence.
          wheretext = wheretext.Replace("WHERE", "AND")
          dao.oleDBDA.SelectCommand.CommandText &= wheretext
        End If
        dao.oleDBDA.Fill(ms)

        Return ms
      End Using

    Catch ex As Exception
      Throw New BOException("Ошибка при получении сообщений по ManagerID, ProcedureID, DeptorID", ex)
    End Try
  End Function
#End Region

  ''' <summary>
  ''' Loads all of the procedure's rows and counts them in memory.
  ''' </summary>
  Public Shared Function GetCountMail(ByVal ManProcID As Guid) As Long
    Try
      Dim ms As MailDS = GetFiltered(ManProcID)
      Return ms.MailIn.Rows.Count
    Catch ex As Exception
      Throw New BOException("Ошибка при получении количества сообщений", ex)
    End Try
  End Function

  Public Shared Function GetCountMailInYear(ByVal ManProcID As Guid, ByVal time As ITimeProvider) As Long
    Try
      Dim StrDateStart As String = String.Format("01/01/{0}", time.Now.Year)
      ' The OR stays inside the parentheses GetFiltered adds, so it cannot widen the ManProcID
      ' condition; a mail counts when either date is on or after the first of January of the
      ' current year.
      Dim FilterString As String = String.Format("send_date >= #{0}# OR receipt_date >= #{0}#", StrDateStart)
      Dim ms As MailDS = GetFiltered(ManProcID, FilterString)
      Return ms.MailIn.Rows.Count
    Catch ex As Exception
      Throw New BOException("Ошибка при получении количества сообщений за год", ex)
    End Try
  End Function

  ''' <summary>
  ''' Defaults to incoming mail.
  ''' </summary>
  Public Shared Function GetNextMailNumberByMask(ByVal ManProcID As Guid, ByVal mask As String, Optional time As ITimeProvider = Nothing) As String
    Return GetNextMailNumberByMask(DBCommon.MailTypeEnum.MailIn, ManProcID, mask, time)
  End Function

  ''' <summary>
  ''' Counts come from this class for incoming mail and from MailOutBO otherwise, then the tokens
  ''' are replaced in the mask; e.g. "IN-%ng%" with 14 mails in total becomes "IN-15".
  ''' </summary>
  Public Shared Function GetNextMailNumberByMask(ByVal type As DBCommon.MailTypeEnum, ByVal ManProcID As Guid, ByVal mask As String, Optional time As ITimeProvider = Nothing) As String
    Try
      ' A missing provider falls back to SimpleTimeProvider, so callers pass one only to fix the
      ' year.
      If time Is Nothing Then
        time = New SimpleTimeProvider()
      End If
      Dim MailCount As Long
      Dim MailCountInYear As Long
      If type = DBCommon.MailTypeEnum.MailIn Then
        MailCount = GetCountMail(ManProcID)
        MailCountInYear = GetCountMailInYear(ManProcID, time)
      Else
        MailCount = MailOutBO.GetCountMail(ManProcID)
        MailCountInYear = MailOutBO.GetCountMailInYear(ManProcID, time)
      End If

      Dim result As String
      result = mask
      Dim temp As String = time.Now.Year.ToString
      ' Takes the last two characters of a four-digit year; Replace is case sensitive, so %y% and
      ' %Y% do not clash.
      result = result.Replace("%y%", temp.Substring(2, 2))
      result = result.Replace("%Y%", temp)
      result = result.Replace("%ng%", (MailCount + 1).ToString)
      result = result.Replace("%ny%", (MailCountInYear + 1).ToString)

      Return result
    Catch ex As Exception
      Throw New BOException("Ошибка при получении номера сообщений по маске", ex)
    End Try
  End Function

  Public Shared Function GetNextMailNumber(ByVal ManProcID As Guid, Optional time As ITimeProvider = Nothing) As String
    Try
      ' The first ManagerProcedure row is required; an unknown ManProcID leaves the table empty,
      ' and indexing row 0 then ends in a BOException.
      Dim mpds As ManagerProcedureDS = ManagerProcedureBO.GetByManProcId(ManProcID, Nothing)
      Dim mprow As ManagerProcedureDS.ManagerProcedureRow = mpds.ManagerProcedure(0)
      ' A null or whitespace-only mask selects plain numbering, whose Long result is returned as
      ' its string form.
      If mprow.Ismask_mail_inNull OrElse String.IsNullOrEmpty(mprow.mask_mail_in.Trim) Then
        Return GetNextMailNumberSimply(ManProcID)
      Else
        Return GetNextMailNumberByMask(ManProcID, mprow.mask_mail_in, time)
      End If
    Catch ex As Exception
      Throw New BOException("Ошибка при получении номера сообщений", ex)
    End Try
  End Function

End Class

''' <summary>
''' Built from an outgoing mail row: the row's sender and sender_address become the recipient, and
''' the From text is the single sender.
''' </summary>
Public Class MailInventory
  Implements IInventory

  Private MailOutItem As MailOutDS.MailOutRow
  Private _Items As New ArrayList
  ''' <summary>
  ''' Default container name, replaceable through NameContainer.
  ''' </summary>
  Private _NameContainer As String = "ценное письмо"
  Private _SenderList As New ArrayList
  Private _ToAddress As String = ""
  Private _ToName As String = ""
  Private _NamePostOffice As String = ""

  Public Sub New(ByVal MailOutItem As MailOutDS.MailOutRow, ByVal From As String)
    Me.MailOutItem = MailOutItem
    _SenderList.Add(From)
    _ToName = Me.MailOutItem.sender
    _ToAddress = Me.MailOutItem.sender_address
    ' The single item gets this inventory as owner and fixed values: count 1, declared value 1,
    ' number "1", subject from document_name.
    Dim item As New MailInventoryItem(Me)
    item.Count = 1
    item.DeclaredValue = 1
    item.Number = "1"
    item.Subject = MailOutItem.document_name
    Items.Add(item)
  End Sub

  ''' <summary>
  ''' Returns the live list, so callers that add or remove items change the inventory directly.
  ''' </summary>
  Public ReadOnly Property Items() As System.Collections.IList Implements PostRegisters.IInventory.Items
    Get
      Return _Items
    End Get
  End Property

  Public Property NameContainer() As String Implements PostRegisters.IInventory.NameContainer
    Get
      Return _NameContainer
    End Get
    Set(ByVal Value As String)
      _NameContainer = Value
    End Set
  End Property

  ''' <summary>
  ''' Also the live list; the constructor puts the From value in it first.
  ''' </summary>
  Public ReadOnly Property SenderList() As System.Collections.IList Implements PostRegisters.IInventory.SenderList
    Get
      Return _SenderList
    End Get
  End Property

  Public Property ToAddress() As String Implements PostRegisters.IInventory.ToAddress
    Get
      Return _ToAddress
    End Get
    Set(ByVal Value As String)
      _ToAddress = Value
    End Set
  End Property

  Public Property ToName() As String Implements PostRegisters.IInventory.ToName
    Get
      Return _ToName
    End Get
    Set(ByVal Value As String)
      _ToName = Value
    End Set
  End Property

  Public Property NamePostOffice() As String Implements PostRegisters.IInventory.NamePostOffice
    Get
      Return _NamePostOffice
    End Get
    Set(ByVal Value As String)
      _NamePostOffice = Value
    End Set
  End Property
End Class

''' <summary>
''' Count and DeclaredValue start at -1 until set; MailInventory's constructor sets both to 1.
''' </summary>
Public Class MailInventoryItem
  Implements IInventoryItem

  Private Inventory As MailInventory = Nothing
  Private _Count As Integer = -1
  Private _DeclaredValue As Single = -1
  Private _Number As String = ""
  Private _Subject As String = ""

  Public Sub New(ByVal Inventory As MailInventory)
    Me.Inventory = Inventory
  End Sub

  Public Property Count() As Integer Implements PostRegisters.IInventoryItem.Count
    Get
      Return _Count
    End Get
    Set(ByVal Value As Integer)
      _Count = Value
    End Set
  End Property

  Public Property DeclaredValue() As Single Implements PostRegisters.IInventoryItem.DeclaredValue
    Get
      Return _DeclaredValue
    End Get
    Set(ByVal Value As Single)
      _DeclaredValue = Value
    End Set
  End Property

  Public Property Number() As String Implements PostRegisters.IInventoryItem.Number
    Get
      Return _Number
    End Get
    Set(ByVal Value As String)
      _Number = Value
    End Set
  End Property

  Public Property Subject() As String Implements PostRegisters.IInventoryItem.Subject
    Get
      Return _Subject
    End Get
    Set(ByVal Value As String)
      _Subject = Value
    End Set
  End Property

  ''' <summary>
  ''' Removes the item from its owner's list; without an owner, or when the item is no longer
  ''' listed, nothing changes.
  ''' </summary>
  Public Sub Delete()
    If Not Inventory Is Nothing Then
      Inventory.Items.Remove(Me)
    End If
  End Sub

End Class

End Namespace
