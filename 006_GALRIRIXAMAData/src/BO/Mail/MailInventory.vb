' Presents one outgoing mail record as a postal inventory through the IInventory and
' IInventoryItem contracts. The MailInventory constructor copies the recipient from the row and
' the sender from the caller, then adds a single MailInventoryItem. Each item keeps a reference to
' its owner, so Delete can remove it from the owner's Items list. Items and SenderList hand out
' the live ArrayLists, so changes made through them alter the inventory itself.
Imports GALRIRIX.PostRegisters

Namespace BO.Mail
Public Class MailInventory
    Implements IInventory

    Private _MailOutItem As MailOutDS.MailOutRow
    Private _Items As New ArrayList
    Private _NameContainer As String = "ценное письмо"
    Private _SenderList As New ArrayList
    Private _ToAddress As String = ""
    Private _ToName As String = ""
    Private _NamePostOffice As String = ""

    Public Sub New(ByVal mailOutItem As MailOutDS.MailOutRow, ByVal from As String)
        _MailOutItem = mailOutItem
        _SenderList.Add(from)
        ' The recipient name and address are read from the row's sender and sender_address
        ' columns.
        _ToName = _MailOutItem.sender
        _ToAddress = _MailOutItem.sender_address
        ' Exactly one line item is created: count 1, declared value 1.0, number "1", with the
        ' subject taken from document_name.
        Dim Item As New MailInventoryItem(Me)
        Item.Count = 1
        Item.DeclaredValue = 1.0F
        Item.Number = "1"
        Item.Subject = mailOutItem.document_name
        Items.Add(Item)
    End Sub

    ''' <summary>
    ''' Returns the internal list itself, not a copy, which is what lets MailInventoryItem.Delete
    ''' remove entries from it.
    ''' </summary>
    Public ReadOnly Property Items() As System.Collections.IList Implements GALRIRIX.PostRegisters.IInventory.Items
        Get
            Return _Items
        End Get
    End Property

    Public Property NameContainer() As String Implements GALRIRIX.PostRegisters.IInventory.NameContainer
        Get
            Return _NameContainer
        End Get
        Set(ByVal Value As String)
            _NameContainer = Value
        End Set
    End Property

    Public ReadOnly Property SenderList() As System.Collections.IList Implements GALRIRIX.PostRegisters.IInventory.SenderList
        Get
            Return _SenderList
        End Get
    End Property

    Public Property ToAddress() As String Implements GALRIRIX.PostRegisters.IInventory.ToAddress
        Get
            Return _ToAddress
        End Get
        Set(ByVal Value As String)
            _ToAddress = Value
        End Set
    End Property

    Public Property ToName() As String Implements GALRIRIX.PostRegisters.IInventory.ToName
        Get
            Return _ToName
        End Get
        Set(ByVal Value As String)
            _ToName = Value
        End Set
    End Property

    Public Property NamePostOffice() As String Implements GALRIRIX.PostRegisters.IInventory.NamePostOffice
        Get
            Return _NamePostOffice
        End Get
        Set(ByVal Value As String)
            _NamePostOffice = Value
        End Set
    End Property

End Class

Public Class MailInventoryItem
    Implements IInventoryItem

    Private m_Inventory As MailInventory = Nothing
    ''' <summary>
    ''' Count and DeclaredValue stay at -1 until assigned; the MailInventory constructor sets them
    ''' to 1 and 1.0.
    ''' </summary>
    Private m_Count As Integer = -1
    Private m_DeclaredValue As Single = -1
    Private m_Number As String = ""
    Private m_Subject As String = ""

    Public Sub New(ByVal Inventory As MailInventory)
        m_Inventory = Inventory
    End Sub

    Public Property Count() As Integer Implements GALRIRIX.PostRegisters.IInventoryItem.Count
        Get
            Return m_Count
        End Get
        Set(ByVal Value As Integer)
            m_Count = Value
        End Set
    End Property

    Public Property DeclaredValue() As Single Implements GALRIRIX.PostRegisters.IInventoryItem.DeclaredValue
        Get
            Return m_DeclaredValue
        End Get
        Set(ByVal Value As Single)
            m_DeclaredValue = Value
        End Set
    End Property

    Public Property Number() As String Implements GALRIRIX.PostRegisters.IInventoryItem.Number
        Get
            Return m_Number
        End Get
        Set(ByVal Value As String)
            m_Number = Value
        End Set
    End Property

    Public Property Subject() As String Implements GALRIRIX.PostRegisters.IInventoryItem.Subject
        Get
            Return m_Subject
        End Get
        Set(ByVal Value As String)
            m_Subject = Value
        End Set
    End Property

    ''' <summary>
    ''' With no owner this does nothing. ArrayList.Remove ignores an item that is not in the list,
    ''' so calling Delete twice does not throw.
    ''' </summary>
    Public Sub Delete() Implements GALRIRIX.PostRegisters.IInventoryItem.Delete
        If Not m_Inventory Is Nothing Then
            m_Inventory.Items.Remove(Me)
        End If
    End Sub

End Class
End Namespace
