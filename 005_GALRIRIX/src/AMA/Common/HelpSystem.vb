Imports GALRIRIX.AMA.Common.Resources
Imports System.Windows.Forms, System.IO

Namespace AMA.Common
''' <summary>
''' Class which helps to start program's HelpSystem.
''' </summary>
''' <remarks>Класс помощи</remarks>
Public Module HelpSystem

#Region " DocBase "

    ''' <summary>
    ''' Дентификатор контекстов HTML-путеводителя.
    ''' </summary>
    ''' <remarks>При необходимости добавить новую справку, добавьте новый действительный идентификатор Enum DocBaseContextID.</remarks>
    Public Enum DocBaseContextID

        ''' <summary>
        ''' Законодательство и правительственные программы
        ''' </summary>
        fed_zakon = 1001

    End Enum

    ''' <summary>
    ''' Проверяет наличие справочного файла
    ''' </summary>
    ''' <returns>
    ''' <l>True, если определён путь и найден файл HTML-путеводителя.</l>
    ''' <l>False, если не определён путь или не найден файл.</l>
    ''' </returns>
    Private Function CheckExistsDocBaseFile() As Boolean

        ' Every help call checks the file first; a missing file is reported with its path and the
        ' call is skipped.
        If File.Exists(Settings.Instance.DocBaseFilePath) Then
            Return True
        Else
            ' The main form owns the warning, since callers pass no window.
            Alert.Warning(GAppContext.Instance.MainForm, _
                "Файл нормативной базы не найден:" + vbCrLf + vbCrLf _
                + Settings.Instance.DocBaseFilePath)
            Return False
        End If

    End Function

    ''' <summary>
    ''' Вызов HTML-помощь с немодальным диалоговым окном, причем отображается указанная страница оглавления или указателя.
    ''' </summary>
    ''' <param name="val">
    ''' Принимает следующие значения:
    ''' <l>TableOfContents - просмотр оглавления в панели оглавления с помощью HH_DISPLAY_TOC.</l>
    ''' <l>Index - просмотр индекса в панели индекса с помощью HH_DISPLAY_INDEX.</l>
    ''' </param>
    Public Sub ShowDocBase(ByVal val As HelpNavigator)
        If Not CheckExistsDocBaseFile() Then Return

        ' Any navigator other than TableOfContents and Index falls back to the table of contents.
        Dim cmd As WinAPI.HTMLHelpCommand = WinAPI.HTMLHelpCommand.HH_DISPLAY_TOC
        Select Case val
            Case HelpNavigator.TableOfContents : cmd = WinAPI.HTMLHelpCommand.HH_DISPLAY_TOC
            Case HelpNavigator.Index : cmd = WinAPI.HTMLHelpCommand.HH_DISPLAY_INDEX
        End Select

        ' A zero caller handle leaves the help window without an owner, so it is not tied to any
        ' application window.
        WinAPI.HTMLHelp(IntPtr.Zero, Settings.Instance.DocBaseFilePath, cmd, 0)
    End Sub

    ''' <summary>
    ''' Вызов HTML-помощь с немодальным диалоговым окном, причем отображается тема, сопоставленная идентификатору
    ''' или URL-адресу связанного файла справки.
    ''' </summary>
    ''' <param name="contextID">Идентификатор контекстов HTML-путеводителя.</param>
    Public Sub ShowDocBase(ByVal contextID As Integer)
        If Not CheckExistsDocBaseFile() Then Return
        ' contextID must be a map ID in the help file, such as DocBaseContextID.fed_zakon = 1001.
        WinAPI.HTMLHelp(IntPtr.Zero, Settings.Instance.DocBaseFilePath, WinAPI.HTMLHelpCommand.HH_HELP_CONTEXT, contextID)
    End Sub

#End Region

#Region " Help "

    ''' <summary>
    ''' Дентификатор контекстов HTML-помощи.
    ''' </summary>
    ''' <remarks>При необходимости добавить новую справку, добавьте новый действительный идентификатор Enum HelpContextID.
    ''' <l>Имя идентификатора должно совпадать с именем класса формы.</l>
    ''' <l>Значение идентификатора задаёт xSpace.exe, который после сборки нужно бубет перенести в папку Help.</l></remarks>
    Public Enum HelpContextID

        ''' <summary>
        ''' Numbers run in blocks: 2001 up for the main, login and error forms, and 3001 up for the
        ''' rest. The next free value is 3054.
        ''' </summary>
        FormMain = 2001
        FormLogin = 2002
        FormError = 2003

        FormAccountList = 3001
        FormAccountProps = 3002
        FormAccountTransactionProps = 3003
        FormActionProps = 3004
        FormAssemblyDate = 3005
        FormChangeProps = 3006
        FormContactProps = 3007
        FormCreditorAssign = 3008
        FormCreditorClaimHistoryProps = 3009
        FormCreditorClaimPawnProps = 3010
        FormCreditorClaimProps = 3011
        FormCreditorProps = 3012
        FormCreditorRegistry = 3013
        FormCreditorRegistryProps = 3014
        FormDeptorAccount = 3015
        FormDeptorProps = 3016
        FormDeptorsDebtProp = 3017
        FormDeptorsPropertyProps = 3018
        FormExportTable = 3019
        FormFileExplorer = 3020
        FormFileProps = 3021
        FormFileSaveAs = 3022
        FormFilterList = 3023
        FormFilterProps = 3024
        FormFinanalizClone = 3025
        FormFinanalizData = 3026
        FormFinanalizDataCopy = 3027
        FormFinanalizProps = 3028
        FormFindSettlement = 3029
        FormImportTable = 3030
        FormItemProps = 3031
        FormLicenceManager = 3032
        FormMailOutLog = 3033
        FormMailProps = 3034
        FormManagerProcedureProps = 3035
        FormManagerProcedureTeamProps = 3036
        FormManagerProps = 3037
        FormMessages = 3038
        FormPlatezhPoruch = 3039
        FormProcedureCreditorProps = 3040
        FormProcedureMove = 3041
        FormProgressBar = 3042
        FormPromptParam = 3043
        FormProperties = 3044
        FormRegistryParam = 3045
        FormShowRegistry = 3046
        FormUserList = 3047
        FormUserProps = 3048
        FormViewLog = 3049
        FormWait = 3050
        ''' <summary>
        ''' This member is separate from FormManagerProcedureTeamProps, which has 3036.
        ''' </summary>
        FromManagerProcedureTeamProps = 3051
        FormFinanalizDataInterpolate = 3052
        FormTemplates = 3053

    End Enum
#End Region

End Module
End Namespace
