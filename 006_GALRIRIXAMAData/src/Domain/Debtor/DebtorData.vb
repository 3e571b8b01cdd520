' Declares plain data classes for a debtor: DebtorInfo with its main identifiers, and in
' DebtorData the pieces of a card (address, passports, death record) that DebtorFullInfo gathers
' into one object for documents. The classes carry no logic, and every date in them is a String,
' so its format is whatever the code filling it writes.
Namespace Global.GALRIRIX.AMA.Domain.Debtor

    ''' <summary>The main identifiers of a debtor.</summary>
    Public Class DebtorInfo
        Public Property ID As Guid
        Public Property OGRN As String
        Public Property INN As String
        Public Property SNILS As String
        Public Property FullName As String
        Public Property ShortName As String
    End Class

End Namespace

Namespace Global.GALRIRIX.AMA.Domain.Debtor.DebtorData

    ''' <summary>A part of an address: its code in the address register and its text.</summary>
    Public Class DebtorAddressField
        Public Property Id As String
        Public Property Text As String
    End Class

    ''' <summary>
    ''' Subject, Area, City and Street carry a register code along with their text, while the house
    ''' parts are plain strings; AddressString is a separate field that nothing here derives from
    ''' the parts.
    ''' </summary>
    Public Class DebtorAddress
        Public Property PostIndex As String
        Public Property Subject As DebtorAddressField
        Public Property Area As DebtorAddressField
        Public Property City As DebtorAddressField
        Public Property Street As DebtorAddressField
        Public Property House As String
        Public Property Building As String
        Public Property Housing As String
        Public Property AddressString As String
    End Class

    Public Class DebtorPassport
        Public Property Serial As String
        Public Property Number As String
        Public Property GivenBy As String
        Public Property GivenCode As String
        Public Property GivenDate As String
    End Class

    ''' <summary>
    ''' Wraps a single passport, so the card holds the current passport under PassportData and a
    ''' previous one, with its birth data, under PreviousPassportData.
    ''' </summary>
    Public Class DebtorPassportData
        Public Property Passport As DebtorPassport
    End Class

    ''' <summary>A passport the debtor held before, with the birth data written in it.</summary>
    Public Class DebtorPreviousPassportData
        Public Property Passport As DebtorPassport
        Public Property BirthDate As String
        Public Property BirthPlace As String
    End Class

    Public Class DebtorDeceasedInfo
        Public Property DateOfDeath As String
        Public Property DeceasedInfoGivenDate As String
        Public Property DeceasedInfoSeries As String
        Public Property DeceasedInfoNumber As String
        ''' <summary>
        ''' A plain Boolean, so it reads False both when the debtor was not deregistered and when
        ''' the value was never set.
        ''' </summary>
        Public Property Deregistred As Boolean
    End Class

    ''' <summary>All the debtor's card laid out for documents, names already in their cases.</summary>
    Public Class DebtorFullInfo
        Public Property Id As Guid
        Public Property FullName As String
        Public Property ShortName As String
        Public Property FirstName As String
        Public Property LastName As String
        Public Property MiddleName As String
        ''' <summary>
        ''' The Genetive, Dative and Ablative names are filled separately from FullName, and nothing
        ''' here derives one from another.
        ''' </summary>
        Public Property FullNameGenetive As String
        Public Property ShortNameGenetive As String
        Public Property FullNameDative As String
        Public Property FullNameAblative As String
        Public Property DirectorFullNameDative As String
        Public Property BirthDate As String
        Public Property BirthPlace As String
        Public Property SNILS As String
        Public Property INN As String
        Public Property OGRN As String
        Public Property KPP As String
        Public Property JuridicalAddress As DebtorAddress
        Public Property PostAddress As String
        Public Property PostRegion As String
        Public Property DirectorLastName As String
        Public Property DirectorFirstName As String
        Public Property DirectorMiddleName As String
        Public Property DirectorFullName As String
        Public Property DirectorType As String
        Public Property PassportData As DebtorPassportData
        Public Property PreviousPassportData As DebtorPreviousPassportData
        Public Property Fax As String
        Public Property CellPhone As String
        Public Property Phone As String
        Public Property Sex As Boolean
        Public Property Email As String
        ''' <summary>
        ''' Despite its name this holds a DebtorPhysicalModelToLoad card, so spouses, dependents,
        ''' heirs and the card's other data all come through it.
        ''' </summary>
        Public Property Spouses As Global.AMA.Debtor.Main.DebtorFamily.Data.DebtorPhysicalModelToLoad
        ''' <summary>
        ''' An array of earlier names; the Formulation strings next to it are separate text fields
        ''' that are set on their own.
        ''' </summary>
        Public Property PreviousFIOs As DebtorFIO()
        Public Property FormulationPreviousFIOs As String
        Public Property ShortFormulationPreviousFIOs As String
        Public Property ShortFormulationFullPreviousFIOs As String
        Public Property FormulationFullPreviousFIOs As String
        Public Property DeceasedInfo As DebtorDeceasedInfo
    End Class

End Namespace
