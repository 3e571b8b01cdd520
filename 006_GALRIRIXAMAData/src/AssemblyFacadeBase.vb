' Builds the figures for a creditors' meeting and writes them as XML fragments: the total of
' register claims, each creditor's claim, and that claim's share of the total and of the claims
' held by voting representatives. Instance reads the meeting and picks the subclass. The
' constructor then sets the date, loads the representatives and takes the calculator and the
' register from the subclass. It computes both totals before loading either all creditors or the
' representatives, because LoadCreditor divides by those totals. LoadCreditor serves both paths
' and accumulates CreditorSum, CreditorCount and PresentCreditorSumPercent, which the constructor
' turns into final percents last; the two Generate functions read only these public results.
Imports log4net
Imports System
Imports GALRIRIX.AMA.Common
Imports GALRIRIX.AMA.Data.BO
Imports System.Xml
Public MustInherit Class AssemblyFacadeBase

  Private Shared _log As ILog = LogManager.GetLogger(GetType(AssemblyFacadeBase))

#Region " Construction "

  ''' <summary>
  ''' Returns Nothing when no meeting row exists. A meeting of type Creditors gets AssemblyFacade
  ''' and any other type gets AssemblyBuilderFacade. Passing currentDate through lets the figures be
  ''' computed for a date other than the meeting's own.
  ''' </summary>
  Public Shared Function Instance(ByVal assembly_id As Guid, ByVal forCreditors As Boolean, Optional ByVal currentDate As Date = Nothing) As AssemblyFacadeBase
    Dim ds As AssemblyDS = AssemblyBO.GetByID(assembly_id)
    If ds.Assembly.Count = 0 Then
      Return Nothing
    End If
    Dim assembly As AssemblyDS.AssemblyRow = ds.Assembly(0)
    If AssemblyBO.GetAssemblyType(assembly) = AssemblyType.Creditors Then
      Return New AssemblyFacade(assembly, forCreditors, currentDate)
    Else
      Return New AssemblyBuilderFacade(assembly, forCreditors, currentDate)
    End If
  End Function

  ''' <summary>
  ''' The subclass overrides LoadRegistryTotalsCalculator, LoadListRegistry and LoadCreditorsAll run
  ''' from here, before any subclass constructor body, so an override may rely only on Assembly and
  ''' _currentDate, which are set first.
  ''' </summary>
  Protected Sub New(ByVal _assembly As AssemblyDS.AssemblyRow, ByVal forCreditors As Boolean, Optional ByVal currentDate As Date = Nothing)
    Assembly = _assembly
    ' An omitted date (Date Nothing, the minimum date) falls back to the meeting date.
    _currentDate = IIf(currentDate = Nothing, Assembly.assembly_date, currentDate)

    _assemblyRepresentativeDS = AssemblyRepresentativeBO.GetForAssembly(Assembly.assembly_id, True)

    'ClaimSums: TotalCreditorSum, TotalPresentedCreditorSum
    _registryCalc = LoadRegistryTotalsCalculator

    '1. Fill TotalCreditorSum (total) and TotalPresentedCreditorSum (selected representatives)
    '2. Then fill calculated percents in Load***()
    _listRegistry = LoadListRegistry
    TotalCreditorSum = _registryCalc.GetTotalClaimSumAllCreditor(_currentDate, -1)
    TotalPresentedCreditorSum = GetTotalClaimSumPresentedCreditor(_currentDate, _assemblyRepresentativeDS)

    ' forCreditors picks which list is filled: either all creditors of the procedure, each counted
    ' as voting, or the meeting's representatives, whose creditors are counted only when the
    ' representative votes.
    If forCreditors Then
      LoadCreditors()
    Else
      LoadRepresentatives()
    End If
    'CreditorSum, CreditorCount, CreditorSumPercent
    '1. Executed in LoadCreditors(), calculate sum and count for creditors who has votes
    '2. After LoadCreditors(): calculate percent
    CreditorSumPercent = IIf(TotalCreditorSum = 0, 0, Math.Round(Me.CreditorSum / Me.TotalCreditorSum, 5))
    ' This is accumulated unrounded per creditor and rounded once here.
    PresentCreditorSumPercent = Math.Round(Me.PresentCreditorSumPercent, 5)
  End Sub

  Protected MustOverride ReadOnly Property LoadRegistryTotalsCalculator() As IRegistryTotalsCalculator

  ''' <summary>
  ''' Sums the claims of each distinct creditor that has at least one voting representative, so a
  ''' creditor with two voting representatives is counted once. A contact id that does not resolve
  ''' to exactly one contact row adds nothing. The running total is rounded to two decimals after
  ''' each addition, e.g. 1200.50 + 300.25 gives 1500.75. Reads _registryCalc, so it must be called
  ''' after that field is set.
  ''' </summary>
  Protected Function GetTotalClaimSumPresentedCreditor(ByVal ToDate As Date, ByVal AsRepresentativeDS As AssemblyRepresentativeDS) As Double
    Dim _total As Double = 0

    For Each _id As Guid In AsRepresentativeDS.AssemblyRepresentative.Where(Function(c) c._canvote).Select(Function(c) c.contact_id).Distinct
      Dim _creditor = ContactBO.GetById(_id, Nothing)
      If _creditor.Contact.Count = 1 Then
        Dim part As Double = Me._registryCalc.GetTotalClaimSumOneCreditor(_id, ToDate, -1)
        _total = Math.Round(_total + part, 2)
      End If
    Next
    Return _total
  End Function

#End Region

#Region " Fields "
  ''' <summary>
  ''' Claims of all creditors in the register as of _currentDate; the denominator of VotePercent and
  ''' CreditorSumPercent.
  ''' </summary>
  Public TotalCreditorSum As Double
  ''' <summary>
  ''' Claims of the creditors that have a voting representative; the denominator of
  ''' PresentVotePercent.
  ''' </summary>
  Public TotalPresentedCreditorSum As Double
#End Region

#Region " Props "
  ''' <summary>
  ''' Sum of the PresentVotePercent values added in LoadCreditor; the constructor rounds it to five
  ''' places only after loading.
  ''' </summary>
  Public PresentCreditorSumPercent As Double
  ''' <summary>
  ''' Number of LoadCreditor calls made with canvote True.
  ''' </summary>
  Public CreditorCount As Double
  ''' <summary>
  ''' Running sum of ClaimSum over every LoadCreditor call, rounded to two decimals at each step.
  ''' </summary>
  Public CreditorSum As Double
  Public CreditorSumPercent As Double

  ''' <summary>
  ''' Gets one entry per LoadCreditor call in either mode, so in the representatives mode a creditor
  ''' with several representatives appears once per representative.
  ''' </summary>
  Public ListCreditorData As New Generic.List(Of CreditorData)

  ''' <summary>
  ''' Filled only by LoadRepresentatives, in name order.
  ''' </summary>
  Public ListRepresentativeData As New Generic.List(Of RepresentativeData)
