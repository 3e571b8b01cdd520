' Reads and changes the licence records kept in PrivateDataStorage and turns them into LicenceInfo
' values for display. Every method opens its own PrivateDataStorage, writes it when something
' changed, and calls ClearStorage in a Finally block. Local checks ask DeveloperSink whether a
' stored developer package is valid. The online path goes through shared fields and two delegate
' fields that this class reads but never assigns. A "__UD__" flag in the storage Flags records the
' last usage time. CheckDateOfLicense compares it with the clock. LicenceResponse is a linked list
' of parsed package entries, and ApplyDeveloperPackage walks it.
Imports log4net
Imports System.Management
Imports System.Web.HttpUtility
Imports System.Security.Cryptography
Imports System.IO
Imports System.Web
Imports AMA.ServerLicense.Models
Imports AMA.SharpUtils

Friend Class LicenceContext
    Private Shared _log As ILog = LogManager.GetLogger(GetType(LicenceContext))
    ''' <summary>
    ''' Online licence state: no method in this class assigns these fields. HasValidLicenceOnline,
    ''' IsLimitManagerCount, DeptorCountFromLicenseOnline and ValidateManagerInfo only read them.
    ''' </summary>
    Public Shared LicenseOnlineObj As license_unpacked
    Public Shared LicenseOnlineErrorMessage As String = String.Empty
    Public Shared LicenseOnlineFlag As Boolean = False
    Public Shared LicenseOnlineFromFile As Boolean = False
    Public Shared LicenseOnlineContractNumber As String

    Public Shared UseOldRegMethod As Boolean = False
    Public Shared UseLicenseFromFile As Boolean = False

