' Produces the case forms of a person's full name, either computed through the Morpher library or
' read back from the Declension table. PersonDecliner, made by DeclinerFactory over an
' IDeclensionDAO from DeclensionDAOFactory, serves both ways. DeclensionUtils maps each Padezh to
' a slot of a Declension, and both reading and writing go through it. So a form stored under one
' Padezh reads back under the same one. ExclusionWordsName declines free text, keeping particles
' and initials as written.
Imports GALRIRIX.AMA.Domain.Declension
Imports Slepov.Russian.Morpher

Namespace Global.AMA.NameDeclension.Core.Interfaces
    ''' <summary>
    ''' Declines a person's name: from the name itself, or from a declension stored (and checked by
    ''' the user) under an id.
    ''' </summary>
    Public Interface IKnowlendgePersonDecliner(Of TInfo, TPadezh)
        ''' <summary>
        ''' Computes the forms from the name parts; nothing is read from the database.
        ''' </summary>
        Function GetDeclensionByName(lastname As String, firstname As String, middlename As String, isFemale As Boolean) As TInfo
        ''' <summary>
        ''' Reads the forms stored under the id, within the caller's transaction.
        ''' </summary>
        Function GetDeclensionById(declensionId As Guid, tr As IDbTransaction) As TInfo
    End Interface
End Namespace

Namespace Global.AMA.NameDeclension.Data

    ''' <summary>Stored declensions of names.</summary>
    Public Interface IDeclensionDAO
        ''' <summary>The declension stored under the id; Nothing when there is none.</summary>
        Function GetById(declensionId As Guid, tr As IDbTransaction) As DeclensionFIOInfo
    End Interface

    ''' <summary>
    ''' Declensions of person names in table Declension: one row per case
    ''' (declension_id, padezh = Padezh code 1..6, lastname, firstname, middlename).
    ''' </summary>
    Friend Class PersonDeclensionDAO
        Implements IDeclensionDAO

        ''' <summary>
        ''' The caller's connection; it is never opened or closed here, so it must already be open
        ''' when GetById runs.
        ''' </summary>
        Private ReadOnly conn As IDbConnection

        Public Sub New(connection As IDbConnection)
            conn = connection
        End Sub

        Public Function GetById(declensionId As Guid, tr As IDbTransaction) As DeclensionFIOInfo Implements IDeclensionDAO.GetById
            Dim result As DeclensionFIOInfo = Nothing
            Using cmd = conn.CreateCommand()
                ' A command on a connection with an active transaction must carry it, so the
                ' caller's transaction is attached.
                cmd.Transaction = tr
                cmd.CommandText = "SELECT padezh, lastname, firstname, middlename FROM Declension WHERE declension_id = @declension_id"
                Dim p = cmd.CreateParameter()
                p.ParameterName = "@declension_id"
                p.DbType = DbType.Guid
                p.Value = declensionId
                cmd.Parameters.Add(p)
                Using reader = cmd.ExecuteReader()
                    While reader.Read()
                        ' Created at the first row, so an id with no rows yields Nothing rather
                        ' than an empty declension.
                        If result Is Nothing Then result = New DeclensionFIOInfo
                        ' NULL parts become empty strings, which GetFullName then leaves out.
                        Dim fio As New DeclensionFIO With {
                            .Lastname = If(reader.IsDBNull(1), String.Empty, reader.GetString(1)),
                            .Firstname = If(reader.IsDBNull(2), String.Empty, reader.GetString(2)),
                            .Middlename = If(reader.IsDBNull(3), String.Empty, reader.GetString(3))}
                        ' Convert.ToInt32 accepts whatever integer type the padezh column returns;
                        ' a code matching no listed case goes to Nominative through SetCase, and a
                        ' repeated code overwrites the earlier row.
                        Core.DeclensionUtils.SetCase(result, CType(Convert.ToInt32(reader.GetValue(0)), Padezh), fio)
                    End While
                End Using
            End Using
            Return result
        End Function
    End Class

    Public NotInheritable Class DeclensionDAOFactory
        Private Sub New()
        End Sub

        Public Shared Function CreateForPerson(conn As IDbConnection) As IDeclensionDAO
            Return New PersonDeclensionDAO(conn)
        End Function
    End Class