#End Region

  Protected Assembly As AssemblyDS.AssemblyRow
  Protected _currentDate As Date
  Protected _assemblyRepresentativeDS As AssemblyRepresentativeDS   ' Представители доверителей
  Protected _creditorDS As ContactDS                                ' ДОВЕРИТЕЛИ
  Protected _listRegistry As IList(Of CreditorRegistryDS.CreditorRegistryRow)    ' Реестр доверителей

  ''' <summary>
  ''' Set by the constructor from LoadRegistryTotalsCalculator and used for every claim sum.
  ''' </summary>
  Protected _registryCalc As IRegistryTotalsCalculator

  Protected MustOverride ReadOnly Property LoadListRegistry() As IList(Of CreditorRegistryDS.CreditorRegistryRow)

  ''' <summary>
  ''' Every creditor returned by LoadCreditorsAll is loaded with canvote True, so all of them enter
  ''' the sums and the count.
  ''' </summary>
  Private Sub LoadCreditors()
    _creditorDS = LoadCreditorsAll
    For Each c As ContactDS.ContactRow In _creditorDS.Contact
      LoadCreditor(c, True)
    Next
  End Sub

  ''' <summary>
  ''' Builds a CreditorData from the first register row with the creditor's contact_id, or from the
  ''' contact alone when the register has no such row. It adds the result to ListCreditorData and
  ''' folds it into the running totals. With canvote False, ClaimSum keeps whatever value
  ''' CreditorData starts with, and that value is still added to CreditorSum.
  ''' </summary>
  Private Function LoadCreditor(ByVal creditor As ContactDS.ContactRow, ByVal canvote As Boolean) As CreditorData
    Dim registry As CreditorRegistryDS.CreditorRegistryRow
    registry = _listRegistry.Where(Function(r) r.contact_id = creditor.contact_id).FirstOrDefault
    Dim cd As CreditorData
    If registry Is Nothing Then
      cd = New CreditorData(creditor)
    Else
      cd = New CreditorData(registry, creditor)
    End If
    ListCreditorData.Add(cd)

    ' Each creditor receives its own representatives, the rows with its contact_id.
    cd.Reprs = _assemblyRepresentativeDS.AssemblyRepresentative.Where(Function(r) Not r.IsNull("contact_id") AndAlso r.contact_id = creditor.contact_id).ToArray

    If canvote Then ' Исключенные - не участвуют в суммах и процентах
      cd.ClaimSum = _registryCalc.GetTotalClaimSumOneCreditor(creditor.contact_id, _currentDate, -1)
    End If

    If Not TotalCreditorSum = 0 Then
      ' Five-place fraction of all register claims, e.g. a claim of 50000 against a total of
      ' 200000 gives 0.25.
      cd.VotePercent = Math.Round(cd.ClaimSum / Me.TotalCreditorSum, 5)
    End If

    Dim _creditorPresentRepr = cd.Reprs.Cast(Of AssemblyRepresentativeDS.AssemblyRepresentativeRow).Where(Function(r) r._canvote).ToArray
    ' CBool is True for any nonzero total. Without one, or without a voting representative of
    ' this creditor, PresentVotePercent keeps its CreditorData value, and the XML output reads -1
    ' as no value.
    If (CBool(TotalPresentedCreditorSum)) AndAlso (_creditorPresentRepr.Length <> 0) Then
      ' Left unrounded here; GenerateCreditorsXmlDocument rounds it to five places for output.
      cd.PresentVotePercent = cd.ClaimSum / TotalPresentedCreditorSum
      PresentCreditorSumPercent = PresentCreditorSumPercent + cd.PresentVotePercent
    End If

    ' Counts every voting creditor, including those with a zero claim.
    If canvote Then CreditorCount = CreditorCount + 1
    Me.CreditorSum = Math.Round(Me.CreditorSum + cd.ClaimSum, 2)
    Return cd
  End Function

  Protected MustOverride ReadOnly Property LoadCreditorsAll() As ContactDS

  ''' <summary>
  ''' Numbers the representatives in name order with three running counters: overall, voting and
  ''' non-voting. For three representatives where the first and third vote, number goes 1, 2, 3,
  ''' number_included goes 1, 1, 2 and number_notincluded goes 0, 1, 1. Each representative's
  ''' creditor is loaded through LoadCreditor, so the creditor totals cover only creditors reached
  ''' through a representative.
  ''' </summary>
  Private Sub LoadRepresentatives()
    Dim number As Integer = 0
    Dim number_included As Integer = 0
    Dim number_notincluded As Integer = 0

    For Each r As AssemblyRepresentativeDS.AssemblyRepresentativeRow In _assemblyRepresentativeDS.AssemblyRepresentative.OrderBy(Function(row) row.name)
      Dim tmp As New RepresentativeData(r)
      ListRepresentativeData.Add(tmp)
      ' A representative of a creditor carries that creditor's data, counted in the sums only with a vote.
      If Not r.IsNull("contact_id") Then
        Dim _creditor = ContactBO.GetById(r.contact_id, Nothing)
        ' Only a contact id resolving to exactly one row gets creditor data; otherwise the
        ' representative has none and is written without claim figures.
        If _creditor.Contact.Count = 1 Then tmp.CreditorData = LoadCreditor(_creditor.Contact(0), r._canvote)
      End If
      number = number + 1

      If (r._canvote) Then
        number_included = number_included + 1
      Else
        number_notincluded = number_notincluded + 1
      End If

      tmp.Number = number
      tmp.NumberIncluded = number_included
      tmp.NumberNotIncluded = number_notincluded
    Next
  End Sub