#Region "Online"

    Public Shared Function GetProductCode() As String
        Return "AMA"
    End Function

    Public Shared Function GetMachineInfo(MachineInfoLevel As Integer) As MachineInfo
        Return New MachineInfo(MachineInfoLevel)
    End Function

    ''' <summary>
    ''' True as soon as any stored manager's package passes validation. A validation exception just
    ''' moves on to the next manager. No managers, or none valid, gives False.
    ''' </summary>
    Public Shared Function HasValidLicence() As Boolean
        Dim pds As New PrivateDataStorage
        Try

            For Each mgr As ManagerProperties In pds.Managers
                Try
                    DeveloperSink.ValidateDeveloperPackage(mgr.DeveloperPackage, mgr, mgr.MachineInfoLevel)
                    Return True
                Catch
                End Try
            Next
            Return False
        Finally
            pds.ClearStorage()
        End Try
    End Function

    Public Shared Function HasValidLicenceOnline() As Boolean
        ' Needs both the flag and a parsed licence object; the flag alone is not enough.
        If (LicenseOnlineFlag = True And LicenseOnlineObj IsNot Nothing) Then
            Return True
        End If
        Return False
    End Function

    Public Shared Function GetStartTrialDateFromOnlineLicense() As Date
        ' Date.Parse uses the current culture and throws if the trial start is not a date or
        ' LicenseOnlineObj is Nothing.
        Return Date.Parse(LicenseOnlineObj.trial_date_start)
    End Function


    ''' <summary>
    ''' First makes sure the usage flag exists, then accepts the clock only if it is not earlier
    ''' than the stored usage time, and moves the stored time forward on success. Example: stored
    ''' "20240510 12:00:00" and clock 9 May 2024 gives False, and nothing is written.
    ''' </summary>
    Public Shared Function CheckDateOfLicense() As Boolean
        CreateUsageDate()
        Dim temp As Boolean = Date.Compare(Date.Now(), UsageDate()) >= 0
        If temp Then UpdateUsageDate()
        Return temp
    End Function

    ''' <summary>
    ''' True means the manager limit has been reached. Without an online licence it always reports
    ''' True. Example: manager_count 3 with 3 existing managers gives True, and with 2 gives False.
    ''' </summary>
    Public Shared Function IsLimitManagerCount() As Boolean
        If LicenseOnlineFlag = True Then
            Dim currentManagersCount As Integer = BO.ManagerBO.GetAll(Nothing).Manager.Count
            Dim maxManagersCount As Integer = LicenseOnlineObj.manager_count
            If currentManagersCount >= maxManagersCount Then Return True
            Return False
        End If
        Return True
    End Function

    Public Shared ReadOnly Property DeptorCountFromLicenseOnline As Integer
        Get
            ' Returns 0 when there is no online licence, so callers cannot tell that case from a
            ' licence that reports zero debtors.
            If LicenseOnlineFlag = True Then
                Return LicenseOnlineObj.debtors_count
            End If
            Return 0
        End Get
    End Property

    ''' <summary>
    ''' Builds one LicenceInfo per stored manager, whether or not its package validates. Invalid
    ''' ones are still listed, with Valid set to False.
    ''' </summary>
    Public Shared Function GetLicenceList(Optional ByVal useOnlineList As Boolean = True) As ArrayList

        Dim list As New ArrayList

        Dim pds As New PrivateDataStorage

        Try

            Dim mgr As ManagerProperties
            For Each mgr In pds.Managers
                Dim CanRegister As Boolean = False
                Try
                    DeveloperSink.ValidateDeveloperPackage(mgr.DeveloperPackage, mgr, mgr.MachineInfoLevel)
                    CanRegister = True
                Catch
                End Try

                ' Uses the 11-argument constructor, so TerminalCount is carried over from storage.
                list.Add(New LicenceInfo(mgr.LastName, mgr.MiddleName, mgr.FirstName, mgr.RegistrarName, mgr.KeyDate, _
                                         CanRegister, mgr.MaxDeptors, mgr.SupportKeyDate, mgr.TerminalCount, _
                                         mgr.EfirNumber, mgr.ContractNumber))
            Next
            ' The delegate receives the local list and returns the list that is used. It must be
            ' assigned before this is called with True, or the call throws NullReferenceException.
            If useOnlineList Then
                list = GetLicenceOnlineList(list)
            End If
            Return list
        Finally
            pds.ClearStorage()
        End Try

    End Function

    ''' <summary>
    ''' With forViewing set, only an unsaved ManagerProperties is returned and storage is not
    ''' opened.
    ''' </summary>
    Public Shared Function CreateManagerInfo(ByVal lastName As String, ByVal middleName As String,
                                             ByVal firstName As String, ByVal efirRegNumber As String,
                                             Optional ByVal forViewing As Boolean = False) As ManagerProperties

        Dim properties As New ManagerProperties
        properties.LastName = lastName
        properties.FirstName = firstName
        properties.MiddleName = middleName
        properties.EfirNumber = efirRegNumber
        If forViewing Then
            Return properties
        End If
        Dim pds As New PrivateDataStorage
        Try
            ' The duplicate check uses the RegistrarName that ManagerProperties reports after the
            ' three names are set, so this must follow those assignments.
            If pds.Managers.Contains(properties.RegistrarName) = True Then
                Throw New Exception("Запрос на имя " & properties.RegistrarName & " уже существует")
            End If
            pds.Managers.Add(properties)
            pds.WriteStorage()
            _log.InfoFormat("Create license: {0} {1} {2}, efir number: {3}",
                            properties.LastName, properties.FirstName, properties.MiddleName, properties.EfirNumber)
            Return properties
        Finally
            pds.ClearStorage()
        End Try
    End Function

    Public Shared Sub DeleteManagerInfo(ByVal name As String)
        Dim pds As New PrivateDataStorage
        Try
            Dim managersCollection As ManagerSet = pds.Managers
            ' The entry is looked up by name, then removed by reference; the removal is only
            ' persisted by WriteStorage.
            managersCollection.Remove(managersCollection(name))


            _log.InfoFormat("Delete license: {0}", name)
            pds.WriteStorage()
        Finally
            pds.ClearStorage()
        End Try
    End Sub

    ''' <summary>
    ''' Local lookup first. Only a ManagerNotFoundException triggers the online check through the
    ''' delegate; other exceptions propagate.
    ''' </summary>
    Public Shared Function IsValidateManagerInfo(ByVal lastName As String, ByVal middleName As String, ByVal firstName As String) As Boolean
        Dim pds As New PrivateDataStorage
        Try
            Dim prop As New ManagerProperties
            prop.LastName = lastName
            prop.FirstName = firstName
            prop.MiddleName = middleName
            prop = pds.Managers(prop.RegistrarName)
            Return (Not prop Is Nothing)
        Catch ex As ManagerNotFoundException
            Return ValidateManagerInfoOnline(lastName, middleName, firstName)
        Finally
            pds.ClearStorage()
        End Try
    End Function

    ''' <summary>
    ''' The online result wins. If the online check is negative, fails, or anything in the online
    ''' branch throws, the Catch repeats the local lookup. The method then either returns a local
    ''' LicenceInfo or throws ManagerNotFoundException.
    ''' </summary>
    Public Shared Function ValidateManagerInfo(ByVal lastName As String, ByVal middleName As String, ByVal firstName As String) As LicenceInfo
        Dim pds As New PrivateDataStorage
        Dim prop As New ManagerProperties
        prop.LastName = lastName
        prop.FirstName = firstName
        prop.MiddleName = middleName
        Try
            If ValidateManagerInfoOnline(lastName, middleName, firstName) Then
                ' In Visual Basic, comparing a String with Nothing treats Nothing as empty, so an
                ' empty trial start also takes the non-trial branch.
                If LicenseOnlineObj.trial_date_start <> Nothing Then
                    'лицензия тригерная
                    Dim trialDate As Date = Date.Parse(LicenseOnlineObj.trial_date_start)
                    ' Trial case: the trial start is used as both KeyDate and SupportKeyDate. The
                    ' 10-argument constructor leaves TerminalCount at 0.
                    Return New LicenceInfo(lastName, middleName, firstName, lastName & " " & firstName & " " & middleName, trialDate,
                                           True, LicenseOnlineObj.debtors_count, trialDate, prop.EfirNumber, LicenseOnlineContractNumber)
                Else
                    'лицензия не тригерная
                    Dim kDate As Date = New Date(2099, 10, 1)
                    Dim sDate As Date = Date.Parse(LicenseOnlineObj.tech_support)
                    ' kDate equals LicenceInfo.Forever, so IsTrial is False for this result.
                    Return New LicenceInfo(lastName, middleName, firstName, lastName & " " & firstName & " " & middleName, kDate,
                                           True, LicenseOnlineObj.debtors_count,
                                           sDate, LicenseOnlineObj.terminal_count, prop.EfirNumber, LicenseOnlineContractNumber)
                End If
            Else
                Try
                    ' A missing manager becomes a fresh ManagerNotFoundException. The surrounding
                    ' Catch then catches it and retries the same lookup below.
                    prop = pds.Managers(prop.RegistrarName)
                Catch ex As ManagerNotFoundException
                    Throw New ManagerNotFoundException
                End Try
                If (prop Is Nothing) Then
                    Throw New ManagerNotFoundException()
                End If
                Return New LicenceInfo(prop.LastName, prop.MiddleName, prop.FirstName, prop.RegistrarName, prop.KeyDate, True, prop.MaxDeptors, prop.SupportKeyDate,
                                         prop.TerminalCount, prop.EfirNumber, prop.ContractNumber)
            End If
        Catch ex As Exception
            ' This fallback runs for every exception in the Try, including a failed online
            ' Date.Parse or a missing online delegate.
            Try
                prop = pds.Managers(prop.RegistrarName)
            Catch ex2 As ManagerNotFoundException
                Throw New ManagerNotFoundException
            End Try
            If (prop Is Nothing) Then
                Throw New ManagerNotFoundException()
            End If
            Return New LicenceInfo(prop.LastName, prop.MiddleName, prop.FirstName, prop.RegistrarName, prop.KeyDate, True, prop.MaxDeptors, prop.SupportKeyDate,
                                     prop.TerminalCount, prop.EfirNumber, prop.ContractNumber)
        Finally
            pds.ClearStorage()
        End Try
    End Function

    ''' <summary>
    ''' Finds which stored manager the support key was generated for by trying every date from 2010
    ''' to 2099, so it needs about 32,872 SupportKeyGen calls per manager before it can reject a
    ''' key.
    ''' </summary>
    Public Shared Function ApplySupportKey(ByVal key As String, ByRef IsCreate As Boolean) As String
        Dim pds As New PrivateDataStorage
        Try
            IsCreate = False
            For Each mgr As ManagerProperties In pds.Managers
                For year As Integer = 10 To 99
                    ' Months are tried from December down, days upward; the first matching date is
                    ' the one applied.
                    For month As Integer = 12 To 1 Step -1
                        For day As Integer = 1 To Date.DaysInMonth(2000 + year, month)
                            Dim k As String = SupportKeyGen.Create(day, mgr.LastName, mgr.FirstName, mgr.MiddleName, year, month)
                            If key.Trim.Equals(k) Then
                                ' A match for a manager that has no package, or whose key is not
                                ' permanent (KeyDate year is not Forever's 2099), is reported by
                                ' name but not saved, and IsCreate stays False.
                                If mgr.DeveloperPackage Is Nothing OrElse mgr.KeyDate.Year <> LicenceInfo.Forever.Year Then
                                    Return mgr.RegistrarName
                                Else
                                    ' Two-digit years map to 2000 + year: year 25, month 3, day 14
                                    ' gives 14 March 2025 as the new support date.
                                    Dim dt As Date = New Date(2000 + year, month, day)
                                    mgr.SupportKeyDate = dt
                                    pds.WriteStorage()
                                    IsCreate = True
                                    Return mgr.RegistrarName
                                End If
                            End If
                        Next
                    Next
                Next
            Next
            Return String.Empty
        Finally
            pds.ClearStorage()
        End Try
    End Function

    ''' <summary>
    ''' Applies every entry of a parsed package to the matching stored manager and returns one
    ''' LicenceInfo per applied entry. Storage is written only after the whole list has been
    ''' processed, so an exception part way through saves nothing.
    ''' </summary>
    Public Shared Function ApplyDeveloperPackage(ByVal DevPkg As String) As LicenceInfo()
        Dim pds As New PrivateDataStorage
        Try
            Dim response As LicenceResponse = DeveloperSink.ParseDeveloperPackage(DevPkg)
            ' The array has one slot per response. i only advances for entries whose manager was
            ' found, so unused slots stay Nothing at the end.
            Dim ret(response.ResponseCount - 1) As LicenceInfo
            Dim i As Integer = 0
            While Not response Is Nothing
                Dim Props As ManagerProperties = pds.Managers(response.RegistrarName)
                If Not Props Is Nothing Then
                    Dim lvl As Integer = 0
                    ' Request version to machine-info level: 5 gives 1, 6 gives 2, 9 or higher
                    ' gives 3, and any other version, including 7 and 8, gives 0.
                    If response.RequestVersion = 5 Then lvl = 1
                    If response.RequestVersion = 6 Then lvl = 2
                    If response.RequestVersion > 8 Then lvl = 3
                    ' Validation runs before any field of Props changes, so a package that fails
                    ' leaves this manager's stored data untouched.
                    DeveloperSink.ValidateDeveloperPackage(response.DevPkg, Props, lvl)
                    Props.InitDate = response.InitDate
                    Props.KeyDate = response.KeyDate
                    Props.DeveloperPackage = response.DevPkg
                    Props.MachineInfoLevel = lvl
                    Props.MaxDeptors = response.MaxDeptors
                    Props.TerminalCount = response.TerminalCount
                    Props.SupportKeyDate = response.SupportKeyDate
                    Props.ContractNumber = response.ContractNumber
                    ret(i) = New LicenceInfo(Props.LastName, Props.MiddleName, Props.FirstName,
                                            Props.RegistrarName, Props.KeyDate, True, response.MaxDeptors, Props.SupportKeyDate,
                                            Props.TerminalCount, Props.EfirNumber, Props.ContractNumber)
                    With ret(i)
                        ' A manager database record is created only when the database reports
                        ' DB_ok. Its login is returned in NewLogin, and MaxDeptors above 0 is
                        ' passed as the flag.
                        If (DB.GetStatusDB() = DB.StatusDB.DB_ok) Then
                            ret(i).NewLogin = BO.ManagerBO.CreateManagerRecord(.FirstName, .MiddleName, .LastName, .EfirRegNumber, (.MaxDeptors > 0)).login
                        End If
                    End With
                    i += 1
                End If
                response = response.NextItem
            End While
            pds.WriteStorage()
            Return ret
        Finally
            pds.ClearStorage()
        End Try
    End Function

    ''' <summary>
    ''' Sets the registration number on every stored manager whose three names match exactly.
    ''' Storage is written even when nothing matched.
    ''' </summary>
    Public Shared Sub UpdateLicenseData(ByVal firstName As String, ByVal lastName As String, ByVal middleName As String, ByVal efirRegNum As String)
        Dim pds As New PrivateDataStorage
        Try
            For Each mgr As ManagerProperties In pds.Managers
                If Not mgr Is Nothing Then
                    If mgr.FirstName = firstName And mgr.LastName = lastName And mgr.MiddleName = middleName Then
                        mgr.EfirNumber = efirRegNum
                    End If
                End If
            Next
            pds.WriteStorage()
        Finally
            pds.ClearStorage()
        End Try
    End Sub

    ''' <summary>
    ''' A missing manager, reported as Nothing, leaves storage unchanged.
    ''' </summary>
    Public Shared Sub CancelDeveloperPackage(ByVal registrarName As String)
        Dim pds As New PrivateDataStorage
        Try
            Dim Props As ManagerProperties = pds.Managers(registrarName)
            If Not Props Is Nothing Then
                Props.DeveloperPackage = String.Empty
                pds.WriteStorage()
            End If
        Finally
            pds.ClearStorage()
        End Try
    End Sub

    ''' <summary>
    ''' Returns the stored usage time from the "__UD__" flag, or the current time when the flag is
    ''' absent. Through FlagItem.AsDateTime, an unreadable stored value also gives the current time.
    ''' </summary>
    Public Shared Function UsageDate() As Date
        Dim pds As New PrivateDataStorage
        Try
            If Not pds.Flags.Contains("__UD__") Then Return Date.Now()
            Return pds.Flags("__UD__").AsDateTime
        Finally
            pds.ClearStorage()
        End Try
    End Function

    ''' <summary>
    ''' Always records the current time, adding the flag if needed.
    ''' </summary>
    Public Shared Sub UpdateUsageDate()
        Dim pds As New PrivateDataStorage
        Try
            If Not pds.Flags.Contains("__UD__") Then
                pds.Flags.Add(New FlagItem("__UD__", Date.Now()))
            Else
                pds.Flags("__UD__").AsDateTime = Date.Now()
            End If
            pds.WriteStorage()
        Finally
            pds.ClearStorage()
        End Try
    End Sub

    ''' <summary>
    ''' Adds the flag only when it is missing, so an existing usage time is kept. Storage is written
    ''' in both cases.
    ''' </summary>
    Public Shared Sub CreateUsageDate()
        Dim pds As New PrivateDataStorage
        Try
            If Not pds.Flags.Contains("__UD__") Then
                pds.Flags.Add(New FlagItem("__UD__", Date.Now()))
            End If
            pds.WriteStorage()
        Finally
            pds.ClearStorage()
        End Try
    End Sub