End Namespace

Namespace Global.AMA.NameDeclension.Core

    Public NotInheritable Class DeclensionUtils
        Private Sub New()
        End Sub

        ''' <summary>The form of the case in the declension (Ablative is творительный).</summary>
        Public Shared Function GetCase(Of T)(d As Declension(Of T), p As Padezh) As T
            ' Instrumental and Ablative read the same slot; AblativeWithoutPreposition reads
            ' Prepositional; any other value reads Nominative.
            Select Case p
                Case Padezh.Genitive : Return d.Genitive
                Case Padezh.Dative : Return d.Dative
                Case Padezh.Accusative : Return d.Accusative
                Case Padezh.Instrumental, Padezh.Ablative : Return d.Ablative
                Case Padezh.AblativeWithoutPreposition : Return d.Prepositional
                Case Else : Return d.Nominative
            End Select
        End Function

        ''' <summary>
        ''' Mirror of GetCase, so writing and reading with the same Padezh hit the same slot.
        ''' </summary>
        Friend Shared Sub SetCase(Of T)(d As Declension(Of T), p As Padezh, value As T)
            Select Case p
                Case Padezh.Genitive : d.Genitive = value
                Case Padezh.Dative : d.Dative = value
                Case Padezh.Accusative : d.Accusative = value
                Case Padezh.Instrumental, Padezh.Ablative : d.Ablative = value
                Case Padezh.AblativeWithoutPreposition : d.Prepositional = value
                Case Else : d.Nominative = value
            End Select
        End Sub

        ''' <summary>"Lastname Firstname Middlename" in the case, empty parts left out.</summary>
        Public Shared Function GetFullName(info As DeclensionFIOInfo, p As Padezh) As String
            ' Nothing when that case was never set, giving an empty result; parts "A", "", "C"
            ' give "A C".
            Dim fio = GetCase(info, p)
            If fio Is Nothing Then Return String.Empty
            Return String.Join(" ", {fio.Lastname, fio.Firstname, fio.Middlename}.Where(Function(s) Not String.IsNullOrEmpty(s)))
        End Function
    End Class

    ''' <summary>Declension of names through the Morpher library.</summary>
    Public NotInheritable Class MorpherDeclension
        Private Sub New()
        End Sub

        ''' <summary>The six forms of a text as Morpher gives them.</summary>
        Friend Shared Function Decline(text As String) As Declension(Of String)
            ' Every form starts as the text itself, so blank input or a Nothing analysis leaves
            ' the name unchanged in all cases; Nothing input leaves every form Nothing.
            Dim result As New Declension(Of String) With {.Nominative = text, .Genitive = text, .Dative = text, .Accusative = text, .Ablative = text, .Prepositional = text}
            If String.IsNullOrWhiteSpace(text) Then Return result
            Dim forms = New Склонятель().Проанализировать(text)
            If forms Is Nothing Then Return result
            result.Nominative = forms.Именительный
            result.Genitive = forms.Родительный
            result.Dative = forms.Дательный
            result.Accusative = forms.Винительный
            result.Ablative = forms.Творительный
            result.Prepositional = forms.ПредложныйБезПредлога
            Return result
        End Function

        ''' <summary>
        ''' Names holding words that never decline (оглы, кызы, ибн, фон, де, ван…): those words stay
        ''' as written and the runs of words between them are declined.
        ''' </summary>
        Public NotInheritable Class ExclusionWordsName
            Private Sub New()
            End Sub

            ''' <summary>
            ''' Compared with the word lower-cased, so entries must be lower case.
            ''' </summary>
            Public Shared ReadOnly ExclusionWords As String() = {"оглы", "огли", "кызы", "гызы", "ибн", "бин", "бен", "фон", "дер", "де", "ван", "ла", "ди", "да"}

            ''' <summary>The full name or "Lastname I.O." in the case; isFemale tells the gender.</summary>
            Public Shared Function GetFIOToPadezh(text As String, p As Padezh, isFemale As Boolean) As String
                If String.IsNullOrWhiteSpace(text) Then Return text
                Dim result As New List(Of String)
                Dim run As New List(Of String)
                ' Declines the collected words as one text, adds the chosen case and empties the
                ' run; an empty run adds nothing.
                Dim flush = Sub()
                                If run.Count = 0 Then Return
                                result.Add(DeclensionUtils.GetCase(Decline(String.Join(" ", run)), p))
                                run.Clear()
                            End Sub
                For Each word In text.Split({" "c}, StringSplitOptions.RemoveEmptyEntries)
                    ' Particles and words ending in a dot, such as initials, are kept and close
                    ' the run: "A B оглы C." declines "A B" together and keeps "оглы" and "C.".
                    If ExclusionWords.Contains(word.ToLowerInvariant()) OrElse word.EndsWith(".") Then
                        flush()
                        result.Add(word)
                    Else
                        run.Add(word)
                    End If
                Next
                ' Declines the words after the last kept word.
                flush()
                ' Empty entries were dropped in the split, so repeated spaces come out as one.
                Return String.Join(" ", result)
            End Function
        End Class
    End Class

    ''' <summary>Declines a person's name part by part through Morpher, or reads it stored.</summary>
    Friend Class PersonDecliner
        Implements Interfaces.IKnowlendgePersonDecliner(Of DeclensionFIOInfo, Padezh)

        Private ReadOnly dao As Data.IDeclensionDAO

        Public Sub New(dao As Data.IDeclensionDAO)
            Me.dao = dao
        End Sub

        Public Function GetDeclensionByName(lastname As String, firstname As String, middlename As String, isFemale As Boolean) As DeclensionFIOInfo _
            Implements Interfaces.IKnowlendgePersonDecliner(Of DeclensionFIOInfo, Padezh).GetDeclensionByName
            ' Each part is declined alone, so a blank part keeps its own text in every case
            ' without affecting the others.
            Dim last = MorpherDeclension.Decline(lastname)
            Dim first = MorpherDeclension.Decline(firstname)
            Dim middle = MorpherDeclension.Decline(middlename)
            Dim result As New DeclensionFIOInfo
            ' Instrumental lands in the Ablative slot and AblativeWithoutPreposition in
            ' Prepositional, so all six slots of the result are set.
            For Each p In {Padezh.Nominative, Padezh.Genitive, Padezh.Dative, Padezh.Accusative, Padezh.Instrumental, Padezh.AblativeWithoutPreposition}
                DeclensionUtils.SetCase(result, p, New DeclensionFIO With {
                    .Lastname = DeclensionUtils.GetCase(last, p),
                    .Firstname = DeclensionUtils.GetCase(first, p),
                    .Middlename = DeclensionUtils.GetCase(middle, p)})
            Next
            Return result
        End Function

        Public Function GetDeclensionById(declensionId As Guid, tr As IDbTransaction) As DeclensionFIOInfo _
            Implements Interfaces.IKnowlendgePersonDecliner(Of DeclensionFIOInfo, Padezh).GetDeclensionById
            ' Nothing when no rows are stored under the id.
            Return dao.GetById(declensionId, tr)
        End Function
    End Class

    Public NotInheritable Class DeclinerFactory
        Private Sub New()
        End Sub

        Public Shared Function CreateForPersonWithDb(dao As Data.IDeclensionDAO) As Interfaces.IKnowlendgePersonDecliner(Of DeclensionFIOInfo, Padezh)
            Return New PersonDecliner(dao)
        End Function
    End Class

End Namespace
