' Builds the header blocks printed at the top of generated documents from a manager's details, and
' stores the per-manager header settings. GetTableByDocumentId maps a header document id to one of
' six layout builders. Each builder returns a table of CellRow lists filled from a GetManagerData
' holder and a ManagerProcedure row, using Times New Roman fonts of fixed sizes. The remaining
' methods read, insert, update and delete header records keyed by manager_id. Each write runs in
' its own ReadCommitted transaction on DB.g_Connection and is rolled back and wrapped in a
' BOException on failure.
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Reports.CS.ReportLib
Imports GALRIRIX.AMA.Data.DAO
Imports System.Drawing

Namespace BO
Public Class HeaderBO

    Private Shared _opLog As log4net.ILog = OptimizationLog.Log

#Region "Headers"

    ''' <summary>
    ''' Plain field holder that a caller fills and passes into GetTableByDocumentId. The builders
    ''' only read from it and never validate it, so empty fields print as empty text.
    ''' </summary>
    Public Class GetManagerData
        Public DeptorName As String
        Public ManagerName As String
        Public ProcedureManagerTitle As String
        Public ManagerAdress As String
        Public ManagerPhone As String
        Public DeptorFax As String
        Public ManagerEmail As String
        Public DeptorFullName As String
        Public ManagerMemberOf As String
        Public DeptorINN As String
        Public DeptorKPP As String
        Public DeptorAdress As String
        Public ProcedureTitle As String
        ''' <summary>
        ''' Carried with the other manager data; none of the layout builders here reads it.
        ''' </summary>
        Public DefaultPostAddress As Integer
        ''' <summary>
        ''' Passed to ManagerTitleController.GetTitle by layouts 1 to 5 to produce the title text at
        ''' the start of the header.
        ''' </summary>
        Public ManagerProcedure As ManagerProcedureDS.ManagerProcedureRow
    End Class

    ''' <summary>
    ''' Loads every header record through the DAO's select-all command into a new HeaderDS.
    ''' </summary>
    Public Shared Function GetAll() As HeaderDS

        Try

            Dim dao As New HeaderDAO(DB.g_Connection)
            Dim ds As New HeaderDS

            dao.oleDBDA.SelectCommand = dao.SelectAllCommand
            dao.oleDBDA.Fill(ds)

            Return ds

        Catch ex As Exception
            Throw New BOException("Ошибка при получении списка заголовков", ex)
        End Try

    End Function

    ''' <summary>
    ''' Dispatches on document_id to the matching layout builder. The manProcRow argument must not
    ''' be Nothing whenever a builder is chosen, because every builder reads its manager_email.
    ''' </summary>
    Public Shared Function GetTableByDocumentId(ByVal document_id As Guid, _
                                                ByVal managerData As GetManagerData, _
                                                ByVal manProcRow As ManagerProcedureDS.ManagerProcedureRow) As DataTable

        Dim resultDataTable As New DataTable

        ' Each Case compares document_id against the Guid that DBCommon.GetGuid returns for a
        ' HeaderDocumentId value. The first equal case wins.
        Select Case document_id

            Case DBCommon.GetGuid(DBCommon.HeaderDocumentId.HeaderId1)

                resultDataTable = CreateHeaderDocument1(managerData, manProcRow)

            Case DBCommon.GetGuid(DBCommon.HeaderDocumentId.HeaderId2)

                resultDataTable = CreateHeaderDocument2(managerData, manProcRow)

            Case DBCommon.GetGuid(DBCommon.HeaderDocumentId.HeaderId3)

                resultDataTable = CreateHeaderDocument3(managerData, manProcRow)

            Case DBCommon.GetGuid(DBCommon.HeaderDocumentId.HeaderId4)

                resultDataTable = CreateHeaderDocument4(managerData, manProcRow)

            Case DBCommon.GetGuid(DBCommon.HeaderDocumentId.HeaderId5)

                resultDataTable = CreateHeaderDocument5(managerData, manProcRow)

            Case DBCommon.GetGuid(DBCommon.HeaderDocumentId.HeaderId6)

                resultDataTable = CreateHeaderDocument6(managerData, manProcRow)

            ' WithoutHeader is the only case that yields Nothing, meaning no header block at all.
            Case DBCommon.GetGuid(DBCommon.HeaderDocumentId.WithoutHeader)

                Return Nothing

        End Select

        ' An id that matches no case falls through to here and returns the empty table created at
        ' the top, not Nothing.
        Return resultDataTable

    End Function