#End Region


    ''' <summary>
    ''' Delegate fields that make up the online path. GetLicenceList and the validation methods
    ''' invoke them directly, so they must be set before those calls.
    ''' </summary>
    Public Delegate Function GetLicenceOnlineListHandler(list As ArrayList) As ArrayList
    Public Shared GetLicenceOnlineList As GetLicenceOnlineListHandler


    Public Delegate Function ValidateManagerInfoOnlineHandler(ByVal lastName As String, ByVal middleName As String, ByVal firstName As String) As Boolean
    Public Shared ValidateManagerInfoOnline As ValidateManagerInfoOnlineHandler

End Class

''' <summary>
''' Licence data for display. KeyDate and SupportKeyDate default to Never, so an unset date counts
''' as trial and as no support.
''' </summary>
Public Class LicenceInfo
    Friend LastName As String
    Friend MiddleName As String
    Friend FirstName As String
    Friend RegistrarName As String
    Friend KeyDate As Date = Never
    Friend NewLogin As String = String.Empty
    Friend Valid As Boolean = False
    Friend MaxDeptors As Integer = 0
    Friend SupportKeyDate As Date = Never
    Friend TerminalCount As Integer
    Friend EfirRegNumber As String = String.Empty
    Friend ContractNumber As String = String.Empty
    Private Shared _log As ILog = LogManager.GetLogger(GetType(LicenceInfo))
    ''' <summary>
    ''' Sentinel dates. Only the year parts are compared: a KeyDate in 2099 means permanent, and a
    ''' SupportKeyDate year of 1900 or earlier means support was never activated.
    ''' </summary>
    Friend Shared Forever As New Date(2099, 10, 1)
    Friend Shared Never As New Date(1900, 1, 1)

    Public Sub New(ByVal ALastName As String, ByVal AMiddleName As String, ByVal AFirstName As String, ByVal ARegistrarName As String,
                   ByVal AKeyDate As Date, ByVal AValid As Boolean, ByVal AMaxDeptors As Integer, ByVal ASupportKeyDate As Date,
                   ByVal ATerminalCount As Integer, ByVal AEfirRegNumber As String, ByVal AContractNumber As String)
        LastName = ALastName
        MiddleName = AMiddleName
        FirstName = AFirstName
        RegistrarName = ARegistrarName
        KeyDate = AKeyDate
        Valid = AValid
        MaxDeptors = AMaxDeptors
        SupportKeyDate = ASupportKeyDate
        TerminalCount = ATerminalCount
        EfirRegNumber = AEfirRegNumber
        ContractNumber = AContractNumber
    End Sub

    ''' <summary>
    ''' Same as the other constructor but without a terminal count, which stays 0 and so is left out
    ''' of KeyState and ToString.
    ''' </summary>
    Public Sub New(ByVal ALastName As String, ByVal AMiddleName As String, ByVal AFirstName As String, ByVal ARegistrarName As String,
                   ByVal AKeyDate As Date, ByVal AValid As Boolean, ByVal AMaxDeptors As Integer, ByVal ASupportKeyDate As Date,
                   ByVal AEfirRegNumber As String, ByVal AContractNumber As String)
        LastName = ALastName
        MiddleName = AMiddleName
        FirstName = AFirstName
        RegistrarName = ARegistrarName
        KeyDate = AKeyDate
        Valid = AValid
        MaxDeptors = AMaxDeptors
        SupportKeyDate = ASupportKeyDate
        EfirRegNumber = AEfirRegNumber
        ContractNumber = AContractNumber
    End Sub

    Friend ReadOnly Property IsTrial() As Boolean
        Get
            ' Any KeyDate year before 2099 counts as trial, including the Never default.
            Return KeyDate.Year < Forever.Year
        End Get
    End Property
    Friend ReadOnly Property IsExpired() As Boolean
        Get
            ' A trial expires 45 days after KeyDate. Example: KeyDate 1 March 2024 is still valid
            ' on 15 April and expired from 16 April.
            Return IsTrial AndAlso (Date.Compare(Date.Now(), KeyDate.AddDays(45)) > 0)
        End Get
    End Property
    Friend ReadOnly Property IsSupportExpired() As Boolean
        Get
            ' Compared with the full date and time; Never in the past means a never-activated
            ' support date also counts as expired.
            Return Date.Compare(Date.Now(), SupportKeyDate) > 0
        End Get
    End Property
    ''' <summary>
    ''' Builds the status text from three parts: key or support state, enterprise limit (0 means
    ''' unlimited), and the terminal count when it is nonzero. Entries that are not valid show only
    ''' the waiting-for-key text.
    ''' </summary>
    Public ReadOnly Property KeyState() As String
        Get
            If Valid Then
                Dim val As String
                If IsTrial Then
                    val = String.Format("ключ регистрации годен до {0:d}", KeyDate.AddDays(45))
                Else
                    ' Never is checked before expiry, because the Never default would otherwise
                    ' show as support that has ended.
                    If SupportKeyDate.Year <= Never.Year Then
                        val = String.Format("зарегистрирован, поддержка не активирована")
                    ElseIf (IsSupportExpired) Then
                        val = String.Format("зарегистрирован, поддержка ЗАКОНЧЕНА {0:d}", SupportKeyDate)
                    Else
                        val = String.Format("зарегистрирован, обновления до {0:d}", SupportKeyDate)
                    End If
                End If
                If MaxDeptors = 0 Then
                    val += ", число предприятий НЕОГРАНИЧЕНО "
                Else
                    val += String.Format(", число предприятий {0}", MaxDeptors)
                End If
                If TerminalCount <> 0 Then
                    val += String.Format(", число одновременно запущеных копий на терминальном сервере {0}", TerminalCount)
                End If
                Return val
            End If
            Return String.Format("ожидание ключа")
        End Get
    End Property
    ''' <summary>
    ''' Same decision order as KeyState, but prefixed with RegistrarName.
    ''' </summary>
    Public Overrides Function ToString() As String
        If Valid Then
            Dim val As String
            If IsTrial Then
                val = String.Format("{0} (ключ регистрации годен до {1:d})", RegistrarName, KeyDate.AddDays(45))
            Else
                If SupportKeyDate.Year <= Never.Year Then
                    val = String.Format("{0} (зарегистрирован, поддержка не активирована)", RegistrarName)
                ElseIf (IsSupportExpired) Then
                    val = String.Format("{0} (зарегистрирован, поддержка ЗАКОНЧЕНА {1:d})", RegistrarName, SupportKeyDate)
                Else
                    val = String.Format("{0} (зарегистрирован, обновления до {1:d})", RegistrarName, SupportKeyDate)
                End If
            End If
            If MaxDeptors = 0 Then
                val += ", число предприятий НЕОГРАНИЧЕНО "
            Else
                val += String.Format(", число предприятий {0}", MaxDeptors)
            End If
            If TerminalCount <> 0 Then
                val += String.Format(", число одновременно запущеных копий на терминальном сервере {0}", TerminalCount)
            End If
            Return val
        End If
        Return String.Format("{0} (ожидание ключа регистрации)", RegistrarName)
    End Function
End Class

''' <summary>
''' One entry of a parsed developer package; NextItem chains the entries into a singly linked list.
''' </summary>
Friend Class LicenceResponse
    Friend RequestVersion As Integer = 0
    Friend ResponseVersion As Integer = 0
    Friend RegistrarName As String = String.Empty
    Friend InitDate As Date = Date.Today
    Friend KeyDate As Date = LicenceInfo.Never
    Friend MaxDeptors As Integer = 0
    Friend TerminalCount As Integer = 0
    Friend DevPkg As String = String.Empty
    Friend NextItem As LicenceResponse = Nothing
    Friend SupportKeyDate As Date = LicenceInfo.Never
    Friend ContractNumber As String = String.Empty

    ''' <summary>
    ''' Counts nodes from this one to the end, so the result is at least 1. For a chain A to B to C
    ''' it is 3 when read on A and 2 when read on B.
    ''' </summary>
    Public ReadOnly Property ResponseCount() As Integer
        Get
            Dim ret As Integer = 1
            Dim this As LicenceResponse = Me
            While Not this.NextItem Is Nothing
                this = this.NextItem
                ret += 1
            End While
            Return ret
        End Get
    End Property
End Class