#Region " GenerateDocumentXML "

  ''' <summary>
  ''' Returns XML fragments with no single root: representative elements followed by totals. When
  ''' the assembly is missing it returns a plain message instead of XML. creditorcount, creditorsum
  ''' and the percent totals cover the creditors of the voting representatives.
  ''' </summary>
  Public Shared Function GenerateRepresentativeXmlDocument(ByVal assembly_id As Guid, Optional ByVal forassembly As Boolean = False) As String
    Dim strb As New System.Text.StringBuilder
    Dim xml As New XmlDocument

    ' forCreditors False fills ListRepresentativeData, and with no date given the meeting date is
    ' the calculation date.
    Dim assembly As AssemblyFacadeBase = Instance(assembly_id, False)

    If assembly Is Nothing OrElse (assembly.Assembly Is Nothing) Then
      Return "Не задано текущее собрание"
    End If

    Dim asemblyneString As String = assembly.Assembly.assembly_address

    strb.AppendLine("<!-- Используются данные собрания от " & assembly.Assembly.assembly_date.ToShortDateString & " -->")

    ' The address and date elements are written only when the meeting has an address.
    If asemblyneString <> String.Empty Then
      XMLAppendValue(strb, xml, "address", asemblyneString)
      XMLAppendValue(strb, xml, "date", assembly.Assembly.assembly_date.ToString("«d» MMMM yyyy г."))
    End If

    Dim result As String
    For Each item As RepresentativeData In assembly.ListRepresentativeData
      strb.AppendLine("<representative>")

      XMLAppendValue(strb, xml, "number", item.Number.ToString)
      XMLAppendValue(strb, xml, "number_included", item.NumberIncluded.ToString)
      XMLAppendValue(strb, xml, "number_notincluded", item.NumberNotIncluded.ToString)

      XMLAppendValue(strb, xml, "name", item.Name)
      XMLAppendValue(strb, xml, "doc", item.Document)
      XMLAppendValue(strb, xml, "status", item.Status)

      If Not item.CreditorData Is Nothing Then
        XMLAppendValue(strb, xml, "creditor", item.CreditorData.Name)

        If forassembly Then
          XMLAppendValue(strb, xml, "creditor_data", item.CreditorData.Address)
        Else

          ' When this branch is taken, creditor_data is built from the representative instead: the
          ' address, then the passport after a comma, skipping a passport of two spaces.
          If item.CreditorData.Data Is String.Empty AndAlso Not item.CreditorData.Data.Equals(item.Repr.passport) Then
            result = item.Repr.address
            If (Not item.Repr.passport Is String.Empty) AndAlso Not item.Repr.passport.Equals("  ") Then
              If Not result Is String.Empty Then
                result = String.Format("{0}, {1}", result, item.Repr.passport)
              Else
                result = item.Repr.passport
              End If
            End If
            XMLAppendValue(strb, xml, "creditor_data", result)
          Else
            Dim _creditordata As String = item.CreditorData.Address

            ' Address and Data are joined with a comma unless the address is empty or equals Data,
            ' in which case Data alone is written.
            If _creditordata <> String.Empty AndAlso Not _creditordata.Equals(item.CreditorData.Data) Then
              _creditordata = String.Format("{0}, {1}", _creditordata, item.CreditorData.Data)
              XMLAppendValue(strb, xml, "creditor_data", _creditordata)
            Else
              XMLAppendValue(strb, xml, "creditor_data", item.CreditorData.Data)
            End If
          End If
        End If

        XMLAppendValue(strb, xml, "claim_sum", Util.FormatCurrency(item.CreditorData.ClaimSum))


        ' A representative without a vote gets 0 percent when the register total is zero; in every
        ' other case VotePercent is shown to three places.
        If ((assembly.TotalCreditorSum = 0) AndAlso (item.Repr._canvote = False)) Then
          XMLAppendValue(strb, xml, "vote_percent", FormatPercent(0))
        Else
          XMLAppendValue(strb, xml, "vote_percent", FormatPercent(item.CreditorData.VotePercent, 3))
        End If

        ' -1 marks a creditor without a present share and is written here as 0 percent, unlike the
        ' dash in GenerateCreditorsXmlDocument.
        If item.CreditorData.PresentVotePercent = -1 Then
          XMLAppendValue(strb, xml, "present_vote_percent", FormatPercent(0))
        Else
          XMLAppendValue(strb, xml, "present_vote_percent", FormatPercent(item.CreditorData.PresentVotePercent, 3))
        End If

        XMLAppendValue(strb, xml, "contact_id", item.CreditorData.Creditor.contact_id.ToString())
      Else
        ' A representative without creditor data is written with its party name, when set, and its
        ' own address.
        If Not item.Repr.Isparty_nameNull Then
          XMLAppendValue(strb, xml, "creditor", item.Repr.party_name)
        End If
        XMLAppendValue(strb, xml, "creditor_data", item.Repr.address)
      End If

      ' An empty include element marks a representative whose vote counts.
      If item.Repr._canvote Then strb.AppendLine("<include />")

      strb.AppendLine("</representative>")
    Next

    ' The totals follow the representative elements, outside any of them.
    XMLAppendValue(strb, xml, "creditorcount", assembly.CreditorCount.ToString)
    XMLAppendValue(strb, xml, "creditorsum", Util.FormatCurrency(assembly.CreditorSum))
    XMLAppendValue(strb, xml, "creditorsumpercent", FormatPercent(assembly.CreditorSumPercent, 3))
    XMLAppendValue(strb, xml, "presentcreditorsumpercent", FormatPercent(assembly.PresentCreditorSumPercent, 3))
    XMLAppendValue(strb, xml, "totalcreditorsum", Util.FormatCurrency(assembly.TotalCreditorSum))

    Return strb.ToString()
  End Function

  ''' <summary>
  ''' Writes one representative element per creditor from the creditors path, calculated as of
  ''' CurrentDate or, when that is omitted, the meeting date. The same totals as in
  ''' GenerateRepresentativeXmlDocument follow.
  ''' </summary>
  Public Shared Function GenerateCreditorsXmlDocument(ByVal assembly_id As Guid, Optional ByVal CurrentDate As Date = Nothing) As String
    Dim strb As New System.Text.StringBuilder
    Dim xml As New XmlDocument

    Dim assembly As AssemblyFacadeBase = Instance(assembly_id, True, CurrentDate)

    If assembly Is Nothing OrElse (assembly.Assembly Is Nothing) Then
      Return "Не задано текущее собрание"
    End If

    strb.AppendLine("<!-- Используются данные собрания от " & assembly.Assembly.assembly_date.ToShortDateString & " -->")

    For Each item As CreditorData In assembly.ListCreditorData
      strb.AppendLine("<representative>")

      XMLAppendValue(strb, xml, "name", item.ReprsName)
      XMLAppendValue(strb, xml, "creditor", item.Name)
      XMLAppendValue(strb, xml, "creditor_data", item.Address)

      XMLAppendValue(strb, xml, "claim_sum", Util.FormatCurrency(item.ClaimSum))

      ' With a zero register total LoadCreditor does not compute VotePercent, so 0 percent is
      ' written instead.
      If assembly.TotalCreditorSum = 0 Then
        XMLAppendValue(strb, xml, "vote_percent", FormatPercent(0))
      Else
        XMLAppendValue(strb, xml, "vote_percent", FormatPercent(item.VotePercent, 3))
      End If

      ' -1 means no present share, and a dash is written.
      If item.PresentVotePercent = -1 Then
        XMLAppendValue(strb, xml, "present_vote_percent", "—")
      Else
        XMLAppendValue(strb, xml, "present_vote_percent", FormatPercent(Math.Round(item.PresentVotePercent, 5), 3))
      End If

      XMLAppendValue(strb, xml, "contact_id", item.Creditor.contact_id.ToString)

      strb.AppendLine("</representative>")
    Next

    XMLAppendValue(strb, xml, "creditorcount", assembly.CreditorCount.ToString)
    XMLAppendValue(strb, xml, "creditorsum", Util.FormatCurrency(assembly.CreditorSum))
    XMLAppendValue(strb, xml, "creditorsumpercent", FormatPercent(assembly.CreditorSumPercent, 3))
    XMLAppendValue(strb, xml, "presentcreditorsumpercent", FormatPercent(assembly.PresentCreditorSumPercent, 3))
    XMLAppendValue(strb, xml, "totalcreditorsum", Util.FormatCurrency(assembly.TotalCreditorSum))

    Return strb.ToString()
  End Function

  ''' <summary>
  ''' Writes the element named param with the value inside a CDATA section created through xmldom,
  ''' then CRLF; the element name is written as given. Nothing becomes an empty section. A "]]&gt;"
  ''' in the value would end the section early, so it is written as "]] &gt;", which adds a space to
  ''' the text.
  ''' </summary>
  Private Shared Sub XMLAppendValue(ByVal output As System.Text.StringBuilder, ByVal xmldom As XmlDocument, ByVal param As String, ByVal value As String)
    Dim _value As String = String.Empty
    If Not value Is Nothing Then _value = value
    output.AppendFormat("<{0}>", param)
    output.Append(xmldom.CreateCDataSection(_value.Replace("]]>", "]] >")).OuterXml)
    output.AppendFormat("</{0}>" & vbCrLf, param)
  End Sub

#End Region

End Class