#Region "CreateHeaderDocument"

#Region "Предпросмотр заголовка"

    ''' <summary>
    ''' Layout 1 has two rows of one left-aligned cell each at 9.5 pt. Row one is the title, debtor
    ''' name and manager name joined by spaces. Row two is the contact line.
    ''' </summary>
    Public Shared Function CreateHeaderDocument1(ByVal managerData As GetManagerData, ByVal manProcRow As ManagerProcedureDS.ManagerProcedureRow) As DataTable

        Dim HeaderFont = New Font("Times New Roman", 9.5)
        Dim resultDataTable As New DataTable

        Dim row1 As New List(Of CellRow)
        row1.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(GALRIRIX.AMA.Data.ManagerProcedure.Controllers.ManagerTitleController.GetTitle(managerData.ManagerProcedure, 0, True, True, True) & " " & managerData.DeptorName & " " & managerData.ManagerName, HeaderFont, 0, 0, ContentAlignment.MiddleLeft, True))
        resultDataTable.Rows.Add(row1)

        Dim row2 As New List(Of CellRow)

        Dim fax As String = String.Empty
        ' In VB a Nothing string equals String.Empty, so a fax that is Nothing or "" adds nothing.
        ' For DeptorFax "123", fax becomes " факс: 123".
        If managerData.DeptorFax <> String.Empty Then
            fax = " факс: " & managerData.DeptorFax
        End If

        Dim email As String = managerData.ManagerEmail

        ' A non-empty manager_email on the procedure row overrides the manager's general e-mail
        ' address. Otherwise ManagerEmail is used, even if it is empty.
        If Not String.IsNullOrEmpty(manProcRow.manager_email) Then
            email = manProcRow.manager_email
        End If

        ' Joins the parts as address, " тел: ", phone, the optional fax part and " эл. почта: ",
        ' then the e-mail. For example: "Addr тел: 555 факс: 123 эл. почта: a@b".
        row2.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(managerData.ManagerAdress & " тел: " & managerData.ManagerPhone & fax & " эл. почта: " & email, HeaderFont, 0, 0, ContentAlignment.MiddleLeft))
        resultDataTable.Rows.Add(row2)

        ' The column count comes from the cells in the first row only. Here every row has one
        ' cell, so Columns is 1.
        resultDataTable.Columns = row1.Count

        Return resultDataTable

    End Function

    ''' <summary>
    ''' Layout 2 puts everything on a single row of two 9.5 pt cells. The title and names sit on the
    ''' left and the contact line on the right.
    ''' </summary>
    Public Shared Function CreateHeaderDocument2(ByVal managerData As GetManagerData, ByVal manProcRow As ManagerProcedureDS.ManagerProcedureRow) As DataTable

        Dim HeaderFont = New Font("Times New Roman", 9.5)
        Dim resultDataTable As New DataTable

        Dim row1 As New List(Of CellRow)
        row1.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(GALRIRIX.AMA.Data.ManagerProcedure.Controllers.ManagerTitleController.GetTitle(managerData.ManagerProcedure, 0, True, True, True) & " " & managerData.DeptorName & " " & managerData.ManagerName, HeaderFont, 1, 0, ContentAlignment.MiddleLeft))


        Dim fax As String = String.Empty
        If managerData.DeptorFax <> String.Empty Then
            fax = " факс: " & managerData.DeptorFax
        End If

        Dim email As String = managerData.ManagerEmail
        If Not String.IsNullOrEmpty(manProcRow.manager_email) Then
            email = manProcRow.manager_email
        End If

        ' Fax and e-mail follow the same rules as layout 1. The cell is aligned to the right.
        row1.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(managerData.ManagerAdress & " тел: " & managerData.ManagerPhone & fax & " эл. почта: " & email, HeaderFont, 0, 0, ContentAlignment.MiddleRight))
        resultDataTable.Rows.Add(row1)
        ' Row one holds both cells here, so Columns becomes 2.
        resultDataTable.Columns = row1.Count

        Return resultDataTable

    End Function

    ''' <summary>
    ''' Layout 3 shows the title with the debtor name on one line and the manager name on the next,
    ''' both at 19 pt. The contact line follows in 12 pt.
    ''' </summary>
    Public Shared Function CreateHeaderDocument3(ByVal managerData As GetManagerData, ByVal manProcRow As ManagerProcedureDS.ManagerProcedureRow) As DataTable

        Dim HeaderFont = New Font("Times New Roman", 9.5)
        Dim NameFont = New Font("Times New Roman", 19)
        Dim BottomFont = New Font("Times New Roman", 12)

        Dim resultDataTable As New DataTable

        Dim row1 As New List(Of CellRow)
        row1.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(String.Format("{0} {1}", GALRIRIX.AMA.Data.ManagerProcedure.Controllers.ManagerTitleController.GetTitle(managerData.ManagerProcedure, 0, True, True, True), managerData.DeptorName), NameFont, 1, 0, ContentAlignment.MiddleLeft))
        resultDataTable.Rows.Add(row1)

        Dim row2 As New List(Of CellRow)
        ' The manager name gets a row of its own, unlike layouts 1, 2 and 5, which join it to the
        ' title.
        row2.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(managerData.ManagerName, NameFont, 1, 0, ContentAlignment.MiddleLeft))
        resultDataTable.Rows.Add(row2)

        Dim row3 As New List(Of CellRow)

        Dim fax As String = String.Empty
        If managerData.DeptorFax <> String.Empty Then
            fax = " факс: " & managerData.DeptorFax
        End If

        Dim email As String = managerData.ManagerEmail
        If Not String.IsNullOrEmpty(manProcRow.manager_email) Then
            email = manProcRow.manager_email
        End If
        ' This is the only row in layout 3 that passes the trailing True flag to CellRow.
        row3.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(managerData.ManagerAdress & " тел: " & managerData.ManagerPhone & fax & " эл. почта: " & email, BottomFont, 1, 0, ContentAlignment.MiddleLeft, True))
        resultDataTable.Rows.Add(row3)
        resultDataTable.Columns = row1.Count

        Return resultDataTable

    End Function

    ''' <summary>
    ''' Layout 4 has four centred rows: the title alone, then the debtor name and the manager name
    ''' at 14 pt, then the contact line at 12 pt.
    ''' </summary>
    Public Shared Function CreateHeaderDocument4(ByVal managerData As GetManagerData, ByVal manProcRow As ManagerProcedureDS.ManagerProcedureRow) As DataTable

        Dim NameFont = New Font("Times New Roman", 14)
        Dim BottomFont = New Font("Times New Roman", 12)

        Dim resultDataTable As New DataTable

        Dim row1 As New List(Of CellRow)
        ' The title is the whole cell text, with no names added. The names follow in their own
        ' rows.
        Dim celltext As String = GALRIRIX.AMA.Data.ManagerProcedure.Controllers.ManagerTitleController.GetTitle(managerData.ManagerProcedure, 0, True, True, True)
        row1.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(celltext, NameFont, 1, 1, ContentAlignment.MiddleCenter))
        resultDataTable.Rows.Add(row1)

        Dim row2 As New List(Of CellRow)
        row2.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(managerData.DeptorName, NameFont, 1, 0, ContentAlignment.MiddleCenter))
        resultDataTable.Rows.Add(row2)

        Dim row3 As New List(Of CellRow)
        row3.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(managerData.ManagerName, NameFont, 1, 0, ContentAlignment.MiddleCenter, True))
        resultDataTable.Rows.Add(row3)

        Dim row4 As New List(Of CellRow)

        Dim fax As String = String.Empty
        If managerData.DeptorFax <> String.Empty Then
            fax = " факс: " & managerData.DeptorFax
        End If

        Dim email As String = managerData.ManagerEmail
        If Not String.IsNullOrEmpty(manProcRow.manager_email) Then
            email = manProcRow.manager_email
        End If
        row4.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(managerData.ManagerAdress & " тел: " & managerData.ManagerPhone & fax & " эл. почта: " & email, BottomFont, 0, 0, ContentAlignment.MiddleCenter))
        resultDataTable.Rows.Add(row4)
        resultDataTable.Columns = row1.Count

        Return resultDataTable

    End Function

    ''' <summary>
    ''' Layout 5 uses the two-cell top row of layout 2, both with the trailing True flag. A second
    ''' row below holds only ManagerMemberOf, centred at 12 pt.
    ''' </summary>
    Public Shared Function CreateHeaderDocument5(ByVal managerData As GetManagerData, ByVal manProcRow As ManagerProcedureDS.ManagerProcedureRow) As DataTable

        Dim HeaderFont = New Font("Times New Roman", 9.5)
        Dim BottomFont = New Font("Times New Roman", 12)

        Dim resultDataTable As New DataTable

        Dim row1 As New List(Of CellRow)
        row1.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(GALRIRIX.AMA.Data.ManagerProcedure.Controllers.ManagerTitleController.GetTitle(managerData.ManagerProcedure, 0, True, True, True) & " " & managerData.DeptorName & " " & managerData.ManagerName, HeaderFont, 1, 0, ContentAlignment.MiddleLeft, True))


        Dim fax As String = String.Empty
        If managerData.DeptorFax <> String.Empty Then
            fax = " факс: " & managerData.DeptorFax
        End If

        Dim email As String = managerData.ManagerEmail
        If Not String.IsNullOrEmpty(manProcRow.manager_email) Then
            email = manProcRow.manager_email
        End If
        row1.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(managerData.ManagerAdress & " тел: " & managerData.ManagerPhone & fax & " эл. почта: " & email, HeaderFont, 0, 0, ContentAlignment.MiddleRight, True))
        resultDataTable.Rows.Add(row1)

        Dim row2 As New List(Of CellRow)
        ' This call passes the longer CellRow overload, with False then True as its two flags.
        row2.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(managerData.ManagerMemberOf, BottomFont, 0, 0, ContentAlignment.MiddleCenter, False, True))
        resultDataTable.Rows.Add(row2)

        ' Columns is 2 from the first row, although the second row has only one cell.
        resultDataTable.Columns = row1.Count

        Return resultDataTable

    End Function

    ''' <summary>
    ''' Layout 6 is a centred letterhead of six single-cell rows in this order: full debtor name,
    ''' INN/KPP, debtor address, procedure title, manager address, and phone with e-mail. It does
    ''' not use ManagerProcedure or DeptorFax.
    ''' </summary>
    Public Shared Function CreateHeaderDocument6(ByVal managerData As GetManagerData, ByVal manProcRow As ManagerProcedureDS.ManagerProcedureRow) As DataTable

        Dim CapFont = New Font("Times New Roman", 14)
        Dim TextFont = New Font("Times New Roman", 12)
        Dim PostFont = New Font("Times New Roman", 10)

        Dim resultDataTable As New DataTable

        Dim Crow1 As New List(Of CellRow)
        Crow1.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(managerData.DeptorFullName, CapFont, 0, 0, ContentAlignment.MiddleCenter))
        resultDataTable.Rows.Add(Crow1)

        Dim Crow2 As New List(Of CellRow)
        ' Builds text such as "ИНН 7700000000/КПП 770001000" with + concatenation. The font is
        ' created inline at the same 12 pt as TextFont.
        Crow2.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow("ИНН " + managerData.DeptorINN + "/КПП " + managerData.DeptorKPP, New Font("Times New Roman", 12), 0, 0, ContentAlignment.MiddleCenter))
        resultDataTable.Rows.Add(Crow2)

        Dim Crow3 As New List(Of CellRow)
        Crow3.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(managerData.DeptorAdress, TextFont, 0, 0, ContentAlignment.MiddleCenter))
        resultDataTable.Rows.Add(Crow3)

        Dim Crow4 As New List(Of CellRow)
        Crow4.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(managerData.ProcedureTitle, TextFont, 0, 0, ContentAlignment.MiddleCenter, True))
        resultDataTable.Rows.Add(Crow4)

        Dim Crow5 As New List(Of CellRow)
        Dim adress = String.Format("Адрес: {0}", managerData.ManagerAdress)
        Crow5.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow(adress, PostFont, 0, 0, ContentAlignment.MiddleCenter))
        resultDataTable.Rows.Add(Crow5)

        ' Uses the same e-mail override as the other layouts. There is no fax part; the phone is
        ' printed under the combined "Тел./факс:" label.
        Dim email As String = managerData.ManagerEmail
        If Not String.IsNullOrEmpty(manProcRow.manager_email) Then
            email = manProcRow.manager_email
        End If
        Dim Crow6 As New List(Of CellRow)
        Crow6.Add(New GALRIRIX.AMA.Reports.CS.ReportLib.CellRow("Тел./факс: " & managerData.ManagerPhone & " эл. почта: " & email, PostFont, 0, 0, ContentAlignment.MiddleCenter))
        resultDataTable.Rows.Add(Crow6)
        ' All six rows have one cell, so Columns is 1.
        resultDataTable.Columns = Crow1.Count

        Return resultDataTable

    End Function

#End Region

#End Region

#End Region

    ''' <summary>
    ''' Fills a HeaderDS with the header rows for one manager_id, logging each call at Warn level. A
    ''' missing manager gives an empty table.
    ''' </summary>
    Public Shared Function GetByID(ByVal manager_id As System.Guid) As HeaderDS

        _opLog.WarnFormat("{0} GetById", GetType(HeaderBO).Name)

        Try

            Dim dao As New HeaderDAO(DB.g_Connection)
            Dim ds As New HeaderDS

            dao.oleDBDA.SelectCommand = dao.SelectCommand
            dao.oleDBDA.SelectCommand.AddWithValue("@manager_id", DBCommon.DBValue(manager_id))

            dao.oleDBDA.Fill(ds)

            Return ds

        Catch ex As Exception
            Throw New BOException("Ошибка при получении заголовка", ex)
        End Try

    End Function

    ''' <summary>
    ''' Adds one header record for manager_id with the chosen document layout and logo settings.
    ''' Every value goes through DBCommon.DBValue before it is bound.
    ''' </summary>
    Public Shared Sub Insert(ByVal manager_id As Guid, ByVal document_id As Guid, ByVal logo As String, ByVal dont_use_logo As Boolean, ByVal logo_zoom As Int64, ByVal logo_width As Int64, ByVal logo_height As Int64, ByVal logo_image() As Byte)

        Dim dao As HeaderDAO = Nothing

        Try

            dao = New HeaderDAO(DB.g_Connection)
            Dim ds As New HeaderDS
            ' The insert command is enlisted in a new transaction, so the row is committed only if
            ' ExecuteNonQuery succeeds.
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.InsertCommand.Transaction = dao.trans

            dao.InsertCommand.AddWithValue("@manager_id", DBCommon.DBValue(manager_id))
            dao.InsertCommand.AddWithValue("@document_id", DBCommon.DBValue(document_id))
            dao.InsertCommand.AddWithValue("@logo", DBCommon.DBValue(logo))
            dao.InsertCommand.AddWithValue("@dont_use_logo", DBCommon.DBValue(dont_use_logo))
            dao.InsertCommand.AddWithValue("@logo_zoom", DBCommon.DBValue(logo_zoom))
            dao.InsertCommand.AddWithValue("@logo_width", DBCommon.DBValue(logo_width))
            dao.InsertCommand.AddWithValue("@logo_height", DBCommon.DBValue(logo_height))
            dao.InsertCommand.AddWithValue("@logo_image", DBCommon.DBValue(logo_image))

            dao.InsertCommand.ExecuteNonQuery()
            dao.trans.Commit()

        Catch ex As Exception
            ' Rolls back only when the DAO and its transaction exist, then wraps the error.
            If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then
                dao.trans.Rollback()
            End If
            Throw New BOException("Ошибка при добавлении заголовка", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Overwrites the layout and logo settings of the header record for manager_id. The method
    ''' returns no row count, so the caller cannot tell whether any record matched.
    ''' </summary>
    Public Shared Sub Update(ByVal manager_id As Guid, ByVal document_id As Guid, ByVal logo As String, ByVal dont_use_logo As Boolean, ByVal logo_zoom As Int64, ByVal logo_width As Int64, ByVal logo_height As Int64, ByVal logo_image() As Byte)

        Dim dao As HeaderDAO = Nothing

        Try

            dao = New HeaderDAO(DB.g_Connection)
            Dim ds As New HeaderDS
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.UpdateCommand.Transaction = dao.trans

            dao.UpdateCommand.AddWithValue("@document_id", DBCommon.DBValue(document_id))
            dao.UpdateCommand.AddWithValue("@logo", DBCommon.DBValue(logo))
            dao.UpdateCommand.AddWithValue("@dont_use_logo", DBCommon.DBValue(dont_use_logo))
            dao.UpdateCommand.AddWithValue("@logo_zoom", DBCommon.DBValue(logo_zoom))
            dao.UpdateCommand.AddWithValue("@logo_width", DBCommon.DBValue(logo_width))
            dao.UpdateCommand.AddWithValue("@logo_height", DBCommon.DBValue(logo_height))
            dao.UpdateCommand.AddWithValue("@logo_image", DBCommon.DBValue(logo_image))

            ' @manager_id is added after the values being written. If the command binds parameters
            ' by position, as OLE DB ones do, this order has to match the command text.
            dao.UpdateCommand.AddWithValue("@manager_id", DBCommon.DBValue(manager_id))

            dao.UpdateCommand.ExecuteNonQuery()
            dao.trans.Commit()
        Catch ex As Exception
            If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then
                dao.trans.Rollback()
            End If
            Throw New BOException("Ошибка при обновлении заголовка", ex)
        End Try
    End Sub

    ''' <summary>
    ''' Deletes the header records for manager_id in a single transaction, and rolls back and wraps
    ''' the error on failure.
    ''' </summary>
    Public Shared Sub Delete(ByVal manager_id As Guid)

        Dim dao As HeaderDAO = Nothing

        Try

            dao = New HeaderDAO(DB.g_Connection)
            Dim ds As New HeaderDS
            dao.trans = dao.conn.BeginTransaction(IsolationLevel.ReadCommitted)
            dao.DeleteCommand.Transaction = dao.trans

            dao.DeleteCommand.AddWithValue("@manager_id", DBCommon.DBValue(manager_id))
            dao.DeleteCommand.ExecuteNonQuery()
            dao.trans.Commit()

        Catch ex As Exception
            If dao IsNot Nothing AndAlso dao.trans IsNot Nothing Then
                dao.trans.Rollback()
            End If
            Throw New BOException("Ошибка при удалении заголовка", ex)
        End Try

    End Sub

End Class
End Namespace
