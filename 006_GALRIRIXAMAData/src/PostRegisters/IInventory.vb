Namespace Global.GALRIRIX.PostRegisters

    ''' <summary>
    ''' The Russian Post list of enclosures (form 107) of one letter: to whom, from whom, through
    ''' which post office, and the enclosed items.
    ''' </summary>
    Public Interface IInventory
        ReadOnly Property Items As IList
        Property NameContainer As String
        ReadOnly Property SenderList As IList
        Property ToAddress As String
        Property ToName As String
        Property NamePostOffice As String
    End Interface

    ''' <summary>One line of the list of enclosures.</summary>
    Public Interface IInventoryItem
        Property Count As Integer
        Property DeclaredValue As Single
        Property Number As String
        Property Subject As String
        ''' <summary>Takes the line out of its list.</summary>
        Sub Delete()
    End Interface

End Namespace
