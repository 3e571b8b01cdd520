Imports Microsoft.Win32
Imports System.Text
Imports System.Drawing.Printing
Imports log4net
Imports GALRIRIX.AMA.Domain
Imports GALRIRIX.AMA.Domain.ManagerReportPreview
Imports GALRIRIX.AMA.Domain.PacketRequest.Settings
Imports GALRIRIX.AMA.SharpUtils.WebNews
Imports AMA.Settings
Imports AMA.Settings.Interfaces

Namespace AMA.Common

''' <summary>
''' Implements ICloneable through a shallow MemberwiseClone. The shared Instance is the object that
''' several members read from even when called on another copy, for example ExistsDB and the shared
''' VerifyingAccessLink.
''' </summary>
Public Class Settings
	Implements ICloneable

	''' <summary> Имя файла БД </summary>
	Private Const DB_NAME_FILE As String = "ama.mdb"

	''' <summary>
	''' Shared log4net logger. It is used where a failure is logged and the code carries on with a
	''' default instead of rethrowing, as for the report font JSON, the proxy password and a failed
	''' registry restore.
	''' </summary>
	Private Shared log As ILog = LogManager.GetLogger(GetType(Settings))

	Public PRODUCT_VERSION As String = "0.0.0"
	Public PRODUCT_VERSION_FULL As String = "0.0.0.0"

	''' <summary>
	''' As a Const, this text is compiled into every assembly that references it, not read from this
	''' class at run time.
	''' </summary>
	Public Const DATABASE_VERSION = "6.400.3"

	Private Const CRYPT_PASSWORD As String = "<password>"
	Private Const ADMIN_NAME As String = "Admin"
	''' <summary>
	''' Lower-case login name that RestoreSettingsFromReg and SetFirstRunSettings use as ALastLogin
	''' when nothing has been stored.
	''' </summary>
	Public Const PREDEFINED_ADMIN = "admin"
	''' <summary>
	''' A Const may refer to COMPANY_NAME declared below it because constants are resolved at
	''' compile time, not in declaration order.
	''' </summary>
	Public Const COPYRIGHT As String = "© 2004-2026 " & COMPANY_NAME
	Public Const COMPANY_NAME = "ООО «ПАУ»"
	''' <summary>
	''' Registry-safe form of the company name. It is the first path segment under SOFTWARE both in
	''' ApplicationRegistryKey and in the key read by SetABEDO.
	''' </summary>
	Public Const COMPANY_NAME_REGISTRY = "ООО_ПАУ"
	Public Const APP_XSLT_ROOT As String = "xslt"

	''' <summary>
	''' VB does not allow a Guid as a Const, so these fixed identifiers are Shared fields created
	''' once per process. Compare them by value with the = operator.
	''' </summary>
	Public Shared FINANALIZ_CODE_2 As New Guid("{000000A3-0000-0000-0000-000000000000}")
	Public Shared FICTBANKRUPT As New Guid("{000000BC-0000-0000-0000-000000000000}")
	Public Shared VUPLAN As New Guid("{000000BE-0000-0000-0000-000000000000}")

	Public Shared REGISTRY_CODE_OLD As New Guid("{00000025-0000-0000-0000-000000000000}")
	Public Shared REGISTRY_CODE_NEW As New Guid("{000000A6-0000-0000-0000-000000000000}")
	Public Shared REGISTRY_CODE_EXTRACT As New Guid("{0000019A-0000-0000-0000-000000000000}")
	Public Shared PROGRESS_BAR_CNT As New Guid("{0000000A-0000-0000-0000-000000000000}")
	Public Shared OUT_OF_REGISTRY_CODE As New Guid("{000001C0-0000-0000-0000-000000000000}")
	Public Shared OUT_OF_REGISTRY_CODE_EXTRACT As New Guid("{000001C2-0000-0000-0000-000000000000}")
	''' <summary>
	''' Код нового поля "Текст отчета конкурсного управляющего о проделанной работе (с учетом отраслевой
	''' специфики)"
	''' </summary>
	Public Shared PRIOR_LIQUIDATION_QUOTA_REGISTRY As New Guid("{000001E1-0000-0000-0000-000000000000}")
	''' <summary>
	''' Код нового поля "Текст отчета конкурсного управляющего о проделанной работе (с учетом отраслевой
	''' специфики)" для выписок
	''' </summary>
	Public Shared PRIOR_LIQUIDATION_QUOTA_REGISTRY_EXTRACT As New Guid("{000001E3-0000-0000-0000-000000000000}")

	''' <summary>
	''' Decimal pairs keyed by year. The D suffix makes each literal an exact Decimal, so sums and
	''' comparisons with Decimal amounts involve no binary rounding.
	''' </summary>
	Public Const EfirOutcomeForPhysic2019 As Decimal = 430.17D
	Public Const EfirOutcome2019 As Decimal = 860.35D
	Public Const EfirOutcomeForPhysic2021 As Decimal = 451.25D
	Public Const EfirOutcome2021 As Decimal = 902.51D
	Public Const EfirOutcomeForPhysic2024 As Decimal = 484.74D
	Public Const EfirOutcome2024 As Decimal = 969.48D
	Public Const EfirOutcomeForPhysic2025 As Decimal = 530.88D
	Public Const EfirOutcome2025 As Decimal = 1061.76D

	''' <summary>
	''' The three notice texts are ReadOnly instance fields rather than constants, so each Settings
	''' object, clones included, carries its own reference to the same string.
	''' </summary>
	Public ReadOnly ProcedureWarningOnlyMessage As String = "Управляющий по этому делу (исходя из объявлений ЕФРСБ) отсутствует в вашей лицензии на использование ПАУ. Часть функционала может быть ограничена в рамках этой процедуры."

	Public ReadOnly ProcedureChangeReadOnlyMessage As String = "Управляющий по этому делу (исходя из объявлений ЕФРСБ) отсутствует в вашей лицензии на использование ПАУ. Часть функций будут вам не доступны в рамках этой процедуры."

	Public ReadOnly ProcedureReadOnlyMessage As String = "В режиме ограниченной функциональности это действие не может быть выполнено. Если вы являетесь утверждённым управляющим по этому делу и вписаны в лицензию на использование ПАУ, отправьте определение о назначении арбитражного управляющего на электронную почту технической поддержки support@vendor.example."

	''' <summary>
	''' Путь к pg_dump/psql
	''' </summary>
	Public ReadOnly PgUtilsDir As String = System.IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "pg_utils")

	''' <summary>
	''' Название файла дампа базы
	''' </summary>
	Public ReadOnly PgBackupDumpName As String = "ama_pg_database.backup"
	''' <summary>
	''' Путь к папке с логами pg_dump/psql
	''' </summary>
	Public ReadOnly PgUtilsLogFolder As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), "EvvoTo\AMA\pg_utils_logs\")

	''' <summary>
	''' Folder names combined under the storage roots: AFMIndex joins ROOT_INDEX_NAME and
	''' DIR_INDEX_FM_NAME, and AImportSettingsPath uses ROOT_IMPORT_SETTINGS.
	''' </summary>
	Public Const ROOT_FOLDER_NAME As String = "Документы"
	Public Const ROOT_INDEX_NAME As String = "Индексы"
	Public Const ROOT_IMPORT_SETTINGS As String = "Настройки импорта"
	Public Const DIR_INDEX_FM_NAME As String = "ФХ"

	Public Const APP_EXT_ROOT As String = "external"
	Public Const APP_DOCBASE_ROOT As String = "docbase"
	Public Const APP_FM_ROOT As String = ""
	Public Const APP_LOG_FILE_NAME As String = "ama.log"
	Public Const APP_TMP_HEADER As String = "tmp_header.xslt"
	Public Const APP_TMP_PATH As String = "./"
	''' <summary>
	''' Folder name under AConnectedFMRoot. UserTemplateFolder builds this path, and
	''' RestoreMachineSettings hands the same path to the report library as its custom template
	''' directory.
	''' </summary>
	Public Const APP_USERTEMPLATE_ROOT = "Шаблоны документов"
	Public Const APP_EMPTYUSERTEMPLATE_FILE As String = "template.doc"
	''' <summary>
	''' A relative path with a backslash separator, so it names a file only once it is combined with
	''' a root folder.
	''' </summary>
	Public Const APP_AGENDA_BUILDING As String = "agenda\Agenda Building.xslt"

	Public Const WORD_DOCUMENT As String = "Word.Document"
	Public Const EXCEL_SHEET As String = "Excel.Sheet"

	Public Const PATH_SEPARATOR As String = "\"

	Public Const MAX_PAGE_DIM As Double = 15
	Public Const CODE_PAGE As Integer = 1251

	''' <summary>
	''' Override backing fields. Nothing or an empty string makes the matching property fall back:
	''' ADBPath and AReplicaDBPath to ADefaultDBPath, AFMRoot to ADefaultFMRoot, AXsltTemplateRoot
	''' to the xslt folder (Nothing only) and the PG properties to My.Settings.
	''' </summary>
	Protected m_DataBasePath As String = Nothing
	Protected m_ReplicaDBPath As String = Nothing
	Protected m_XsltTemplateRoot As String = Nothing
	Protected m_FMRoot As String = Nothing
	Protected m_sAppRegistryKey As String
	Protected m_okFirstRun As Boolean
	Protected m_PgDbServer As String = Nothing
	Protected m_PgDbPort As String = Nothing
	Protected m_PgDbName As String = Nothing
	Protected m_PgUser As String = Nothing
	Protected m_PgPassword As String = Nothing
	''' <summary>
	''' Nullable so that an explicit False override can be told apart from no override. PGSSL falls
	''' back to My.Settings.SSL only while this has no value.
	''' </summary>
	Protected m_PgSsl As Boolean? = Nothing
	Protected m_DbType As String = Nothing

	''' <summary>
	''' Defaults shared by two methods: RestoreSettingsFromReg uses them when a registry value is
	''' missing, and SetFirstRunSettings assigns them outright.
	''' </summary>
	Private Const DEFAULT_PAGE_TOP As Double = 1.5
	Private Const DEFAULT_PAGE_LEFT As Double = 2
	Private Const DEFAULT_PAGE_BOTTOM As Double = 1.5
	Private Const DEFAULT_PAGE_RIGHT As Double = 1.5
	Private Const DEFAULT_PAGE_HEADER As Double = 0
	Private Const DEFAULT_PAGE_FOOTER As Double = 0
	Private Const DEFAULT_FONT_SIZE As Integer = 10
	Private Const DEFAULT_FONT_FAMILY As String = "Times New Roman"
	Private Const DEFAULT_PARAGRAPH_MARGIN As Integer = 6

	''' <summary>
	''' Stays Main unless ParseCommandArgs finds /LicenceManager or /DbAdmin among the process
	''' arguments.
	''' </summary>
	Public AStartUpMode As StartUpMode = StartUpMode.Main
	Public ASection As String
	Public AWindowWidth As Integer
	Public AWindowHeight As Integer
	Public AWindowLeft As Integer
	Public AWindowTop As Integer
	Public AWindowMaximized As Boolean
	Public ANewConfig As Boolean
	''' <summary>
	''' RestoreMachineSettings overwrites this from the HKLM LastUpdate value when that key exists.
	''' SaveMachineSettings writes it there only while LastUpdate is still empty.
	''' </summary>
	Public ALastUpdate As DateTime = DateTime.Now
	Public ANewPostAddressForm As Boolean
	Public AAskBeforeExit As Boolean
	Public AShowPanel As Boolean
	Public ARightPanel As Boolean
	Public APageTop As Double
	Public APageLeft As Double
	Public APageBottom As Double
	Public APageRight As Double
	Public APageHeader As Double
	Public APageFooter As Double
	Public AFontSize As Integer
	Public AFontFamily As String
	Public ALastDeptor As Guid
	Public ALastProcedure As Guid
	Public ALastLogin As String
	''' <summary>
	''' Written to and read from the HKCU key as given, with no transformation in this class, unlike
	''' the proxy and Dordador passwords.
	''' </summary>
	Public APasswdHash As String
	Public AIsAutoLogin As Boolean
	Public ALastManager As Guid
	Public AAWTop As Integer = 0
	Public AAWLeft As Integer = 0
	Public AAWWidth As Integer = 0
	Public AAWHeight As Integer = 0
	''' <summary>
	''' Persisted under its own key, AParagraphMargin, separate from the page margin keys PageTop to
	''' PageFooter.
	''' </summary>
	Public AParagraphMargin As Integer = DEFAULT_PARAGRAPH_MARGIN
	Public ASomeContactInPackage As Boolean = True
	Public AAdvGraphicView As Boolean = True
	Public APrintSecretary As Boolean = True
	Public AGroupAccountCategory As Boolean = True
	Public AGroupAward As Boolean = True
	Public AGroupCreditorCurClaim As Boolean = True
	Public AGroupObjectsKM As Boolean = True
	Public ARegistryOff As Boolean = True
	Public AVAT As Boolean = True
	Public TakeSoldPrice As Boolean = True
	Public AdvancedVU As Boolean = True

	''' <summary>
	''' Report section switches, grouped by the letters after ManReport. SaveSettings writes each
	''' one and RestoreSettingsFromReg reads it under a registry name equal to the field name. The
	''' default used there for a missing value matches each initializer here.
	''' </summary>
	Public ManReportNShowExpenseSection As Boolean = True
	Public ManReportNShowCurrentClaimsSection As Boolean = True
	Public ManReportNShowActionReportSection As Boolean = True
	Public ManReportNShowCompleteMeetingsSection As Boolean = True
	Public ManReportNShowOtherDataSection As Boolean = True
	Public ManReportNShowSubsidiarySection As Boolean = True
	Public ManReportNShowMailsSection As Boolean = True

	Public ManReportKPShowCurrentClaimsSection As Boolean = True
	Public ManReportKPShowActionReportSection As Boolean = True
	Public ManReportKPShowCompleteMeetingsSection As Boolean = True
	Public ManReportKPShowOtherDataSection As Boolean = True
	Public ManReportKPShowMailsSection As Boolean = True
	Public ManReportKPShowExceptionsFromKMSection As Boolean = True

	Public ManReportODShowActionReportSection As Boolean = True
	Public ManReportODShowCompleteMeetingsSection As Boolean = True
	Public ManReportODShowCurrentClaimsSection As Boolean = True
	Public ManReportODShowOtherDataSection As Boolean = True
	Public ManReportODShowMailsSection As Boolean = True
	Public ManReportODShowExceptionsFromKMSection As Boolean = True

	Public ManReportRIShowProcedureDuration As Boolean = False
	Public ManReportRIShowMaritalStatusDebtor As Boolean = False
	Public ManReportRIShowDebtorBankCards As Boolean = False
	Public ManReportRIShowReceiptsToMainAccount As Boolean = False
	Public ManReportRIShowCashReceipts As Boolean = False
	Public ManReportRIShowLivingWageSection As Boolean = True
	Public ManReportRIShowCostsOfProcedure As Boolean = False
	Public ManReportRIShowActionReportSection As Boolean = True
	Public ManReportRIShowCompleteMeetingsSection As Boolean = True
	Public ManReportRIShowMailsSection As Boolean = True
	Public ManReportRIShowOtherDataSection As Boolean = True

	Public ManReportUDShowProcedureDuration As Boolean = False
	Public ManReportUDShowMaritalStatusDebtor As Boolean = False
	Public ManReportUDShowDebtorBankCards As Boolean = False
	Public ManReportUDShowReceiptsToMainAccount As Boolean = False
	Public ManReportUDShowCashReceipts As Boolean = False
	Public ManReportUDShowLivingWageSection As Boolean = True
	Public ManReportUDShowCostsOfProcedure As Boolean = False
	Public ManReportUDShowActionReportSection As Boolean = True
	Public ManReportUDShowCompleteMeetingsSection As Boolean = True
	Public ManReportUDShowMailsSection As Boolean = True
	Public ManReportUDShowOtherDataSection As Boolean = True

	Public ManReportRDShowMaritalStatusDebtor As Boolean = False
	Public ManReportRDShowExpenseSection As Boolean = True
	Public ManReportRDShowActionReportSection As Boolean = True
	Public ManReportRDShowCompleteMeetingsSection As Boolean = True
	Public ManReportRDShowMailsSection As Boolean = True
	Public ManReportRDShowOtherDataSection As Boolean = True

	''' <summary>
	''' Initial values only. RestoreSettingsFromReg and SetFirstRunSettings both replace the three
	''' ordering flags, turning ordering by account on and the other two off.
	''' </summary>
	Public AOrderByDateAccountTrans As Boolean = True
	Public AOrderByAccountTrans As Boolean = False
	Public AOrderByCategoryAccountTrans As Boolean = False
	Public AIsUnitThousand As Boolean = True
	Public AIsUnitThousandPhysical As Boolean = False
	''' <summary>
	''' Persisted as its integer value; see EnvelopeFromEnum for the mapping that SaveSettings and
	''' RestoreSettingsFromReg rely on.
	''' </summary>
	Public EnvelopeFrom As EnvelopeFromEnum = EnvelopeFromEnum.Manager
	Public ALeftPanelWidth As Integer = 0
	Public ALeftTplPnlWidth As Integer = 0
	Public AShowTplPnl As Boolean = True
	Public ATplWindowWidth As Integer
	Public ATplWindowHeight As Integer
	''' <summary>
	''' -1 is the value both restore paths use for a template window position that was never stored.
	''' </summary>
	Public ATplWindowLeft As Integer = -1
	Public ATplWindowTop As Integer = -1
	Public LastManagerRegister As Guid
	''' <summary>
	''' Evaluated from g_IsProPlus when the instance is created, so its default follows whatever
	''' that flag holds at the first access to Instance. RestoreSettingsFromReg and
	''' SetFirstRunSettings evaluate the flag again.
	''' </summary>
	Public AShowCreditorPercentsInBulletins As Boolean = Not g_IsProPlus
	Public ABudgetWindowWidth As Integer
	Public ABudgetWindowHeight As Integer
	Public AdvancedQueue1 As Boolean = True
	Public AdvancedQueue2 As Boolean = True
	Public AdvancedQueue3 As Boolean = True
	Public AdvancedQueue4 As Boolean = True
	Public ADocTplWindowWidth As Integer
	Public ADocTplWindowHeight As Integer
	Public ALastTplProcedure As Guid
	Public ATplSection As String
	Public AActionTplWindowWidth As Integer
	Public AActionTplWindowHeight As Integer
	Public AIsExpandMassa As Boolean = False
	Public AUseMorpher As Boolean = True
	''' <summary>
	''' Read back by RestoreSettingsFromReg, where it then drives two version checks: the
	''' ABackgroundDownloadUpdate override and UpdateSettings.
	''' </summary>
	Public LastAMAVersion As String = String.Empty
	Public AIntegrationPEP As Boolean = False
	Public ASaveLog As Boolean = True
	Public ARegistryShowArch As Boolean = False
	Public ARegistryBShowArch As Boolean = False
	Public AManagerProcedureShowClosed As Boolean = False
	Public ACheckMessageAction As Boolean = True
	''' <summary>
	''' Stored under the registry name AMessageActionDays, not under the field name.
	''' </summary>
	Public AMessageDays As Integer = 5
	Public ACheckMsgPerDay As Boolean = True
	Public AShowReportPreviewWarning As Boolean = True
	Public AShowReportPreviewWarning32800 As Boolean = True
	Public ACheckAmaNews As Boolean = True
	Public ACheckAmaQueryPerfomed As Boolean = True
	''' <summary>
	''' Counter kept in HKCU under its own field name. Nothing in this class changes it apart from
	''' save and restore.
	''' </summary>
	Public AAMANewsLastNumber As Integer = 0
	Public ASearchProceduresFromStrBegin As Boolean
	Public AShowProcedureContinueHistory As Boolean
	Public DashesInTablesReportAuIfEmpty As Boolean = True
	''' <summary>
	''' Stored as one JSON string through Newtonsoft.Json. A value that fails to deserialize leaves
	''' the current instance in place.
	''' </summary>
	Public ReportPreviewFont As FontModel = New FontModel()
	Public ATypicalManagerReportFormRD As Boolean = False
	Public ATypicalManagerReportFormRI As Boolean = False
	Public ARegisterFromDatamart As Boolean = True
	Public ARegisterFromEfir As Boolean = True
	Public AUseOtherProgramForDoc As Boolean = False
	Public SaveDocumentInDocumentArchive As Boolean = False
	Public DoNotShowMessageAboutCountryInRegistry As Boolean = False
	Public DoNotShowMessageAboutCountryInRegistryBuilding As Boolean = False
	Public DoNotShowCreditorsNotificationListWillNotSaved As Boolean = False
	Public DoNotShowNotFoundRosreestrForNewMeeting As Boolean = False
	Public DoNotShowOwnerInfoWillClear As Boolean = False
	Public DoNotShowEfrsbMessageSettingsInfo As Boolean = False
	Public ShowWarning410RegistryCurrent As Boolean = True
	Public ShowWarning410ManagerReportAboutClaimHistories As Boolean = True
	Public ShowInfoAboutOpenOutcomeFromCreditorClaimProps As Boolean = True
	Public ShowInfoAboutPassportInfoInGIBDD As Boolean = True
	''' <summary>
	''' SaveSettings does not write this value, so every start begins with this initializer.
	''' </summary>
	Public DefaultCountryForContact As String = "Россия"
	Public AOtherProgramPath As String = String.Empty

	''' <summary>
	''' Values are saved with CInt and converted back on restore, so the registry holds these
	''' numbers, not the member names. Renumbering a member changes how existing saved settings are
	''' read.
	''' </summary>
	Public Enum EnvelopeFromEnum
		Manager = 0
		Deptor = 1
		ManagerDeptor = 2
		DeptorManager = 3
		ManagerDeptor2 = 4
		ManagerDeptor2Short = 5
		ManagerSRO = 6
	End Enum

	''' <summary>
	''' Captured in the constructor from the culture of the thread that first touches Instance. If
	''' InitAndSetDefaultCulture has already run on that thread, this is the customised ru-RU
	''' culture.
	''' </summary>
	Public WinCulture As Globalization.CultureInfo

	''' <summary>
	''' Private defaults copied into the public fields at construction. ALinkArbitr falls back to
	''' m_linkArbitr when it is restored from the registry or reset on first run.
	''' </summary>
	Private m_linkEfirManagersList As String = "http://old.bankrot.fedresurs.ru/ArbitrManagersList.aspx"
	Public ALinkEfirManagersList As String = m_linkEfirManagersList
	Public AUseGoogleAnalitycs As Boolean = True
	''' <summary>
	''' Backing field of ALinkAnalytics. SetDataMartApiLink overwrites it from the ProbiliUrl key,
	''' or a built-in default, after the registry has been read.
	''' </summary>
	Private m_linkProbili As String = String.Empty
	Private m_linkArbitr As String = "https://kad.arbitr.ru/"
	Public ALinkArbitr As String = m_linkArbitr
	Public ALastUserEmail As String = String.Empty
	''' <summary>
	''' ReadOnly default copied into ALinkToDiagnostic; this class persists neither of them.
	''' </summary>
	Private ReadOnly m_linkToDiagnostic As String = "https://rrex.vendor.example/ama-api.php?action=upload.diagnostic"
	Public ALinkToDiagnostic As String = m_linkToDiagnostic
	''' <summary>
	''' The proxy fields are saved to HKCU and seeded from the Windows Internet Settings by
	''' SetDefaultSettings_2_3_11. The shared VerifyingAccessLink overload passes them to
	''' Connection.Instance.
	''' </summary>
	Public AUseProxy As Boolean
	Public AProxyServer As String
	Public AProxyPort As Integer
	Public AProxyLogin As String
	Public AProxyPassword As String
	Public AUseIE As Boolean
	Public ASearchInLookupOnAnalytics As Boolean = True
	''' <summary>
	''' The Dordador values live in HKCU. Only the password passes through Util helpers on the way
	''' in and out; the login and contract are stored as given.
	''' </summary>
	Public ADordadorLogin As String = String.Empty
	Public ADordadorPassword As String = String.Empty
	Public ADordadorContract As String = String.Empty
	Public AGenerateDocsInHtml As Boolean = False
	Public AShowManagerTaskPanel As Boolean
	Public AMailRegistryTypePayment As String = String.Empty
	Public AMailRegistryTypeEnvelope As String = String.Empty
	Public AMailRegistryShippingPoint As String = String.Empty
	Public AManagerTaskOpened As Boolean = False
	Public IsFirstOpenManagerTasks As Boolean = True
	Public AManagerTaskPanelWidth As Integer = 280
	Public AManagerTaskPropsIndex As Integer = -1
	Public GR_NDS As Integer = 11
	Public GR_BANKROLL As Integer = 12
	Public GR_ALL As Integer = 1
	Public AShowDBAlert As Boolean = False
	''' <summary>
	''' Per-user folder under roaming ApplicationData, with a trailing backslash, fixed at
	''' construction.
	''' </summary>
	Public GoogleCalendarAccessTokensFolder As String = System.IO.Path.Combine(System.Environment.GetFolderPath(System.Environment.SpecialFolder.ApplicationData), "EvvoTo\AMA\GoogleAccessTokens\")
	Public SupportEmail As String = "support@vendor.example"
	Public ReadOnly SupportPhoneNumbers As String() = {"+7 (000) 555 01 01", "+7 (000) 555 01 02"}
	Public Const SalesPhoneNumber As String = "+7 (000) 555-01-02"
	Public InfoEmail As String = "info@vendor.example"
	Public SKBEmail As String = "info@partner.example"
	Public GoogleCalendarLink As String = "https://www.googleapis.com/calendar/v3"
	Public GoogleAuthLink As String = "https://accounts.google.com/o/oauth2"
	Public DordadorLink As String = "https://vendor.example/"
	Public DordadorProfileLink As String = "https://vendor.example/register/ama/supkeys/"
	''' <summary>
	''' The declarations leave these Nothing. SetDataMartApiLink assigns them from app.config or a
	''' built-in address, with trailing slashes trimmed.
	''' </summary>
	Public DataMartLink As String
	Public RRasLink As String
	Public RvpsLink As String
	Public RbnkLink As String
	Public AmapLink As String
	''' <summary>
	''' Initialised here, and replaced in SetDataMartApiLink only when the matching app.config key
	''' has a value.
	''' </summary>
	Public RaltLink As String = "https://ralt.vendor.example/"
	Public RamsLink As String = "https://rams.vendor.example/"
	Public RetpLink As String = "https://retp.vendor.example/ui.php"
	Public RetpManUiLink As String = "https://retp.vendor.example/man-ui.php"
	Public ReskLink As String = "https://resk.vendor.example/man-debtor-ui.php"
	Public RpssLink As String = "https://rpss.vendor.example/api/ama/"
	Public ABEDO As Boolean = False
	''' <summary>
	''' Persisted value by value under two key prefixes, DebtorSpousePacketRequestSettings. and
	''' BankPacketRequestSettings., although all the values belong to this one object.
	''' </summary>
	Public UnionPacketRequestSettings As PacketRequestSettings = New PacketRequestSettings()
	Public UseOldPacketRequest As Boolean = False
	Public FedresursLink As String
	Public RussianPostLink As String = "https://www.pochta.ru/"
	Public RussianPostSendingLink As String = "https://otpravka.pochta.ru/"
	Public RussianPostAPILink As String = "https://otpravka-api.pochta.ru"
	Public RSKSKommersPubLink As String = "https://rsks.vendor.example/ui.php"
	Public IsUseCaseBookForProcedureSearch As Boolean
	Public IsUseFakeDataForDemonstrate As Boolean
	Public ShowPrepareDataForPreviewButton As Boolean
	Public SkipDeleteTempProcedureDataOnRegistration As Boolean
	Public OldDocumentGenerationWithDocumentArchive As Boolean
	Public ShowBackgroundTasksConsole As Boolean
	Public EnableRecordCountCheckInExportExcel As Boolean
	Public ShowButtonForOldPreviewReportAU As Boolean
	Public ShowOldAuctionSection As Boolean
	Public WriteOptimizationLog As Boolean
	''' <summary>
	''' Saved and restored like the other flags. RestoreSettingsFromReg, however, forces it to True
	''' when LastAMAVersion is empty or older than 3.15.
	''' </summary>
	Public ABackgroundDownloadUpdate As Boolean = True
	''' <summary>
	''' Set by RestoreMachineSettings to AMA followed by PRODUCT_VERSION, for example AMA 1.2.3.
	''' </summary>
	Public PGDBApplicationName As String
	Public AConsiderTransferAccountTransactionsInTotalSum As Boolean = True
	Public AShowInitialSaldo As Boolean = False
	Public ShowWarningAboutTransferSumsInManagerFinReport As Boolean = True
	Public ShowWarningAboutInitialSaldo As Boolean = True
	''' <summary>
	''' Defaults to one month from today at midnight. SaveEfrsbMaintenanceNextRunData replaces it
	''' from the registry, and SetFirstRunSettings uses fourteen days instead.
	''' </summary>
	Public NextMaintenanceRunDate As DateTime = DateTime.Now.AddMonths(1).Date
	Public IgnoreMaintenanceCheck As Boolean = False
	Public ShowWarningAboutSubstitutionOfDataInTheApplication As Boolean = True
	Public ShowWarningAboutCheckingDataReport As Boolean = True
	Public ShowWarningAboutUnconfirmedTransactionsInManagerFinReport As Boolean = True
	Public ShowWarningFromManagerIO As Boolean = True
	''' <summary>
	''' These three come only from app.config, in SetDataMartApiLink, and are never written to the
	''' registry.
	''' </summary>
	Public MassReportDataSnapshotIntervalInMinutes As Integer
	Public ManagerReportDateTime As DateTime = DateTime.MinValue
	Public MassReportSaveTemplates As Boolean
	Public AMonitoringProceduresTabsView As String = String.Empty

	''' <summary>
	''' Fallback that ReadUpdateMessagesTime uses when the UpdateMessages key is missing, cannot be
	''' parsed or is not positive.
	''' </summary>
	Private Const DEFAULT_UPDATE_MESSAGES_TIME As Integer = 3600
	Private intMessagesUpdateTime As Integer

	''' <summary>
	''' Typed wrapper, so callers get a Settings copy without casting. The copy is shallow, as
	''' explained at Clone.
	''' </summary>
	Public Function CloneSettings() As Settings
		Return DirectCast(Clone(), Settings)
	End Function

    Public Function Clone() As Object Implements ICloneable.Clone
        ' MemberwiseClone copies field values only. Reference fields such as
        ' UnionPacketRequestSettings, ReportPreviewFont and SupportPhoneNumbers point to the same
        ' objects in both copies, so changing a property of one of them through the clone also
        ' changes it for the original. Strings and value-type fields are independent.
        Return MemberwiseClone()
    End Function

    ''' <summary>
    ''' Reports m_deleteTempFolder, which stays True unless the DeleteTempFolder key parses as
    ''' false; the parsing is in SetDataMartApiLink.
    ''' </summary>
    Public ReadOnly Property ShouldDeleteTempFolder As Boolean
		Get
			Return m_deleteTempFolder
		End Get
	End Property
	Private m_deleteTempFolder As Boolean = True


	#Region "Путь до аналитики"

	''' <summary>
	''' Appends /efrsb to the analytics base after trimming every trailing slash, so a base ending
	''' in one slash or in two yields the same result with a single separator.
	''' </summary>
	Public ReadOnly Property BaseEfrsbUrl As String
		Get
			Dim analyticsUrl As String = ALinkAnalytics

			If Not String.IsNullOrEmpty(analyticsUrl) Then
				analyticsUrl = analyticsUrl.TrimEnd("/"c)
			End If

			Return String.Format("{0}/efrsb", analyticsUrl)
		End Get
	End Property

	''' <summary>
	''' Получает результирующий адрес сервера лицензий
	''' </summary>
	Public ReadOnly Property ServerLicenseUrl As String
		Get
			' Candidates probed in order when no server is configured. The first entry also serves
			' as the answer when none of them responds.
			Dim ServerLicenseUrlMas = {
				"https://dlicense.vendor.example/ama/",
				"https://dlicense2.vendor.example/ama/"
			}

			' The app.config key ServerLicenseUrl, when given, names the server and nothing is probed.
			If _ServerLicenseUrl = String.Empty Then _ServerLicenseUrl = If(Configuration.ConfigurationManager.AppSettings.Item("ServerLicenseUrl"), String.Empty)
			' The VB string = operator treats Nothing and the empty string as equal, so this
			' branch runs whether the key is absent or blank. Each candidate is probed through the
			' explicit-URL overload of VerifyingAccessLink, which never reads this property and so
			' cannot recurse back into it.
			If _ServerLicenseUrl = String.Empty Then
				For Each item As String In ServerLicenseUrlMas
					If VerifyingAccessLink(item & "?action=verifyingAccessLink") Then
						_ServerLicenseUrl = item
						Exit For
					End If
				Next
				' No candidate answered, so the first one is cached anyway. Later reads return it
				' at once without probing again.
				If _ServerLicenseUrl = String.Empty Then
					_ServerLicenseUrl = ServerLicenseUrlMas(0)
				End If
			End If
			Return _ServerLicenseUrl
		End Get
	End Property

	Public ReadOnly Property LinkToVotingPremiumAU As String
		Get
			Return "https://vendor.example/voting_premium_au.php"
		End Get
	End Property

	''' <summary>
	''' Shared cache of the resolved license server. Once it is non-empty, it holds for every
	''' Settings object, clones included, for the rest of the process, so the probing runs at most
	''' once.
	''' </summary>
	Private Shared _ServerLicenseUrl As String = String.Empty

	#End Region

	''' <summary>
	''' Passed unchanged to Connection.Instance.IsAvailable as the timeout of each connection check
	''' in VerifyingAccessLink.
	''' </summary>
	Public ReadOnly Property TimeoutConnection As Integer
		Get
			Return 10000
		End Get
	End Property

	Public ReadOnly Property TimeoutConnectionForLicense As Integer
		Get
			Return 30000
		End Get
	End Property

	Public ReadOnly Property DefaultUserPassword As String
		Get
			Return "123"
		End Get
	End Property

	''' <summary>
	''' An empty or Nothing value set here is replaced by the built-in address on the next read, so
	''' the getter never returns an empty string. RestoreSettingsFromReg and SetFirstRunSettings
	''' assign through this setter.
	''' </summary>
	Public Property ALinkAnalytics As String
		Get
			If String.IsNullOrEmpty(m_linkProbili) Then
				m_linkProbili = "https://analytics.vendor.example"
			End If
			Return m_linkProbili
		End Get
		Set(value As String)
			m_linkProbili = value
		End Set
	End Property
	''' <summary>
	''' The getter returns the in-memory override when it is set, otherwise My.Settings.DBTYPE. The
	''' setter keeps only PG or MA; any other value, Nothing included, clears the override so that
	''' reads fall back to the stored type. IsLocalDB reads My.Settings.DBTYPE directly and ignores
	''' this override.
	''' </summary>
	Public Property DBConnectionType As String
        Get
            If Not String.IsNullOrEmpty(m_DbType) Then
                Return m_DbType
				Else
                Return My.Settings.DBTYPE

			End If
		End Get
		Set(value As String)
			If value = "PG" OrElse value = "MA" Then
				m_DbType = value
			Else
                m_DbType = Nothing
			End If
		End Set
    End Property
    ''' <summary>
    ''' This property and the four below follow one pattern: a non-empty in-memory override wins,
    ''' otherwise the My.Settings value is returned, so setting an empty string acts as clearing the
    ''' override. None of them writes My.Settings; the SetDB methods do that.
    ''' </summary>
    Public Property PGDBName As String
		Get
            If Not String.IsNullOrEmpty(m_PgDbName) Then
                Return m_PgDbName
            Else
                Return My.Settings.DBNAME
            End If
		End Get
		Set(value As String)
			m_PgDbName = value
		End Set
	End Property
    Public Property PGDBServer As String
		Get
            If Not String.IsNullOrEmpty(m_PgDbServer) Then
                Return m_PgDbServer
            Else
                Return My.Settings.DBSERVER
            End If
		End Get
		Set(value As String)
            m_PgDbServer = value
		End Set
	End Property
    Public Property PGDBPort As String
		Get
            If Not String.IsNullOrEmpty(m_PgDbPort) Then
                Return m_PgDbPort
            Else
                Return My.Settings.DBPORT
            End If
		End Get
		Set(value As String)
			m_PgDbPort = value
		End Set
	End Property
    Public Property PGDBUser As String
		Get
            If Not String.IsNullOrEmpty(m_PgUser) Then
                Return m_PgUser
            Else
                Return My.Settings.DBUSER
            End If
		End Get
		Set(value As String)
			m_PgUser = value
		End Set
	End Property
    Public Property PGDBPassword As String
		Get
            If Not String.IsNullOrEmpty(m_PgPassword) Then
                Return m_PgPassword
            Else
                Return My.Settings.DBPASSWORD
            End If
        End Get
		Set(value As String)
            m_PgPassword = value
		End Set
	End Property
    ''' <summary>
    ''' Once assigned, even False, the override stays for the object's lifetime, because the setter
    ''' takes a plain Boolean and cannot restore the empty state.
    ''' </summary>
    Public Property PGSSL As Boolean
        Get
            If m_PgSsl.HasValue Then
                Return m_PgSsl.Value
		Else
                Return My.Settings.SSL
            End If
        End Get
		Set(value As Boolean)
            m_PgSsl = value
		End Set
	End Property
	''' <summary> Ссылка сервера с апишками Datamart </summary>
	Public ReadOnly Property DatamartAPILink As String
		Get
			Return String.Format("{0}/api.php", DataMartLink)
		End Get
	End Property
	''' <summary> Частота обновления сообщений в монитроинге и пропущенные сообщения </summary>
	Public ReadOnly Property MessagesUpdateTime As Integer
		Get
			' Fixed in the constructor by ReadUpdateMessagesTime, so this object does not pick up
			' later changes to app.config.
			Return intMessagesUpdateTime
		End Get
	End Property
	''' <summary> Путь к файлу блокировки обслуживания </summary>
	Public ReadOnly Property MaintenancePath As String
		Get
			' Built under AConnectedFMRoot, so with a local replica database the lock file sits in
			' the replica's folder rather than in AFMRoot.
			Return System.IO.Path.Combine(AConnectedFMRoot, "maintenance.lock")
		End Get
	End Property

	''' <summary>
	''' Private, so Instance is the only way to obtain an object. Order matters here. AppRegistryKey
	''' must be set before RestoreMachineSettings and RestoreSettings open registry keys with it.
	''' ParseCommandArgs runs after RestoreMachineSettings, so a /DB argument replaces the stored
	''' DBPATH. SetDataMartApiLink runs after RestoreSettings, so its ProbiliUrl or default value
	''' replaces any ALinkAnalytics read from the registry.
	''' </summary>
	Private Sub New()
		If WinCulture Is Nothing Then
			WinCulture = System.Threading.Thread.CurrentThread.CurrentCulture
		End If

	    ' The key name is a path under SOFTWARE ending in a backslash. It is used below both HKLM
	    ' and HKCU, so machine and user values live under identical relative paths.
	    AppRegistryKey = ApplicationRegistryKey
		' Fills ADBPath, AReplicaDBPath, AFMRoot and the version fields before anything else reads
		' them.
		RestoreMachineSettings()
		ParseCommandArgs(Environment.GetCommandLineArgs)
		' May reset many fields to first-run defaults, and empties the temp folder as a side
		' effect.
		RestoreSettings()

		Me.SetABEDO()
		Me.SetDataMartApiLink()
		' Read once here; MessagesUpdateTime returns this stored value.
		intMessagesUpdateTime = ReadUpdateMessagesTime()
		InitDatamartWebPath()
	End Sub

	''' <summary>
	''' Reads service addresses and switches from the appSettings section of app.config. An address
	''' with a built-in default is always set; any other address keeps its field initializer when
	''' its key is empty. Most Boolean switches are enabled only by the text true in any letter
	''' case, while IsUseFakeDataForDemonstrate and MassReportSaveTemplates go through
	''' Convert.ToBoolean.
	''' </summary>
	Private Sub SetDataMartApiLink()
		Dim strDataMartApi = Configuration.ConfigurationManager.AppSettings.Item("DataMartUrl")
		If Not String.IsNullOrEmpty(strDataMartApi) Then
			' TrimEnd removes every trailing slash, so a configured value ending in // is stored
			' with none, and callers append their own separators.
			DataMartLink = strDataMartApi.TrimEnd(Convert.ToChar("/"))
		Else
			DataMartLink = "https://datamart.vendor.example"
		End If
		Dim RRasApi = Configuration.ConfigurationManager.AppSettings.Item("RRasUrl")
		If Not String.IsNullOrEmpty(RRasApi) Then
			RRasLink = RRasApi.TrimEnd(Convert.ToChar("/"))
		Else
			RRasLink = "https://rras.vendor.example/api-ama.php"
		End If
		Dim RvpsApi = Configuration.ConfigurationManager.AppSettings.Item("RvpsUrl")
		If Not String.IsNullOrEmpty(RvpsApi) Then
			RvpsLink = RvpsApi.TrimEnd(Convert.ToChar("/"))
		Else
			RvpsLink = "https://rvps.vendor.example/ama-api.php"
		End If
		Dim RbnkApi = Configuration.ConfigurationManager.AppSettings.Item("RbnkLink")
		If Not String.IsNullOrEmpty(RbnkApi) Then
			RbnkLink = RbnkApi.TrimEnd(Convert.ToChar("/"))
		Else
			RbnkLink = "https://rbnk.vendor.example"
		End If
		Dim RamsApi = Configuration.ConfigurationManager.AppSettings.Item("RamsLink")
		If Not String.IsNullOrEmpty(RamsApi) Then
			RamsLink = RamsApi.TrimEnd(Convert.ToChar("/"))
		Else
			RamsLink = "https://rams.vendor.example/"
		End If

		' This value is taken as written, without trimming, unlike the man-ui address just below.
		Dim retp_ui As String = Configuration.ConfigurationManager.AppSettings.Item("amaext.mod.retp.ui.url")
		If Not String.IsNullOrEmpty(retp_ui) Then
			RetpLink = retp_ui
		End If

		Dim retp_man_ui As String = Configuration.ConfigurationManager.AppSettings.Item("amaext.mod.retp.man-ui.url")
		If Not String.IsNullOrEmpty(retp_man_ui) Then
			RetpManUiLink = retp_man_ui.TrimEnd("/"c)
		End If

		Dim resk_ui As String = Configuration.ConfigurationManager.AppSettings.Item("ReskLink")
		If Not String.IsNullOrEmpty(resk_ui) Then
			ReskLink = resk_ui
		End If


		Dim rpss_api As String = Configuration.ConfigurationManager.AppSettings.Item("amaext.mod.rpss.api.url")
		If Not String.IsNullOrEmpty(rpss_api) Then
			RpssLink = rpss_api
		End If

		Dim skbMailTo As String = Configuration.ConfigurationManager.AppSettings.Item("amaext.mod.rosa.SKBEmail")
		If Not String.IsNullOrEmpty(skbMailTo) Then
			SKBEmail = skbMailTo
		End If

		Dim AmapApi = Configuration.ConfigurationManager.AppSettings.Item("AmapLink")
		If Not String.IsNullOrEmpty(AmapApi) Then
			AmapLink = AmapApi.TrimEnd(Convert.ToChar("/"))
		Else
			AmapLink = "https://amap.vendor.example/api-ama.php"
		End If
		' An empty stored DBTYPE means no connection settings have been written yet. The reset
		' then writes every connection value to My.Settings, saving after each one, and re-runs
		' RestoreMachineSettings twice, through SetDBType and SetSSL.
		If My.Settings.DBTYPE = String.Empty Then
			SetDbTypeAndDefaultPostgresSettings()
		End If

		' Assigned unconditionally, so whatever RestoreSettings loaded into ALinkAnalytics from
		' the registry is replaced here.
		m_linkProbili = System.Configuration.ConfigurationManager.AppSettings.Item("ProbiliUrl")
		If String.IsNullOrEmpty(m_linkProbili) Then
			m_linkProbili = "https://analytics.vendor.example"
		End If

		FedresursLink = System.Configuration.ConfigurationManager.AppSettings.Item("FedresursUrl")
		If String.IsNullOrEmpty(FedresursLink) Then
			FedresursLink = "https://old.bankrot.fedresurs.ru"
		End If

        'App.config file
        Dim IsUseFakeData As String = Configuration.ConfigurationManager.AppSettings.Item("IsUseFakeDataForDemonstrate")
        If Not String.IsNullOrEmpty(IsUseFakeData) Then
            ' Convert.ToBoolean accepts True or False in any letter case. It throws
            ' FormatException for other text, such as 1 or yes, and this method has no handler for
            ' it.
            IsUseFakeDataForDemonstrate = Convert.ToBoolean(Configuration.ConfigurationManager.AppSettings.Item("IsUseFakeDataForDemonstrate"))
        Else
            IsUseFakeDataForDemonstrate = False
        End If

		'App.config file
		Dim m_WriteOptimizationLog As String = Configuration.ConfigurationManager.AppSettings.Item("WriteOptimizationLog")
		' Only the text true, in any case, enables the switch; 1, yes or a typo all leave it
		' False. The switches that follow use the same rule.
		If Not String.IsNullOrEmpty(m_WriteOptimizationLog) AndAlso m_WriteOptimizationLog.ToLower = "true" Then
			WriteOptimizationLog = True
		Else
			WriteOptimizationLog = False
		End If

		Dim m_ShowPrepareDataForPreviewButton As String = Configuration.ConfigurationManager.AppSettings.Item("ShowPrepareDataForPreviewButton")
		If Not String.IsNullOrEmpty(m_ShowPrepareDataForPreviewButton) AndAlso m_ShowPrepareDataForPreviewButton.ToLower = "true" Then
			ShowPrepareDataForPreviewButton = True
		Else
			ShowPrepareDataForPreviewButton = False
		End If

		Dim m_SkipDeleteTempProcedureDataOnRegistration As String = Configuration.ConfigurationManager.AppSettings.Item("SkipDeleteTempProcedureDataOnRegistration")
		If Not String.IsNullOrEmpty(m_SkipDeleteTempProcedureDataOnRegistration) AndAlso m_SkipDeleteTempProcedureDataOnRegistration.ToLower = "true" Then
			SkipDeleteTempProcedureDataOnRegistration = True
		Else
			SkipDeleteTempProcedureDataOnRegistration = False
		End If

		Dim m_OldDocumentGenerationWithDocumentArchiv As String = Configuration.ConfigurationManager.AppSettings.Item("OldDocumentGenerationWithDocumentArchive")
		If Not String.IsNullOrEmpty(m_OldDocumentGenerationWithDocumentArchiv) AndAlso m_OldDocumentGenerationWithDocumentArchiv.ToLower = "true" Then
			OldDocumentGenerationWithDocumentArchive = True
		Else
			OldDocumentGenerationWithDocumentArchive = False
		End If

		Dim m_ShowBackgroundTasksConsole As String = Configuration.ConfigurationManager.AppSettings.Item("ShowBackgroundTasksConsole")
		If Not String.IsNullOrEmpty(m_ShowBackgroundTasksConsole) AndAlso m_ShowBackgroundTasksConsole.ToLower = "true" Then
			ShowBackgroundTasksConsole = True
		Else
			ShowBackgroundTasksConsole = False
		End If

		Dim m_EnableRecordCountCheckInExportExcel As String = Configuration.ConfigurationManager.AppSettings.Item("EnableRecordCountCheckInExportExcel")
		If Not String.IsNullOrEmpty(m_EnableRecordCountCheckInExportExcel) AndAlso m_EnableRecordCountCheckInExportExcel.ToLower = "true" Then
			EnableRecordCountCheckInExportExcel = True
		Else
			EnableRecordCountCheckInExportExcel = False
		End If

		Dim m_ShowButtonForOldPreviewReportAU As String = Configuration.ConfigurationManager.AppSettings.Item("ShowButtonForOldPreviewReportAU")
		If Not String.IsNullOrEmpty(m_ShowButtonForOldPreviewReportAU) AndAlso m_ShowButtonForOldPreviewReportAU.ToLower = "true" Then
			ShowButtonForOldPreviewReportAU = True
		Else
			ShowButtonForOldPreviewReportAU = False
		End If

		Dim m_ShowOldAuctionSection As String = Configuration.ConfigurationManager.AppSettings.Item("ShowOldAuctionSection")
		If Not String.IsNullOrEmpty(m_ShowOldAuctionSection) AndAlso m_ShowOldAuctionSection.ToLower = "true" Then
			ShowOldAuctionSection = True
		Else
			ShowOldAuctionSection = False
		End If

		Dim RussianPostAPIUrl As String = Configuration.ConfigurationManager.AppSettings.Item("RussianPostAPIUrl")
		If Not String.IsNullOrEmpty(RussianPostAPIUrl) Then
			RussianPostAPILink = RussianPostAPIUrl
		End If

		Dim deleteTempFolder As String = Configuration.ConfigurationManager.AppSettings.Item("DeleteTempFolder")
		' Boolean.TryParse writes straight into m_deleteTempFolder and sets it to False when
		' parsing fails, so the failure branch restores True. Traces: an absent key keeps True,
		' false gives False, and no fails to parse and becomes True.
		If Not String.IsNullOrEmpty(deleteTempFolder) AndAlso Not Boolean.TryParse(deleteTempFolder.ToLower(), m_deleteTempFolder) Then
			m_deleteTempFolder = True
		End If

		Dim ss As String = Configuration.ConfigurationManager.AppSettings.Item("RSKSKommersPubLink")
		If Not String.IsNullOrEmpty(ss) Then
			RSKSKommersPubLink = ss.TrimEnd("/"c)
		End If

		Dim snapshotIntervalInMinutes As String = Configuration.ConfigurationManager.AppSettings.Item("MassReportDataSnapshotIntervalInMinutes")
		Dim mInterval As Integer
		' A non-numeric value becomes 0. A negative number parses and is kept as it is, so -5
		' stays -5.
		If Not String.IsNullOrEmpty(snapshotIntervalInMinutes) AndAlso Integer.TryParse(snapshotIntervalInMinutes, mInterval) Then
			MassReportDataSnapshotIntervalInMinutes = mInterval
		Else
			MassReportDataSnapshotIntervalInMinutes = 0
		End If

		' Date.TryParse uses the current thread culture, so the accepted format depends on whether
		' InitAndSetDefaultCulture has already run. A missing or unparsable value leaves
		' Date.MinValue.
		If String.IsNullOrEmpty(Configuration.ConfigurationManager.AppSettings.Item("ManagerReportDateTime")) OrElse Not Date.TryParse(Configuration.ConfigurationManager.AppSettings.Item("ManagerReportDateTime"), ManagerReportDateTime) Then

			ManagerReportDateTime = Date.MinValue
		End If

		If String.IsNullOrEmpty(Configuration.ConfigurationManager.AppSettings.Item("MassReportSaveTemplates")) Then
			MassReportSaveTemplates = False
		Else
			' Convert.ToBoolean again: any text other than true or false, in any letter case,
			' throws FormatException.
			MassReportSaveTemplates = Convert.ToBoolean(Configuration.ConfigurationManager.AppSettings.Item("MassReportSaveTemplates"))
		End If
	End Sub

	''' <summary>
	''' Worked cases: no key gives 3600, and 120 gives 120. 0, -5 and abc all give 3600, because a
	''' failed TryParse leaves result at 0 and the check replaces anything that is not positive. The
	''' Try also catches errors from reading the configuration.
	''' </summary>
	Private Function ReadUpdateMessagesTime() As Integer
		Dim defaultUpdateMessagesTime As Integer = DEFAULT_UPDATE_MESSAGES_TIME
		Dim result As Integer = defaultUpdateMessagesTime
		Try
			If Not String.IsNullOrEmpty(Configuration.ConfigurationManager.AppSettings.Item("UpdateMessages")) Then
				Dim success As Boolean = Integer.TryParse(Configuration.ConfigurationManager.AppSettings.Item("UpdateMessages"), result)
				If result <= 0 OrElse Not success Then
					result = defaultUpdateMessagesTime
				End If
			End If
		Catch ex As Exception
			'ничего не делаем: берём параметры по умолчанию
		End Try
		Return result
	End Function

	''' <summary>
	''' The single shared instance, created lazily on the first read of Instance.
	''' </summary>
	Private Shared m_instance As Settings = Nothing

	''' <summary>
	''' The first read runs the whole constructor: registry reads, possible My.Settings writes and
	''' emptying of the temp folder all happen during that access.
	''' </summary>
	Public Shared ReadOnly Property Instance() As Settings
		Get
			If (m_instance Is Nothing) Then
				m_instance = New Settings()
			End If
			Return m_instance
		End Get
	End Property

	''' <summary>
	''' Configures ru-RU with day.month.year short dates and 24-hour short times, and with a comma
	''' as decimal separator and a space as group separator for numbers, currency and percentages.
	''' It then makes this culture current on the calling thread and the default for threads created
	''' later. With it, 1234567.5 formatted as N2 reads 1 234 567,50. Being Shared, it leaves
	''' WinCulture of an existing instance unchanged.
	''' </summary>
	Public Shared Sub InitAndSetDefaultCulture()
		Dim cultureInfo As New Globalization.CultureInfo("ru-RU")

		'устанавливаем свойства формата дат
		cultureInfo.DateTimeFormat.ShortDatePattern = "dd.MM.yyyy"
		cultureInfo.DateTimeFormat.ShortTimePattern = "HH:mm"
		'Установка глобальных настроек разделителей в региональных настройках на все разделители
		cultureInfo.NumberFormat.CurrencyDecimalSeparator = ","
		cultureInfo.NumberFormat.CurrencyGroupSeparator = " "
		cultureInfo.NumberFormat.NumberDecimalSeparator = ","
		cultureInfo.NumberFormat.NumberGroupSeparator = " "
		cultureInfo.NumberFormat.PercentDecimalSeparator = ","
		cultureInfo.NumberFormat.PercentGroupSeparator = " "
		Globalization.CultureInfo.DefaultThreadCurrentCulture = cultureInfo
		Globalization.CultureInfo.DefaultThreadCurrentUICulture = cultureInfo
		Threading.Thread.CurrentThread.CurrentCulture = cultureInfo
		Threading.Thread.CurrentThread.CurrentUICulture = cultureInfo
	End Sub

	Public Sub InitDatamartWebPath()
		' Points the datamart HTML control at html\Forms\ama-dm-controls beside this assembly's
		' file. The path comes from the assembly location, not from the process folder.
		Global.ama.datamart.StaticHtmlControl.Web_root_directory_path = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(GetType(Settings).Assembly.Location), "html\Forms\ama-dm-controls")
	End Sub

	''' <summary>
	''' Every registry read and write in this class uses this value, so changing it after
	''' construction redirects later Save, RestoreSettings and RestoreMachineSettings calls to
	''' another key.
	''' </summary>
	Public Property AppRegistryKey() As String
		Set(value As String)
			m_sAppRegistryKey = value
		End Set
		Get
			Return m_sAppRegistryKey
		End Get
	End Property

	''' <summary>
	''' True only after SetFirstRunSettings has run, either because the HKCU key was absent or
	''' because reading it failed. Nothing here sets it back.
	''' </summary>
	Public ReadOnly Property IsFirstRun() As Boolean
		Get
			Return m_okFirstRun
		End Get
	End Property

	' Корневой Физхранилище для индексов
	Public ReadOnly Property AFMIndex() As String
		Get
			' Example: with AFMRoot of D:\Data this yields D:\Data\Индексы\ФХ. It uses AFMRoot,
			' not AConnectedFMRoot, so it does not follow a local replica.
			Return System.IO.Path.Combine(System.IO.Path.Combine(AFMRoot, ROOT_INDEX_NAME), DIR_INDEX_FM_NAME)
		End Get
	End Property

	Public ReadOnly Property AImportSettingsPath() As String
		Get
			' The folder is created on read when missing, so asking for the path has a side
			' effect, and a failure to create the folder surfaces as an exception from this
			' getter.
			Dim tmpDir As String = System.IO.Path.Combine(AFMRoot, ROOT_IMPORT_SETTINGS)
			If Not System.IO.Directory.Exists(tmpDir) Then
				System.IO.Directory.CreateDirectory(tmpDir)
			End If
			Return tmpDir
		End Get
	End Property

	' Корневой каталог для шаблонов
	Public Property AXsltTemplateRoot() As String
		Get
			' Only Nothing selects the xslt folder under the application base. An empty string set
			' through the setter is checked as it is, fails Directory.Exists and throws.
			' Properties built on this one, such as EmptyUserTemplateFile, throw the same way when
			' the folder is missing.
			Dim strTmpDir As String = String.Empty
			If m_XsltTemplateRoot Is Nothing Then
				strTmpDir = System.IO.Path.Combine(System.AppDomain.CurrentDomain.BaseDirectory, APP_XSLT_ROOT)
			Else
				strTmpDir = m_XsltTemplateRoot
			End If
			If System.IO.Directory.Exists(strTmpDir) Then
				Return strTmpDir
			Else
				Throw New Exception("Каталог с шаблонами документов не найден на диске: " & strTmpDir)
			End If
		End Get
		Set(value As String)
			m_XsltTemplateRoot = value
		End Set
	End Property

	' Временный каталог
	Public ReadOnly Property TempFolder() As String
		Get
			Dim sTempFolder As String = String.Empty
			' The fixed folder ama_temp under the user's temp path, created on read.
			' RestoreSettings empties it at every start.
			sTempFolder = System.IO.Path.Combine(System.IO.Path.GetTempPath(), "ama_temp")
			If Not System.IO.Directory.Exists(sTempFolder) Then
				System.IO.Directory.CreateDirectory(sTempFolder)
			End If
			Return sTempFolder
		End Get
	End Property

	''' <summary>
	''' Устаревший временный каталог, создаваемый до версии меньше 3.18.7
	''' </summary>
	Public ReadOnly Property OldTempFolder() As String
		Get
			' A folder named temp beside the executable. Creation errors are swallowed, so the
			' returned path may not exist; RestoreSettings copes with this by wrapping EmptyFolder
			' in a Try.
			Dim sTempFolder As String = System.IO.Path.Combine(System.IO.Path.GetDirectoryName(Application.ExecutablePath), "temp")
			Try
				If Not System.IO.Directory.Exists(sTempFolder) Then
					System.IO.Directory.CreateDirectory(sTempFolder)
				End If
			Catch
			End Try
			Return sTempFolder
		End Get
	End Property

	''' <summary>
	''' Возвращает путь к папке, содержащей файл логотипа в лицензии
	''' </summary>
	Public ReadOnly Property LogoTempFolder As String
		Get
			' Returns the same path as TempFolder, which already creates the folder, so logo files
			' share it. EmptyFolder keeps .png files there at startup.
			Dim sTempFolder As String = TempFolder
			If Not System.IO.Directory.Exists(sTempFolder) Then
				System.IO.Directory.CreateDirectory(sTempFolder)
			End If
			Return sTempFolder
		End Get
	End Property

	Public ReadOnly Property AppFolder() As String
		Get
			' Taken from Application.ExecutablePath, whereas PgUtilsDir and AXsltTemplateRoot
			' start from AppDomain.BaseDirectory.
			Return System.IO.Path.GetDirectoryName(Application.ExecutablePath)
		End Get
	End Property

	Public ReadOnly Property DocBaseFilePath() As String
		Get
			Return System.IO.Path.Combine(AppFolder, "AMADocBase.chm")
		End Get
	End Property

	Public ReadOnly Property UserTemplateFolder(Optional ByVal create As Boolean = True) As String
		Get
			' Parameterised property: pass False to get the path without creating the folder. The
			' path sits under AConnectedFMRoot and is the same one RestoreMachineSettings gives
			' the report library as TplCustomDir.
			Dim tmpDir As String = System.IO.Path.Combine(Me.AConnectedFMRoot, APP_USERTEMPLATE_ROOT)
			If create AndAlso Not System.IO.Directory.Exists(tmpDir) Then
				System.IO.Directory.CreateDirectory(tmpDir)
			End If
			Return tmpDir
		End Get
	End Property

	Public ReadOnly Property EmptyUserTemplateFile() As String
		Get
			' Resolves to custom\template.doc under AXsltTemplateRoot, so it throws when that
			' folder does not exist.
			Return System.IO.Path.Combine(System.IO.Path.Combine(AXsltTemplateRoot, "custom"), APP_EMPTYUSERTEMPLATE_FILE)
		End Get
	End Property

	''' <summary>
	''' Путь к каталогу с примерами шаблонов
	''' </summary>
	''' <value>The user template example folder.</value>
	Public ReadOnly Property UserTemplateExampleFolder() As String
		Get
			' Taken from the report library's TplDir, not from AXsltTemplateRoot, so the two can
			' point to different places.
			Return System.IO.Path.Combine(Global.GALRIRIX.ReportLib.Config.TheInstance.TplDir, "custom")
		End Get
	End Property

	Public ReadOnly Property Proxy() As System.Net.WebProxy
		Get
			' Builds a new WebProxy from the current field values on every read, so a proxy
			' obtained earlier does not see later changes. VerifyingAccessLink does not use this
			' property and gets its proxy through Connection.Instance instead.
			Dim webProxy As New System.Net.WebProxy(AProxyServer, AProxyPort)
			webProxy.Credentials = New System.Net.NetworkCredential(AProxyLogin, AProxyPassword)
			Return webProxy
		End Get
	End Property

	Public ReadOnly Property ADefaultDBPath() As String
		Get
			' A fixed location under the Windows common documents folder, shared by every user of
			' the machine. It is the fallback for both ADBPath and AReplicaDBPath.
			Return System.IO.Path.Combine(WinAPI.GetFolderPath(WinAPI.ShellFolder.CommonDocuments), "ПАУ\ama.mdb")
		End Get
	End Property

	Public ReadOnly Property ADefaultFMRoot() As String
		Get
			' The folder of whatever ADBPath returns, so with no stored paths the file storage
			' root is the folder holding the default database file.
			Return System.IO.Path.GetDirectoryName(Me.ADBPath)
		End Get
	End Property

	Public Property ADBPath() As String
		Get
			' Fallback chain example: with both DBPATH and FMPATH empty, ADBPath returns the
			' default file and AFMRoot returns its folder. Setting only DBPATH moves both, because
			' AFMRoot falls back through ADBPath.
			If String.IsNullOrEmpty(m_DataBasePath) Then
				Return ADefaultDBPath
			Else
				Return m_DataBasePath
			End If
		End Get
		Set(value As String)
			m_DataBasePath = value
		End Set
	End Property

	Public Property AReplicaDBPath() As String
		Get
			' An empty replica path falls back to ADefaultDBPath, not to ADBPath, so with a custom
			' main database the two can differ.
			If String.IsNullOrEmpty(m_ReplicaDBPath) Then
				Return ADefaultDBPath
			Else
				Return m_ReplicaDBPath
			End If
		End Get
		Set(value As String)
			m_ReplicaDBPath = value
		End Set
	End Property

	Public Property AFMRoot() As String
		Get
			If String.IsNullOrEmpty(m_FMRoot) Then
				Return ADefaultFMRoot
			Else
				Return m_FMRoot
			End If
		End Get
		Set(value As String)
			m_FMRoot = value
		End Set
	End Property

	Public ReadOnly Property IsLocalDB() As Boolean
		Get
			' Reads My.Settings directly rather than the override fields, so only the stored
			' REPLICADBPATH and DBTYPE count. Cases: a replica path with type MA gives True, type
			' PG gives False whatever the replica path, and an empty replica path gives False.
			Return Not String.IsNullOrEmpty(My.Settings.REPLICADBPATH) And My.Settings.DBTYPE <> "PG"
		End Get
	End Property

	Public ReadOnly Property AConnectedDBPath() As String
		Get
			' With a local replica, the replica file is the connected database; otherwise the main
			' path is.
			If IsLocalDB Then
				Return AReplicaDBPath
			Else
				Return ADBPath
			End If
		End Get
	End Property

	Public ReadOnly Property AConnectedFMRoot() As String
		Get
			' In the local replica case the storage root is the replica file's folder and AFMRoot
			' is ignored. User templates and the maintenance lock follow this choice.
			If IsLocalDB Then
				Return System.IO.Path.GetDirectoryName(AReplicaDBPath)
			Else
				Return AFMRoot
			End If
		End Get
	End Property

	Public Function ExistsReplicaDB() As Boolean
		' Locks on this object but checks the singleton's path through Instance, so on a clone it
		' still reports on the shared object's replica.
		SyncLock Me
			Try
				Return System.IO.File.Exists(Instance.AReplicaDBPath)
			Catch ex As Exception
				Return False
			End Try
		End SyncLock
	End Function

	Public Function ExistsDB() As Boolean
		' Same pattern as ExistsReplicaDB, applied to the singleton's main database path.
		SyncLock Me
			Try
				Return System.IO.File.Exists(Instance.ADBPath)
			Catch ex As Exception
				Return False
			End Try
		End SyncLock
	End Function


	''' <summary>
	''' User values are saved first. If SaveSettings throws, the machine step is skipped, while
	''' SaveMachineSettings swallows its own failures.
	''' </summary>
	Public Sub Save()
		SaveSettings()
		SaveMachineSettings()
	End Sub

	Private Sub SaveMachineSettings()
		Try
			' Writing under HKLM normally needs elevated rights; without them CreateSubKey throws
			' and the empty Catch leaves the machine key untouched. LastUpdate is written only
			' while it is empty, so the first recorded date stays. It is stored in the yyyyMMdd
			' form that RestoreMachineSettings parses.
			Dim reg As RegistryKey = Registry.LocalMachine.CreateSubKey(m_sAppRegistryKey)
			If reg IsNot Nothing Then
				If CStr(reg.GetValue("LastUpdate", "")) = "" Then
					reg.SetValue("LastUpdate", ALastUpdate.ToString("yyyyMMdd"))
				End If
				reg.Close()
			End If
		Catch
		End Try
	End Sub

	Private Sub SaveSettings()
		' Opens the user key for writing, or creates it. RegistryKey.SetValue stores Int32 values
		' as DWORD and the other kinds used here, Booleans and Doubles included, as ToString text.
		' Doubles are therefore written in the current culture, such as 1,5 under the ru-RU setup,
		' and CDbl reads them back in whatever culture is active then. A Nothing value makes
		' SetValue throw ArgumentNullException, which stops the save at that point.
		Dim reg As RegistryKey = Registry.CurrentUser.OpenSubKey(m_sAppRegistryKey, True)
		If reg Is Nothing Then
			reg = Registry.CurrentUser.CreateSubKey(m_sAppRegistryKey)
		End If

		reg.SetValue("Section", ASection)
		reg.SetValue("WindowWidth", AWindowWidth)
		reg.SetValue("WindowHeight", AWindowHeight)
		reg.SetValue("WindowLeft", AWindowLeft)
		reg.SetValue("WindowTop", AWindowTop)
		reg.SetValue("WindowMaximized", AWindowMaximized)
		reg.SetValue("NewPostAddressForm", ANewPostAddressForm)
		reg.SetValue("AskBeforeExit", AAskBeforeExit)
		reg.SetValue("ShowPanel", AShowPanel)
		reg.SetValue("CommandPanelRight", ARightPanel)
		reg.SetValue("PageTop", APageTop)
		reg.SetValue("PageLeft", APageLeft)
		reg.SetValue("PageBottom", APageBottom)
		reg.SetValue("PageRight", APageRight)
		reg.SetValue("PageHeader", APageHeader)
		reg.SetValue("PageFooter", APageFooter)
		reg.SetValue("FontSize", AFontSize)
		reg.SetValue("FontFamily", AFontFamily)
		' Guids are written through Util.FormatGuid and read back through Util.ParseGuid in
		' RestoreSettingsFromReg, so the two must be changed together.
		reg.SetValue("LastDebtorGuid", GALRIRIX.AMA.Common.Util.FormatGuid(ALastDeptor))
		reg.SetValue("LastProcedureGuid", GALRIRIX.AMA.Common.Util.FormatGuid(ALastProcedure))
		reg.SetValue("LastLogin", ALastLogin)
		reg.SetValue("PasswdHash", APasswdHash)
		reg.SetValue("IsAutoLogin", AIsAutoLogin)
		reg.SetValue("LastManagerGuid", GALRIRIX.AMA.Common.Util.FormatGuid(ALastManager))
		reg.SetValue("AAWTop", AAWTop)
		reg.SetValue("AAWLeft", AAWLeft)
		reg.SetValue("AAWWidth", AAWWidth)
		reg.SetValue("AAWHeight", AAWHeight)
		'Отвязка параграфов от настроек Полей.
		reg.SetValue("AParagraphMargin", AParagraphMargin)
		reg.SetValue("ASomeContactInPackage", ASomeContactInPackage)
		reg.SetValue("AAdvGraphicView", AAdvGraphicView)

		reg.SetValue("APrintSecretary", APrintSecretary)
		reg.SetValue("AGroupAccountCategory", AGroupAccountCategory)
		reg.SetValue("AGroupAward", AGroupAward)
		reg.SetValue("AGroupCreditorCurClaim", AGroupCreditorCurClaim)
		reg.SetValue("AGroupObjectsKM", AGroupObjectsKM)
		reg.SetValue("ARegistryOff", ARegistryOff)

		reg.SetValue("AVAT", AVAT)

		reg.SetValue("TakeSoldPrice", TakeSoldPrice)
		reg.SetValue("AdvancedVU", AdvancedVU)

		reg.SetValue("ManReportNShowExpenseSection", ManReportNShowExpenseSection)
		reg.SetValue("ManReportNShowCurrentClaimsSection", ManReportNShowCurrentClaimsSection)
		reg.SetValue("ManReportNShowActionReportSection", ManReportNShowActionReportSection)
		reg.SetValue("ManReportNShowCompleteMeetingsSection", ManReportNShowCompleteMeetingsSection)
		reg.SetValue("ManReportNShowOtherDataSection", ManReportNShowOtherDataSection)
		reg.SetValue("ManReportNShowSubsidiarySection", ManReportNShowSubsidiarySection)
		reg.SetValue("ManReportNShowMailsSection", ManReportNShowMailsSection)

		reg.SetValue("ManReportKPShowCurrentClaimsSection", ManReportKPShowCurrentClaimsSection)
		reg.SetValue("ManReportKPShowActionReportSection", ManReportKPShowActionReportSection)
		reg.SetValue("ManReportKPShowCompleteMeetingsSection", ManReportKPShowCompleteMeetingsSection)
		reg.SetValue("ManReportKPShowOtherDataSection", ManReportKPShowOtherDataSection)
		reg.SetValue("ManReportKPShowMailsSection", ManReportKPShowMailsSection)
		reg.SetValue("ManReportKPShowExceptionsFromKMSection", ManReportKPShowExceptionsFromKMSection)

		reg.SetValue("ManReportRDShowMaritalStatusDebtor", ManReportRDShowMaritalStatusDebtor)
		reg.SetValue("ManReportRDShowExpenseSection", ManReportRDShowExpenseSection)
		reg.SetValue("ManReportRDShowActionReportSection", ManReportRDShowActionReportSection)
		reg.SetValue("ManReportRDShowCompleteMeetingsSection", ManReportRDShowCompleteMeetingsSection)
		reg.SetValue("ManReportRDShowMailsSection", ManReportRDShowMailsSection)
		reg.SetValue("ManReportRDShowOtherDataSection", ManReportRDShowOtherDataSection)

		reg.SetValue("ManReportRIShowProcedureDuration", ManReportRIShowProcedureDuration)
		reg.SetValue("ManReportRIShowMaritalStatusDebtor", ManReportRIShowMaritalStatusDebtor)
		reg.SetValue("ManReportRIShowDebtorBankCards", ManReportRIShowDebtorBankCards)
		reg.SetValue("ManReportRIShowReceiptsToMainAccount", ManReportRIShowReceiptsToMainAccount)
		reg.SetValue("ManReportRIShowCashReceipts", ManReportRIShowCashReceipts)
		reg.SetValue("ManReportRIShowLivingWageSection", ManReportRIShowLivingWageSection)
		reg.SetValue("ManReportRIShowCostsOfProcedure", ManReportRIShowCostsOfProcedure)
		reg.SetValue("ManReportRIShowActionReportSection", ManReportRIShowActionReportSection)
		reg.SetValue("ManReportRIShowCompleteMeetingsSection", ManReportRIShowCompleteMeetingsSection)
		reg.SetValue("ManReportRIShowMailsSection", ManReportRIShowMailsSection)
		reg.SetValue("ManReportRIShowOtherDataSection", ManReportRIShowOtherDataSection)

		reg.SetValue("ManReportUDShowProcedureDuration", ManReportUDShowProcedureDuration)
		reg.SetValue("ManReportUDShowMaritalStatusDebtor", ManReportUDShowMaritalStatusDebtor)
		reg.SetValue("ManReportUDShowDebtorBankCards", ManReportUDShowDebtorBankCards)
		reg.SetValue("ManReportUDShowReceiptsToMainAccount", ManReportUDShowReceiptsToMainAccount)
		reg.SetValue("ManReportUDShowCashReceipts", ManReportUDShowCashReceipts)
		reg.SetValue("ManReportUDShowLivingWageSection", ManReportUDShowLivingWageSection)
		reg.SetValue("ManReportUDShowCostsOfProcedure", ManReportUDShowCostsOfProcedure)
		reg.SetValue("ManReportUDShowActionReportSection", ManReportUDShowActionReportSection)
		reg.SetValue("ManReportUDShowCompleteMeetingsSection", ManReportUDShowCompleteMeetingsSection)
		reg.SetValue("ManReportUDShowMailsSection", ManReportUDShowMailsSection)
		reg.SetValue("ManReportUDShowOtherDataSection", ManReportUDShowOtherDataSection)

		reg.SetValue("ManReportODShowCurrentClaimsSection", ManReportODShowCurrentClaimsSection)
		reg.SetValue("ManReportODShowActionReportSection", ManReportODShowActionReportSection)
		reg.SetValue("ManReportODShowCompleteMeetingsSection", ManReportODShowCompleteMeetingsSection)
		reg.SetValue("ManReportODShowOtherDataSection", ManReportODShowOtherDataSection)
		reg.SetValue("ManReportODShowMailsSection", ManReportODShowMailsSection)
		reg.SetValue("ManReportODShowExceptionsFromKMSection", ManReportODShowExceptionsFromKMSection)


		reg.SetValue("AOrderByDateAccountTrans", AOrderByDateAccountTrans)
		reg.SetValue("AOrderByAccountTrans", AOrderByAccountTrans)
		reg.SetValue("AOrderByCategoryAccountTrans", AOrderByCategoryAccountTrans)
		reg.SetValue("AIsUnitThousand", AIsUnitThousand)
		reg.SetValue("AIsUnitThousandPhysical", AIsUnitThousandPhysical)
		' Stored as the integer behind the enum member.
		reg.SetValue("EnvelopeFrom", CInt(EnvelopeFrom))

		' отображение проценто
		reg.SetValue("AShowCreditorPercentsInBulletins", AShowCreditorPercentsInBulletins)
		reg.SetValue("ALeftPanelWidth", ALeftPanelWidth)
		reg.SetValue("ALeftTplPnlWidth", ALeftTplPnlWidth)
		reg.SetValue("AShowTplPnl", AShowTplPnl)
		reg.SetValue("TplWindowHeight", ATplWindowHeight)
		reg.SetValue("TplWindowWidth", ATplWindowWidth)
		reg.SetValue("TplWindowLeft", ATplWindowLeft)
		reg.SetValue("TplWindowTop", ATplWindowTop)
		reg.SetValue("BudgetWindowHeight", ABudgetWindowHeight)
		reg.SetValue("BudgetWindowWidth", ABudgetWindowWidth)
		reg.SetValue("AdvancedQueue1", AdvancedQueue1)
		reg.SetValue("AdvancedQueue2", AdvancedQueue2)
		reg.SetValue("AdvancedQueue3", AdvancedQueue3)
		reg.SetValue("AdvancedQueue4", AdvancedQueue4)
		reg.SetValue("DocTplWindowHeight", ADocTplWindowHeight)
		reg.SetValue("DocTplWindowWidth", ADocTplWindowWidth)
		reg.SetValue("LastTplProcedureGuid", GALRIRIX.AMA.Common.Util.FormatGuid(ALastTplProcedure))
		reg.SetValue("TplSection", ATplSection)
		reg.SetValue("ActionTplWindowHeight", AActionTplWindowHeight)
		reg.SetValue("ActionTplWindowWidth", AActionTplWindowWidth)
		reg.SetValue("AIsExpandMassa", AIsExpandMassa)

		reg.SetValue("AUseMorpher", AUseMorpher)

		reg.SetValue("ANewConfig", ANewConfig)
		reg.SetValue("LastAMAVersion", LastAMAVersion)

		reg.SetValue("AIntegrationPEP", AIntegrationPEP)
		reg.SetValue("ASaveLog", ASaveLog)

		reg.SetValue("ARegistryShowArch", ARegistryShowArch)
		reg.SetValue("ARegistryBShowArch", ARegistryBShowArch)
		reg.SetValue("AManagerProcedureShowClosed", AManagerProcedureShowClosed)

		reg.SetValue("AUseProxy", AUseProxy)
		reg.SetValue("AProxyServer", AProxyServer)
		reg.SetValue("AProxyPort", AProxyPort)
		reg.SetValue("AProxyLogin", AProxyLogin)
		' Written through Util.EncriptString and read back through Util.DecriptString. A value
		' that fails to decode on restore is logged and replaced by an empty password.
		reg.SetValue("AProxyPassword", Util.EncriptString(AProxyPassword))
		reg.SetValue("AUseIE", AUseIE)
		reg.SetValue("ASearchInLookupOnAnalytics", ASearchInLookupOnAnalytics)
		reg.SetValue("ACheckMessageAction", ACheckMessageAction)
		reg.SetValue("AMessageActionDays", AMessageDays)
		reg.SetValue("ACheckMsgActionPerDay", ACheckMsgPerDay)

		reg.SetValue("ACheckAmaNews", ACheckAmaNews)
		reg.SetValue("ACheckAmaQueryPerfomed", ACheckAmaQueryPerfomed)
		reg.SetValue("AAMANewsLastNumber", AAMANewsLastNumber)

		reg.SetValue("ALastUserEmail", ALastUserEmail)

		reg.SetValue("ADordadorLogin", ADordadorLogin)
		' Written through Util.EncriptionStringDPAPI. RestoreSettingsFromReg reads it with
		' Util.DecriptStringDPAPI outside any inner Try, so a failure there sends the whole
		' restore to first-run defaults.
		reg.SetValue("ADordadorPassword", Util.EncriptionStringDPAPI(ADordadorPassword))
		reg.SetValue("ADordadorContract", ADordadorContract)
		reg.SetValue("AGenerateDocsInHtml", AGenerateDocsInHtml)

		reg.SetValue("AMailRegistryTypePayment", AMailRegistryTypePayment)
		reg.SetValue("AMailRegistryTypeEnvelope", AMailRegistryTypeEnvelope)
		reg.SetValue("AMailRegistryShippingPoint", AMailRegistryShippingPoint)

		reg.SetValue("AShowManagerTaskPanel", AShowManagerTaskPanel)
		reg.SetValue("ABackgroundDownloadUpdate", ABackgroundDownloadUpdate)

		reg.SetValue("AShowReportPreviewWarning", AShowReportPreviewWarning)
		reg.SetValue("AShowReportPreviewWarning32800", AShowReportPreviewWarning32800)

		reg.SetValue("ASearchProceduresFromStrBegin", ASearchProceduresFromStrBegin)

		reg.SetValue("AShowProcedureContinueHistory", AShowProcedureContinueHistory)

		reg.SetValue("DashesInTablesReportAuIfEmpty", DashesInTablesReportAuIfEmpty)

		Try
			' Guarded on its own, so a serialization failure is only logged and the remaining
			' values are still written.
			reg.SetValue("ReportPreviewFont", Newtonsoft.Json.JsonConvert.SerializeObject(ReportPreviewFont))
		Catch ex As Exception
			log.Error("Произошла ошибка при попытке записать настройки шрифта для превью отчёта в реестр", ex)
		End Try

		reg.SetValue("ATypicalManagerReportFormRD", ATypicalManagerReportFormRD)
		reg.SetValue("ATypicalManagerReportFormRI", ATypicalManagerReportFormRI)

		reg.SetValue("ARegisterFromDatamart", ARegisterFromDatamart)
		reg.SetValue("ARegisterFromEfir", ARegisterFromEfir)

		reg.SetValue("AUseOtherProgramForDoc", AUseOtherProgramForDoc)

		reg.SetValue("SaveDocumentInDocumentArchive", SaveDocumentInDocumentArchive)

		reg.SetValue("DoNotShowMessageAboutCountryInRegistry", DoNotShowMessageAboutCountryInRegistry)

		reg.SetValue("DoNotShowMessageAboutCountryInRegistryBuilding", DoNotShowMessageAboutCountryInRegistryBuilding)

		reg.SetValue("DoNotShowCreditorsNotificationListWillNotSaved", DoNotShowCreditorsNotificationListWillNotSaved)

		reg.SetValue("DoNotShowNotFoundRosreestrForNewMeeting", DoNotShowNotFoundRosreestrForNewMeeting)

		reg.SetValue("DoNotShowOwnerInfoWillClear", DoNotShowOwnerInfoWillClear)

		reg.SetValue("DoNotShowEfrsbMessageSettingsInfo", DoNotShowEfrsbMessageSettingsInfo)

		reg.SetValue("AOtherProgramPath", AOtherProgramPath)

		reg.SetValue("AConsiderTransferAccountTransactionsInTotalSum", AConsiderTransferAccountTransactionsInTotalSum)

		reg.SetValue("AShowInitialSaldo", AShowInitialSaldo)
		reg.SetValue("ShowWarningAboutTransferSumsInManagerFinReport", ShowWarningAboutTransferSumsInManagerFinReport)
		reg.SetValue("ShowWarningAboutInitialSaldo", ShowWarningAboutInitialSaldo)
		reg.SetValue("ShowWarningAboutSubstitutionOfDataInTheApplication", ShowWarningAboutSubstitutionOfDataInTheApplication)
		reg.SetValue("ShowWarningAboutCheckingDataReport", ShowWarningAboutCheckingDataReport)
		reg.SetValue("ShowWarningFromManagerIO", ShowWarningFromManagerIO)

		' RestoreSettingsFromReg parses this dd.MM.yyyy text with the invariant culture. In a
		' custom format the dots are literal, so the written text does not depend on the current
		' culture.
		reg.SetValue("NextMaintenanceRunDate", NextMaintenanceRunDate.ToString("dd.MM.yyyy"))

		reg.SetValue("ShowWarning410RegistryCurrent", ShowWarning410RegistryCurrent)

		reg.SetValue("ShowWarning410ManagerReportAboutClaimHistories", ShowWarning410ManagerReportAboutClaimHistories)

		reg.SetValue("ShowInfoAboutOpenOutcomeFromCreditorClaimProps", ShowInfoAboutOpenOutcomeFromCreditorClaimProps)

		reg.SetValue("ShowInfoAboutPassportInfoInGIBDD", ShowInfoAboutPassportInfoInGIBDD)

		reg.SetValue("ShowWarningAboutUnconfirmedTransactionsInManagerFinReport", ShowWarningAboutUnconfirmedTransactionsInManagerFinReport)

		' The prefixes are part of the stored names, and RestoreSettingsFromReg reads the same
		' strings, so renaming either side loses the saved values.
		reg.SetValue("DebtorSpousePacketRequestSettings.IsHighlightData", UnionPacketRequestSettings.IsHighlightData)
		reg.SetValue("DebtorSpousePacketRequestSettings.IsAttachMarrigeDivorceCertificate", UnionPacketRequestSettings.IsAttachMarrigeDivorceCertificate)
		reg.SetValue("DebtorSpousePacketRequestSettings.IsAttachSpousesPassportData", UnionPacketRequestSettings.IsAttachSpousesPassportData)
		reg.SetValue("DebtorSpousePacketRequestSettings.IsAttachChildPassportData", UnionPacketRequestSettings.IsAttachChildPassportData)
		reg.SetValue("DebtorSpousePacketRequestSettings.IsAttachChildCertificate", UnionPacketRequestSettings.IsAttachChildCertificate)
		reg.SetValue("DebtorSpousePacketRequestSettings.IsAttachCourtAct", UnionPacketRequestSettings.IsAttachCourtAct)
		reg.SetValue("DebtorSpousePacketRequestSettings.IsAttachDebtorPassport", UnionPacketRequestSettings.IsAttachDebtorPassport)
		reg.SetValue("DebtorSpousePacketRequestSettings.IsAttachManagerSign", UnionPacketRequestSettings.IsAttachManagerSign)
		reg.SetValue("DebtorSpousePacketRequestSettings.FontFamily", UnionPacketRequestSettings.FontFamily)
		reg.SetValue("DebtorSpousePacketRequestSettings.FontSize", UnionPacketRequestSettings.FontSize)
		reg.SetValue("DebtorSpousePacketRequestSettings.UseJuridicalAddress", UnionPacketRequestSettings.UseJuridicalAddress)
		reg.SetValue("DebtorSpousePacketRequestSettings.UsePostAddress", UnionPacketRequestSettings.UsePostAddress)
		reg.SetValue("DebtorSpousePacketRequestSettings.AddPostAddressToRequest", UnionPacketRequestSettings.AddPostAddressToRequest)

		reg.SetValue("BankPacketRequestSettings.IsAttachManagerPassportCopy", UnionPacketRequestSettings.IsAttachManagerPassportCopy)
		reg.SetValue("BankPacketRequestSettings.IsAttachDebtorPassportCopy", UnionPacketRequestSettings.IsAttachDebtorPassportCopy)
		reg.SetValue("BankPacketRequestSettings.IsAttachSpousesPassportCopy", UnionPacketRequestSettings.IsAttachSpousesPassportCopy)

		reg.SetValue("UseOldPacketRequest", UseOldPacketRequest)

		reg.SetValue("MonitoringProceduresTabsView", AMonitoringProceduresTabsView)

		' Close flushes the written values and releases the key handle.
		reg.Close()
	End Sub

	''' <summary>
	''' Switches must match whole arguments exactly, including case. Trace: the arguments ama.exe,
	''' /DB and D:\x.mdb give dbIdx 1, which is below Length - 1 of 2, so ADBPath becomes D:\x.mdb.
	''' A trailing /DB with no value is ignored. /DbAdmin is checked last, so when both mode
	''' switches are given, DbAdmin wins.
	''' </summary>
	Public Sub ParseCommandArgs(ByVal CmdArgs As String())
		If Array.IndexOf(CmdArgs, "/LicenceManager") >= 0 Then
			AStartUpMode = StartUpMode.LicenceManager
		End If
		'/DB <путь к файлу базы данных>
		Dim dbIdx As Integer = Array.IndexOf(CmdArgs, "/DB")
		If (dbIdx >= 0) AndAlso (dbIdx < CmdArgs.Length - 1) Then
			' Only the in-memory override changes; My.Settings keeps its DBPATH. Any later
			' RestoreMachineSettings call, such as the one in SetDBType, replaces this value with
			' the stored one.
			Me.ADBPath = CmdArgs(dbIdx + 1)
		End If

		If Array.IndexOf(CmdArgs, "/DbAdmin") >= 0 Then
			AStartUpMode = StartUpMode.DbAdmin
		End If
	End Sub

	''' <summary>
	''' These setters write straight to My.Settings and save at once, but do not refresh the
	''' in-memory properties. Only SetDBType, SetSSL and the local path methods below re-run
	''' RestoreMachineSettings, so after SetDBPath alone ADBPath still returns the previous value.
	''' </summary>
	Public Sub SetDBPath(ByVal dbPath As String)
		My.Settings.DBPATH = dbPath
		My.Settings.Save()
	End Sub

	Public Sub SetFMRoot(ByVal fmPath As String)
		My.Settings.FMPATH = fmPath
		My.Settings.Save()
	End Sub

	Public Sub SetDBName(ByVal dbName As String)
		My.Settings.DBNAME = dbName
		My.Settings.Save()
	End Sub

	Public Sub SetDBPort(ByVal port As String)
		My.Settings.DBPORT = port
		My.Settings.Save()
	End Sub

	Public Sub SetDBPassword(ByVal password As String)
		My.Settings.DBPASSWORD = password
		My.Settings.Save()
	End Sub

	Public Sub SetDBServer(ByVal server As String)
		My.Settings.DBSERVER = server
		My.Settings.Save()
	End Sub

	Public Sub SetDBUser(ByVal user As String)
		My.Settings.DBUSER = user
		My.Settings.Save()
	End Sub

	Public Sub SetDBType(ByVal dbType As String)
		My.Settings.DBTYPE = dbType
		My.Settings.Save()
        ' Recomputes the paths and the report library's template folder, because IsLocalDB, and
        ' with it the connected root, depends on DBTYPE.
        RestoreMachineSettings()
	End Sub

	Public Sub SetSSL(ByVal isSSL As Boolean)
		My.Settings.SSL = isSSL
		My.Settings.Save()
        RestoreMachineSettings()
	End Sub

	Public Sub SetLocalDBPath(ByVal dbPath As String)
		'к локальной БД можно установить путь только если не подключены
		If Not IsLocalDB Then
			My.Settings.REPLICADBPATH = dbPath
			My.Settings.Save()
            RestoreMachineSettings()
        End If
	End Sub

	Public Sub ResetLocalDBPath()
		If IsLocalDB Then
			My.Settings.REPLICADBPATH = String.Empty
			My.Settings.Save()
            RestoreMachineSettings()
        End If
	End Sub

	Public Sub ResetDefault()
		' SetDbTypeAndDefaultPostgresSettings already stores MA. The closing SetDBType call
		' re-runs RestoreMachineSettings, and that is what makes the cleared DBPATH and FMPATH
		' take effect in memory. REPLICADBPATH is left as it is.
		SetDbTypeAndDefaultPostgresSettings()
		SetDBPath(String.Empty)
		SetFMRoot(String.Empty)
		SetDBType("MA")
	End Sub

	''' <summary>
	''' Сбросить настройки подключения к БД 
	''' </summary>
	Public Sub SetDbTypeAndDefaultPostgresSettings()
		' Seven separate saves. SetDBType and SetSSL each also re-run RestoreMachineSettings.
		SetDBType("MA")
		SetDBName(String.Empty)
		SetDBServer("999.999.999.999")
		SetDBPort("5432")
		SetDBUser(String.Empty)
		SetDBPassword(String.Empty)
		SetSSL(False)
	End Sub

	Public Sub RestoreMachineSettings()
		PRODUCT_VERSION_FULL = System.Windows.Forms.Application.ProductVersion
		PRODUCT_VERSION = Left(PRODUCT_VERSION_FULL, PRODUCT_VERSION_FULL.LastIndexOf("."c))

		With My.Settings
			' Rooted paths are normalised by GetFullPath, so C:\a\..\b\ama.mdb becomes
			' C:\b\ama.mdb; relative ones are stored as given. An empty stored path fails
			' IsPathRooted and is assigned as empty, which the property getters turn into their
			' defaults. Each assignment here replaces any earlier override, including one from
			' /DB.
			If System.IO.Path.IsPathRooted(.DBPATH) Then
				Me.ADBPath = System.IO.Path.GetFullPath(.DBPATH)
			Else
				Me.ADBPath = .DBPATH
			End If

			If System.IO.Path.IsPathRooted(.REPLICADBPATH) Then
				Me.AReplicaDBPath = System.IO.Path.GetFullPath(.REPLICADBPATH)
			Else
				Me.AReplicaDBPath = .REPLICADBPATH
			End If

			If System.IO.Path.IsPathRooted(.FMPATH) Then
				Me.AFMRoot = System.IO.Path.GetFullPath(.FMPATH)
			Else
				Me.AFMRoot = .FMPATH
			End If

			Me.AUseGoogleAnalitycs = .USEANALITYCS

			' Uses AConnectedFMRoot, so it must run after the three paths above have been
			' assigned.
			Global.GALRIRIX.ReportLib.Config.TheInstance.TplCustomDir = System.IO.Path.Combine(Me.AConnectedFMRoot, APP_USERTEMPLATE_ROOT)

			PGDBApplicationName = $"AMA {PRODUCT_VERSION}"
		End With

		' Opened read-only. A missing or malformed LastUpdate makes ParseExact throw and sets
		' ALastUpdate to now. When the key itself is absent, ALastUpdate keeps its current value.
		Dim reg As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey(m_sAppRegistryKey, False)
		If reg IsNot Nothing Then
			Dim lastUpdate As String

			lastUpdate = CStr(reg.GetValue("LastUpdate", ""))
			Try
				ALastUpdate = DateTime.ParseExact(lastUpdate, "yyyyMMdd", Nothing)
			Catch
				ALastUpdate = DateTime.Now
			End Try

			reg.Close()
		End If
	End Sub

	''' <summary>
	''' The ByRef arguments stay as passed when the machine key is absent. They are set to Nothing
	''' when the key exists but has no DbPath or FMRoot value.
	''' </summary>
	Public Sub GetMachineSettings(ByRef DbPath As String, ByRef FMRoot As String)
		Dim reg As RegistryKey = Registry.LocalMachine.OpenSubKey(m_sAppRegistryKey, False)
		If reg IsNot Nothing Then
			DbPath = CStr(reg.GetValue("DbPath", Nothing))
			FMRoot = CStr(reg.GetValue("FMRoot", Nothing))
			reg.Close()
		End If
	End Sub

	Public Sub RestoreSettings()
		' A missing user key means first run. Any exception while reading, such as a value of the
		' wrong type, is logged and answered with first-run defaults. Fields that
		' SetFirstRunSettings does not assign, such as the report section switches, keep whatever
		' was read before the failure.
		Dim reg As RegistryKey = Registry.CurrentUser.OpenSubKey(m_sAppRegistryKey, False)
		If reg Is Nothing Then
			SetFirstRunSettings()
		Else
			Try
				RestoreSettingsFromReg(reg)
			Catch ex As Exception
				log.Error("Ошибка при загрузке настроек, настройки будут сброшены по умолчанию", ex)
				SetFirstRunSettings()
			Finally
				reg.Close()
			End Try
		End If

		' TempFolder creates the folder on read, so in practice the emptying branch runs. It keeps
		' .png files and removes everything else, so only PNG files placed there survive a
		' restart.
		If Not System.IO.Directory.Exists(TempFolder) Then
			' Временного каталога не существует
			System.IO.Directory.CreateDirectory(TempFolder)
		Else
			EmptyFolder(TempFolder)
		End If

		Try
			' Errors are swallowed because OldTempFolder may return a path it could not create,
			' and EmptyFolder would then throw.
			EmptyFolder(OldTempFolder)
		Catch
		End Try

	End Sub

	''' <summary>
	''' Reads every user value, with a default for any name that is missing. A value of the wrong
	''' kind makes CBool, CInt or CDbl throw InvalidCastException, which RestoreSettings catches.
	''' For some fields, such as APrintSecretary and the account ordering flags, the defaults here
	''' differ from the field initializers, so a missing value takes the default written here.
	''' </summary>
	Private Sub RestoreSettingsFromReg(ByVal reg As RegistryKey)
		ASection = CStr(reg.GetValue("Section", String.Empty))
		AWindowWidth = CInt(reg.GetValue("WindowWidth", 1024))
		AWindowHeight = CInt(reg.GetValue("WindowHeight", 740))
		AWindowLeft = CInt(reg.GetValue("WindowLeft", 0))
		AWindowTop = CInt(reg.GetValue("WindowTop", 0))
		AWindowMaximized = CBool(reg.GetValue("WindowMaximized", True))
		ANewPostAddressForm = CBool(reg.GetValue("NewPostAddressForm", False))
		AAskBeforeExit = CBool(reg.GetValue("AskBeforeExit", False))
		AShowPanel = CBool(reg.GetValue("ShowPanel", True))
		ARightPanel = CBool(reg.GetValue("CommandPanelRight", False))
		APageTop = CDbl(reg.GetValue("PageTop", DEFAULT_PAGE_TOP))
		APageLeft = CDbl(reg.GetValue("PageLeft", DEFAULT_PAGE_LEFT))
		APageBottom = CDbl(reg.GetValue("PageBottom", DEFAULT_PAGE_BOTTOM))
		APageRight = CDbl(reg.GetValue("PageRight", DEFAULT_PAGE_RIGHT))
		APageHeader = CDbl(reg.GetValue("PageHeader", DEFAULT_PAGE_HEADER))
		APageFooter = CDbl(reg.GetValue("PageFooter", DEFAULT_PAGE_FOOTER))

		AFontSize = CInt(reg.GetValue("FontSize", DEFAULT_FONT_SIZE))
		AFontFamily = CStr(reg.GetValue("FontFamily", "Times New Roman"))

		' Util.ParseGuid receives the text written by Util.FormatGuid, or an empty default when
		' the name is missing.
		ALastDeptor = Util.ParseGuid(CStr(reg.GetValue("LastDebtorGuid", String.Empty)))
		ALastProcedure = Util.ParseGuid(CStr(reg.GetValue("LastProcedureGuid", String.Empty)))
		ALastLogin = CStr(reg.GetValue("LastLogin", PREDEFINED_ADMIN))
		APasswdHash = CStr(reg.GetValue("PasswdHash", String.Empty))
		AIsAutoLogin = CBool(reg.GetValue("IsAutoLogin", False))
		ALastManager = Util.ParseGuid(CStr(reg.GetValue("LastManagerGuid", String.Empty)))
		AAWTop = CInt(reg.GetValue("AAWTop", 0))
		AAWLeft = CInt(reg.GetValue("AAWLeft", 0))
		AAWWidth = CInt(reg.GetValue("AAWWidth", 0))
		AAWHeight = CInt(reg.GetValue("AAWHeight", 0))
		ASomeContactInPackage = CBool(reg.GetValue("ASomeContactInPackage", True))
		AParagraphMargin = CInt(reg.GetValue("AParagraphMargin", DEFAULT_PARAGRAPH_MARGIN))

		AAdvGraphicView = CBool(reg.GetValue("AAdvGraphicView", True))

		APrintSecretary = CBool(reg.GetValue("APrintSecretary", False))
		AGroupAccountCategory = CBool(reg.GetValue("AGroupAccountCategory", True))
		AGroupAward = CBool(reg.GetValue("AGroupAward", True))
		AGroupCreditorCurClaim = CBool(reg.GetValue("AGroupCreditorCurClaim", True))
		AGroupObjectsKM = CBool(reg.GetValue("AGroupObjectsKM", True))
		ARegistryOff = CBool(reg.GetValue("ARegistryOff", True))

		AVAT = CBool(reg.GetValue("AVAT", True))

		TakeSoldPrice = CBool(reg.GetValue("TakeSoldPrice", True))
		AdvancedVU = CBool(reg.GetValue("AdvancedVU", True))

		' Управляющий ' НП
		ManReportNShowExpenseSection = CBool(reg.GetValue("ManReportNShowExpenseSection", True))
		ManReportNShowCurrentClaimsSection = CBool(reg.GetValue("ManReportNShowCurrentClaimsSection", True))
		ManReportNShowActionReportSection = CBool(reg.GetValue("ManReportNShowActionReportSection", True))
		ManReportNShowCompleteMeetingsSection = CBool(reg.GetValue("ManReportNShowCompleteMeetingsSection", True))
		ManReportNShowOtherDataSection = CBool(reg.GetValue("ManReportNShowOtherDataSection", True))
		ManReportNShowSubsidiarySection = CBool(reg.GetValue("ManReportNShowSubsidiarySection", True))
		ManReportNShowMailsSection = CBool(reg.GetValue("ManReportNShowMailsSection", True))

		' Управляющий ' КП
		ManReportKPShowCurrentClaimsSection = CBool(reg.GetValue("ManReportKPShowCurrentClaimsSection", True))
		ManReportKPShowActionReportSection = CBool(reg.GetValue("ManReportKPShowActionReportSection", True))
		ManReportKPShowCompleteMeetingsSection = CBool(reg.GetValue("ManReportKPShowCompleteMeetingsSection", True))
		ManReportKPShowOtherDataSection = CBool(reg.GetValue("ManReportKPShowOtherDataSection", True))
		ManReportKPShowMailsSection = CBool(reg.GetValue("ManReportKPShowMailsSection", True))
		ManReportKPShowExceptionsFromKMSection = CBool(reg.GetValue("ManReportKPShowExceptionsFromKMSection", True))

		' Управляющий ' РД
		ManReportRDShowMaritalStatusDebtor = CBool(reg.GetValue("ManReportRDShowMaritalStatusDebtor", False))
		ManReportRDShowExpenseSection = CBool(reg.GetValue("ManReportRDShowExpenseSection", True))
		ManReportRDShowActionReportSection = CBool(reg.GetValue("ManReportRDShowActionReportSection", True))
		ManReportRDShowCompleteMeetingsSection = CBool(reg.GetValue("ManReportRDShowCompleteMeetingsSection", True))
		ManReportRDShowMailsSection = CBool(reg.GetValue("ManReportRDShowMailsSection", True))
		ManReportRDShowOtherDataSection = CBool(reg.GetValue("ManReportRDShowOtherDataSection", True))

		' Управляющий ' РИ
		ManReportRIShowProcedureDuration = CBool(reg.GetValue("ManReportRIShowProcedureDuration", False))
		ManReportRIShowMaritalStatusDebtor = CBool(reg.GetValue("ManReportRIShowMaritalStatusDebtor", False))
		ManReportRIShowDebtorBankCards = CBool(reg.GetValue("ManReportRIShowDebtorBankCards", False))
		ManReportRIShowReceiptsToMainAccount = CBool(reg.GetValue("ManReportRIShowReceiptsToMainAccount", False))
		ManReportRIShowCashReceipts = CBool(reg.GetValue("ManReportRIShowCashReceipts", False))
		ManReportRIShowLivingWageSection = CBool(reg.GetValue("ManReportRIShowLivingWageSection", True))
		ManReportRIShowCostsOfProcedure = CBool(reg.GetValue("ManReportRIShowCostsOfProcedure", False))
		ManReportRIShowActionReportSection = CBool(reg.GetValue("ManReportRIShowActionReportSection", True))
		ManReportRIShowCompleteMeetingsSection = CBool(reg.GetValue("ManReportRIShowCompleteMeetingsSection", True))
		ManReportRIShowMailsSection = CBool(reg.GetValue("ManReportRIShowMailsSection", True))
		ManReportRIShowOtherDataSection = CBool(reg.GetValue("ManReportRIShowOtherDataSection", True))

		' Управляющий ' УД
		ManReportUDShowProcedureDuration = CBool(reg.GetValue("ManReportUDShowProcedureDuration", False))
		ManReportUDShowMaritalStatusDebtor = CBool(reg.GetValue("ManReportUDShowMaritalStatusDebtor", False))
		ManReportUDShowDebtorBankCards = CBool(reg.GetValue("ManReportUDShowDebtorBankCards", False))
		ManReportUDShowReceiptsToMainAccount = CBool(reg.GetValue("ManReportUDShowReceiptsToMainAccount", False))
		ManReportUDShowCashReceipts = CBool(reg.GetValue("ManReportUDShowCashReceipts", False))
		ManReportUDShowLivingWageSection = CBool(reg.GetValue("ManReportUDShowLivingWageSection", True))
		ManReportUDShowCostsOfProcedure = CBool(reg.GetValue("ManReportUDShowCostsOfProcedure", False))
		ManReportUDShowActionReportSection = CBool(reg.GetValue("ManReportUDShowActionReportSection", True))
		ManReportUDShowCompleteMeetingsSection = CBool(reg.GetValue("ManReportUDShowCompleteMeetingsSection", True))
		ManReportUDShowMailsSection = CBool(reg.GetValue("ManReportUDShowMailsSection", True))
		ManReportUDShowOtherDataSection = CBool(reg.GetValue("ManReportUDShowOtherDataSection", True))

		' Управляющий ' ОД
		ManReportODShowCurrentClaimsSection = CBool(reg.GetValue("ManReportODShowCurrentClaimsSection", True))
		ManReportODShowActionReportSection = CBool(reg.GetValue("ManReportODShowActionReportSection", True))
		ManReportODShowCompleteMeetingsSection = CBool(reg.GetValue("ManReportODShowCompleteMeetingsSection", True))
		ManReportODShowOtherDataSection = CBool(reg.GetValue("ManReportODShowOtherDataSection", True))
		ManReportODShowMailsSection = CBool(reg.GetValue("ManReportODShowMailsSection", True))
		ManReportODShowExceptionsFromKMSection = CBool(reg.GetValue("ManReportODShowExceptionsFromKMSection", True))

		AOrderByDateAccountTrans = CBool(reg.GetValue("AOrderByDateAccountTrans", False))
		AOrderByAccountTrans = CBool(reg.GetValue("AOrderByAccountTrans", True))
		AOrderByCategoryAccountTrans = CBool(reg.GetValue("AOrderByCategoryAccountTrans", False))
		AIsUnitThousand = CBool(reg.GetValue("AIsUnitThousand", True))
		AIsUnitThousandPhysical = CBool(reg.GetValue("AIsUnitThousandPhysical", False))
		' The default is the string 0, which converts to EnvelopeFromEnum.Manager. A stored
		' integer converts to the member with that value.
		EnvelopeFrom = CType(reg.GetValue("EnvelopeFrom", "0"), EnvelopeFromEnum)

		ALeftPanelWidth = CInt(reg.GetValue("ALeftPanelWidth", 232))
		ALeftTplPnlWidth = CInt(reg.GetValue("ALeftTplPnlWidth", 162))
		AShowTplPnl = CBool(reg.GetValue("AShowTplPnl", True))
		ATplWindowWidth = CInt(reg.GetValue("TplWindowWidth", 900))
		ATplWindowHeight = CInt(reg.GetValue("TplWindowHeight", 568))
		ATplWindowLeft = CInt(reg.GetValue("TplWindowLeft", -1))
		ATplWindowTop = CInt(reg.GetValue("TplWindowTop", -1))

		AIntegrationPEP = CBool(reg.GetValue("AIntegrationPEP", False))
		ASaveLog = CBool(reg.GetValue("ASaveLog", True))
		ARegistryShowArch = CBool(reg.GetValue("ARegistryShowArch", True))
		ARegistryBShowArch = CBool(reg.GetValue("ARegistryBShowArch", True))
		AManagerProcedureShowClosed = CBool(reg.GetValue("AManagerProcedureShowClosed", False))
		ACheckMessageAction = CBool(reg.GetValue("ACheckMessageAction", True))
		AMessageDays = CInt(reg.GetValue("AMessageActionDays", 5))
		ACheckMsgPerDay = CBool(reg.GetValue("ACheckMsgActionPerDay", True))
		ACheckAmaNews = CBool(reg.GetValue("ACheckAmaNews", True))
		ACheckAmaQueryPerfomed = CBool(reg.GetValue("ACheckAmaQueryPerfomed", True))
		AAMANewsLastNumber = CInt(reg.GetValue("AAMANewsLastNumber", 0))

		ABudgetWindowWidth = CInt(reg.GetValue("BudgetWindowWidth", 900))
		ABudgetWindowHeight = CInt(reg.GetValue("BudgetWindowHeight", 568))
		' Not stored on its own; in this method it is set equal to the last manager read just
		' above.
		LastManagerRegister = ALastManager
		AShowCreditorPercentsInBulletins = CBool(reg.GetValue("AShowCreditorPercentsInBulletins", Not g_IsProPlus))
		AdvancedQueue1 = CBool(reg.GetValue("AdvancedQueue1", True))
		AdvancedQueue2 = CBool(reg.GetValue("AdvancedQueue2", True))
		AdvancedQueue3 = CBool(reg.GetValue("AdvancedQueue3", True))
		AdvancedQueue4 = CBool(reg.GetValue("AdvancedQueue4", True))

		ADocTplWindowWidth = CInt(reg.GetValue("DocTplWindowWidth", 802))
		ADocTplWindowHeight = CInt(reg.GetValue("DocTplWindowHeight", 578))
		ALastTplProcedure = Util.ParseGuid(CStr(reg.GetValue("LastTplProcedureGuid", String.Empty)))
		ATplSection = CStr(reg.GetValue("TplSection", String.Empty))
		AActionTplWindowWidth = CInt(reg.GetValue("ActionTplWindowWidth", 632))
		AActionTplWindowHeight = CInt(reg.GetValue("ActionTplWindowHeight", 513))
		AIsExpandMassa = CBool(reg.GetValue("AIsExpandMassa", False))

		AUseMorpher = CBool(reg.GetValue("AUseMorpher", True))

		ANewConfig = CBool(reg.GetValue("ANewConfig", False))
		LastAMAVersion = CStr(reg.GetValue("LastAMAVersion", ""))

		AUseProxy = CBool(reg.GetValue("AUseProxy", False))
		AProxyServer = CStr(reg.GetValue("AProxyServer", ""))
		AProxyPort = CInt(reg.GetValue("AProxyPort", 0))
		AProxyLogin = CStr(reg.GetValue("AProxyLogin", ""))

		' SaveSettings writes neither ALinkAnalytics nor ALinkArbitr. During construction
		' SetDataMartApiLink later replaces the analytics value, so the registry value read here
		' lasts only until then.
		ALinkAnalytics = CStr(reg.GetValue("ALinkAnalytics", m_linkProbili))
		ALinkArbitr = CStr(reg.GetValue("ALinkArbitr", m_linkArbitr))

		' The current field value is the default, so a missing name keeps whatever the object
		' already holds.
		ASearchInLookupOnAnalytics = CBool(reg.GetValue("ASearchInLookupOnAnalytics", ASearchInLookupOnAnalytics))

		ALastUserEmail = CStr(reg.GetValue("ALastUserEmail", String.Empty))

		ADordadorLogin = CStr(reg.GetValue("ADordadorLogin", String.Empty))
		ADordadorPassword = Util.DecriptStringDPAPI(CStr(reg.GetValue("ADordadorPassword", String.Empty)))
		ADordadorContract = CStr(reg.GetValue("ADordadorContract", String.Empty))
		AGenerateDocsInHtml = CBool(reg.GetValue("AGenerateDocsInHtml", False))

		AMailRegistryTypePayment = CStr(reg.GetValue("AMailRegistryTypePayment", String.Empty))
		AMailRegistryTypeEnvelope = CStr(reg.GetValue("AMailRegistryTypeEnvelope", String.Empty))
		AMailRegistryShippingPoint = CStr(reg.GetValue("AMailRegistryShippingPoint", String.Empty))

		AShowManagerTaskPanel = CBool(reg.GetValue("AShowManagerTaskPanel", False))
		ABackgroundDownloadUpdate = CBool(reg.GetValue("ABackgroundDownloadUpdate", True))

		Try
			' Worked cases: 3.14.2 has major 3, equal to 3, and minor 14, below 15, so the flag is
			' forced True. 3.15.0 or 4.0 keep the stored value, and an empty version forces True.
			' Text that System.Version cannot parse, such as abc or a single number, throws inside
			' the Try and leaves the stored value.
			If Not String.IsNullOrEmpty(LastAMAVersion) Then
				Dim lastAmaVersionVer As Version = New Version(LastAMAVersion)

				Dim checkVersion As Version = New Version(3, 15)

				If lastAmaVersionVer.Major < checkVersion.Major OrElse (lastAmaVersionVer.Major = checkVersion.Major AndAlso lastAmaVersionVer.Minor < checkVersion.Minor) Then
					ABackgroundDownloadUpdate = True
				End If
			Else
				ABackgroundDownloadUpdate = True
			End If
		Catch ex As Exception

		End Try

		AShowReportPreviewWarning = CBool(reg.GetValue("AShowReportPreviewWarning", True))
		AShowReportPreviewWarning32800 = CBool(reg.GetValue("AShowReportPreviewWarning32800", True))

		ASearchProceduresFromStrBegin = CBool(reg.GetValue("ASearchProceduresFromStrBegin", False))

		AShowProcedureContinueHistory = CBool(reg.GetValue("AShowProcedureContinueHistory", False))

		DashesInTablesReportAuIfEmpty = CBool(reg.GetValue("DashesInTablesReportAuIfEmpty", True))

		ATypicalManagerReportFormRD = CBool(reg.GetValue("ATypicalManagerReportFormRD", False))
		ATypicalManagerReportFormRI = CBool(reg.GetValue("ATypicalManagerReportFormRI", False))

		ARegisterFromDatamart = CBool(reg.GetValue("ARegisterFromDatamart", True))
		ARegisterFromEfir = CBool(reg.GetValue("ARegisterFromEfir", True))

		Try
			' Only a non-empty string is deserialized. On failure the error is logged and the
			' current ReportPreviewFont stays.
			Dim fontSerialize As String = CStr(reg.GetValue("ReportPreviewFont", String.Empty))
			If Not String.IsNullOrEmpty(fontSerialize) Then
				ReportPreviewFont = Newtonsoft.Json.JsonConvert.DeserializeObject(Of FontModel)(fontSerialize)
			End If
		Catch ex As Exception
			log.Error("Произошла ошибка при получении настроек шрифта для превью отчёта из реестра", ex)
		End Try

		Dim password As String = String.Empty
		' A decoding failure is logged and leaves an empty proxy password; the rest of the restore
		' goes on.
		Try
			password = Util.DecriptString(CStr(reg.GetValue("AProxyPassword", "")))
		Catch ex As Exception
			log.Error("Ошибка при дешифровании пароля прокси", ex)
		End Try
		AProxyPassword = password
		AUseIE = CBool(reg.GetValue("AUseIE", False))

		AUseOtherProgramForDoc = CBool(reg.GetValue("AUseOtherProgramForDoc", False))

		SaveDocumentInDocumentArchive = CBool(reg.GetValue("SaveDocumentInDocumentArchive", False))

		DoNotShowMessageAboutCountryInRegistry = CBool(reg.GetValue("DoNotShowMessageAboutCountryInRegistry", False))

		DoNotShowMessageAboutCountryInRegistryBuilding = CBool(reg.GetValue("DoNotShowMessageAboutCountryInRegistryBuilding", False))

		DoNotShowCreditorsNotificationListWillNotSaved = CBool(reg.GetValue("DoNotShowCreditorsNotificationListWillNotSaved", False))

		DoNotShowNotFoundRosreestrForNewMeeting = CBool(reg.GetValue("DoNotShowNotFoundRosreestrForNewMeeting", False))

		DoNotShowOwnerInfoWillClear = CBool(reg.GetValue("DoNotShowOwnerInfoWillClear", False))

		DoNotShowEfrsbMessageSettingsInfo = CBool(reg.GetValue("DoNotShowEfrsbMessageSettingsInfo", False))

		AOtherProgramPath = CStr(reg.GetValue("AOtherProgramPath", String.Empty))

		AConsiderTransferAccountTransactionsInTotalSum = CBool(reg.GetValue("AConsiderTransferAccountTransactionsInTotalSum", True))

		AShowInitialSaldo = CBool(reg.GetValue("AShowInitialSaldo", False))
		ShowWarningAboutTransferSumsInManagerFinReport = CBool(reg.GetValue("ShowWarningAboutTransferSumsInManagerFinReport", True))
		ShowWarningAboutInitialSaldo = CBool(reg.GetValue("ShowWarningAboutInitialSaldo", True))
		ShowWarningAboutSubstitutionOfDataInTheApplication = CBool(reg.GetValue("ShowWarningAboutSubstitutionOfDataInTheApplication", True))
		ShowWarningAboutCheckingDataReport = CBool(reg.GetValue("ShowWarningAboutCheckingDataReport", True))
		ShowWarningFromManagerIO = CBool(reg.GetValue("ShowWarningFromManagerIO", True))
		ShowWarning410RegistryCurrent = CBool(reg.GetValue("ShowWarning410RegistryCurrent", True))
		ShowWarning410ManagerReportAboutClaimHistories = CBool(reg.GetValue("ShowWarning410ManagerReportAboutClaimHistories", True))
		ShowInfoAboutOpenOutcomeFromCreditorClaimProps = CBool(reg.GetValue("ShowInfoAboutOpenOutcomeFromCreditorClaimProps", True))
		ShowInfoAboutPassportInfoInGIBDD = CBool(reg.GetValue("ShowInfoAboutPassportInfoInGIBDD", True))
		ShowWarningAboutUnconfirmedTransactionsInManagerFinReport = CBool(reg.GetValue("ShowWarningAboutUnconfirmedTransactionsInManagerFinReport", True))

		UnionPacketRequestSettings.IsHighlightData = CBool(reg.GetValue("DebtorSpousePacketRequestSettings.IsHighlightData", True))
		UnionPacketRequestSettings.IsAttachMarrigeDivorceCertificate = CBool(reg.GetValue("DebtorSpousePacketRequestSettings.IsAttachMarrigeDivorceCertificate", True))
		UnionPacketRequestSettings.IsAttachDebtorPassport = CBool(reg.GetValue("DebtorSpousePacketRequestSettings.IsAttachDebtorPassport", False))
		UnionPacketRequestSettings.IsAttachCourtAct = CBool(reg.GetValue("DebtorSpousePacketRequestSettings.IsAttachCourtAct", True))
		UnionPacketRequestSettings.IsAttachManagerSign = CBool(reg.GetValue("DebtorSpousePacketRequestSettings.IsAttachManagerSign", True))
		UnionPacketRequestSettings.IsAttachSpousesPassportData = CBool(reg.GetValue("DebtorSpousePacketRequestSettings.IsAttachSpousesPassportData", False))
		UnionPacketRequestSettings.IsAttachChildPassportData = CBool(reg.GetValue("DebtorSpousePacketRequestSettings.IsAttachChildPassportData", False))
		UnionPacketRequestSettings.IsAttachChildCertificate = CBool(reg.GetValue("DebtorSpousePacketRequestSettings.IsAttachChildCertificate", True))
		' The default font text is a CSS-style family list with its first name quoted. FontSize is
		' converted with CShort, so a stored number outside the Short range throws and
		' RestoreSettings falls back to first-run defaults.
		UnionPacketRequestSettings.FontFamily = CStr(reg.GetValue("DebtorSpousePacketRequestSettings.FontFamily", """Times New Roman"", Times, serif"))
		UnionPacketRequestSettings.FontSize = CShort(reg.GetValue("DebtorSpousePacketRequestSettings.FontSize", 10))
		UnionPacketRequestSettings.UseJuridicalAddress = CBool(reg.GetValue("DebtorSpousePacketRequestSettings.UseJuridicalAddress", True))
		UnionPacketRequestSettings.UsePostAddress = CBool(reg.GetValue("DebtorSpousePacketRequestSettings.UsePostAddress", False))
		UnionPacketRequestSettings.AddPostAddressToRequest = CBool(reg.GetValue("DebtorSpousePacketRequestSettings.AddPostAddressToRequest", False))

		UnionPacketRequestSettings.IsAttachManagerPassportCopy = CBool(reg.GetValue("BankPacketRequestSettings.IsAttachManagerPassportCopy", True))
		UnionPacketRequestSettings.IsAttachDebtorPassportCopy = CBool(reg.GetValue("BankPacketRequestSettings.IsAttachDebtorPassportCopy", False))
		UnionPacketRequestSettings.IsAttachSpousesPassportCopy = CBool(reg.GetValue("BankPacketRequestSettings.IsAttachSpousesPassportCopy", False))

		UseOldPacketRequest = CBool(reg.GetValue("UseOldPacketRequest", False))

		AMonitoringProceduresTabsView = CStr(reg.GetValue("MonitoringProceduresTabsView", String.Empty))

		' Uses an empty default when the name is missing; the helper below turns that into one
		' month from today.
		Dim sDate As String = CStr(reg.GetValue("NextMaintenanceRunDate", String.Empty))
		SaveEfrsbMaintenanceNextRunData(sDate)

		' Runs last, so a version migration can override the proxy values just read.
		UpdateSettings(LastAMAVersion)
	End Sub

	''' <summary>
	''' Прочитать из реестра, на каком компе запущен абедо.
	''' </summary>
	Private Sub SetABEDO()
		Dim ExchangePath As String = String.Empty
		' Reads exchangePath from the machine key formed from SOFTWARE, the company registry name
		' and abedo. ABEDO ends up True only when that path is non-empty and IsShowABEDO on the
		' IAMAPSettings view is True. DirectCast throws if CommonSettings.AMASettings does not
		' implement that interface.
		Dim reg As RegistryKey = Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\" & COMPANY_NAME_REGISTRY & "\" & "abedo", False)
		If reg IsNot Nothing Then
			ExchangePath = CStr(reg.GetValue("exchangePath", String.Empty))
			reg.Close()
		End If

		ABEDO = DirectCast(CommonSettings.AMASettings, IAMAPSettings).IsShowABEDO AndAlso Not String.IsNullOrEmpty(ExchangePath)
	End Sub

	Private Sub SaveEfrsbMaintenanceNextRunData(sDate As String)
		' Rules: the text must be exactly dd.MM.yyyy in the invariant culture. A parsed date later
		' than one month from today is pulled back to that limit, while an earlier date, even a
		' past one, is kept. A missing or malformed value also yields one month from today.
		If Not String.IsNullOrEmpty(sDate) Then
			Dim dateResult As Date = Date.MinValue

			If Date.TryParseExact(sDate, "dd.MM.yyyy", Globalization.CultureInfo.InvariantCulture, Globalization.DateTimeStyles.None, dateResult) Then
				NextMaintenanceRunDate = dateResult

				If NextMaintenanceRunDate > Date.Now.Date.AddMonths(1) Then
					NextMaintenanceRunDate = Date.Now.Date.AddMonths(1)
				End If
			Else
				NextMaintenanceRunDate = Date.Now.AddMonths(1).Date

				Return
			End If
		Else
			NextMaintenanceRunDate = Date.Now.AddMonths(1).Date

			Return
		End If
	End Sub

	''' <summary>
	''' Очищает содержимое временного каталога
	''' </summary>
	Public Sub EmptyFolder(ByVal TempFolder As String)
		' Inside this method, TempFolder is the parameter, not the property of the same name, and
		' the folder must exist, since GetDirectories and GetFiles throw otherwise. Subfolders are
		' deleted recursively first, then files, and each failure is swallowed so one locked item
		' does not stop the rest. Files with the extension .png are kept; the comparison is
		' ordinal and case-sensitive, so a file ending in .PNG is deleted.
		Dim sCurFile As String
		Dim arFilesDirs As New ArrayList
		arFilesDirs.AddRange(System.IO.Directory.GetDirectories(TempFolder))
		For Each sCurFile In arFilesDirs
			Try
				System.IO.Directory.Delete(sCurFile, True)
			Catch
			End Try
		Next
		arFilesDirs.Clear()
		arFilesDirs.AddRange(System.IO.Directory.GetFiles(TempFolder, "*.*"))
		For Each sCurFile In arFilesDirs
			Try
				If Not String.Equals(System.IO.Path.GetExtension(sCurFile), ".png") Then
					System.IO.File.Delete(sCurFile)
				End If
			Catch
			End Try
		Next
	End Sub

	''' <summary>
	''' проверка соединения
	''' </summary>
	''' <param name="Url"></param>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Shared Function VerifyingAccessLink(Optional Url As String = "") As Boolean
		' Uses the singleton's proxy fields. Any exception, including one raised while building
		' Instance, is logged and reported as False. With an empty Url the call goes on to the
		' license server check described at the other overload.
		Try
			Return VerifyingAccessLink(Instance.AUseProxy, Instance.AProxyServer, Instance.AProxyPort.ToString(), Instance.AProxyLogin, Instance.AProxyPassword, Url)
		Catch ex As Exception
			log.ErrorFormat("Ошибка при проверке соединения: {0} ", ex.Message)
			Return False
		End Try
	End Function

	''' <summary>
	''' проверка соединения
	''' </summary>
	''' <returns></returns>
	''' <remarks></remarks>
	Public Shared Function VerifyingAccessLink(useProxy As Boolean, proxyServer As String, proxyPort As String, proxyLogin As String, proxyPassword As String, Optional Url As String = "") As Boolean
		' An empty Url selects the license server check and sends the body Y; an explicit Url is
		' checked with no body. An unparsable proxyPort leaves port 0. A call with an empty Url
		' may first make ServerLicenseUrl probe its candidates, but that probing passes explicit
		' URLs, so it never comes back here with an empty one.
		Dim postData As String = Nothing
		If String.IsNullOrEmpty(Url) Then
			Url = Instance.ServerLicenseUrl & "?action=verifyingAccessLink"
			postData = "Y"
		End If

		Dim Timeout As Integer = Instance.TimeoutConnection
		If useProxy Then
			Dim port As Integer = 0
			Integer.TryParse(proxyPort, port)
			Dim webProxy As System.Net.WebProxy = Connection.Instance.GetProxy(proxyServer, port, proxyLogin, proxyPassword)

			Return Connection.Instance.IsAvailable(Url, Timeout, postData, webProxy)
		Else
			Return Connection.Instance.IsAvailable(Url, Timeout, postData)
		End If
	End Function

	''' <summary>
	''' Настройки по умолчанию при первом запуске
	''' </summary>
	Protected Sub SetFirstRunSettings()
		' Marks the first run and assigns a subset of the fields; the rest keep their initializers
		' or any value read before a failed restore. The maintenance date is set fourteen days
		' ahead here, while the other paths use one month. SetDefaultSettings_2_3_11 seeds the
		' proxy fields from the Windows Internet Settings.
		m_okFirstRun = True
		ASection = String.Empty
		AWindowWidth = 1024
		AWindowHeight = 740
		AWindowLeft = 0
		AWindowTop = 0
		AWindowMaximized = True
		ANewPostAddressForm = False
		AAskBeforeExit = False
		AShowPanel = True
		ARightPanel = False
		APageTop = DEFAULT_PAGE_TOP
		APageLeft = DEFAULT_PAGE_LEFT
		APageBottom = DEFAULT_PAGE_BOTTOM
		APageRight = DEFAULT_PAGE_RIGHT
		APageHeader = DEFAULT_PAGE_HEADER
		APageFooter = DEFAULT_PAGE_FOOTER
		ALastUpdate = DateTime.Now
		AFontSize = DEFAULT_FONT_SIZE
		AFontFamily = DEFAULT_FONT_FAMILY
		ALastDeptor = Guid.Empty
		ALastProcedure = Guid.Empty
		ALastLogin = PREDEFINED_ADMIN
		APasswdHash = String.Empty
		AIsAutoLogin = False
		ALastManager = Guid.Empty
		AParagraphMargin = DEFAULT_PARAGRAPH_MARGIN
		ALeftPanelWidth = 232
		ALeftTplPnlWidth = 162
		AShowTplPnl = True
		APrintSecretary = False
		AGroupAccountCategory = True
		AGroupAward = True
		AGroupCreditorCurClaim = True
		AGroupObjectsKM = True
		ARegistryOff = True
		AVAT = True
		TakeSoldPrice = True
		AdvancedVU = True
		AOrderByDateAccountTrans = False
		AOrderByAccountTrans = True
		AOrderByCategoryAccountTrans = False
		AIsUnitThousand = True
		AIsUnitThousandPhysical = False
		ATplWindowWidth = 900
		ATplWindowHeight = 568
		ATplWindowLeft = -1
		ATplWindowTop = -1
		ABudgetWindowWidth = 900
		ABudgetWindowHeight = 568
		AShowCreditorPercentsInBulletins = Not g_IsProPlus
		AdvancedQueue1 = True
		AdvancedQueue2 = True
		AdvancedQueue3 = True
		AdvancedQueue4 = True
		ADocTplWindowWidth = 802
		ADocTplWindowHeight = 578
		ALastTplProcedure = Guid.Empty
		ATplSection = String.Empty
		AActionTplWindowWidth = 632
		AActionTplWindowHeight = 513
		AIsExpandMassa = False
		AUseMorpher = True
		ANewConfig = False
		ALinkAnalytics = m_linkProbili
		ALinkArbitr = m_linkArbitr
		ASearchInLookupOnAnalytics = True
		AShowManagerTaskPanel = False
		NextMaintenanceRunDate = DateTime.Now.AddDays(14).Date
		ABEDO = False
		AManagerTaskOpened = False
		SetDefaultSettings_2_3_11()
	End Sub

	''' <summary>
	''' Обновляет настройки при переходе со старой версии
	''' </summary>
	Public Sub UpdateSettings(ByVal lastamaversion As String)
		' Migration runs only when the stored version is below both the running version and
		' 2.3.11. For example, 2.3.5 under a newer build reseeds the proxy fields, while 2.3.11 or
		' later changes nothing. If AMAVersion yields no Version for the stored text, nothing
		' happens.
		Dim lastVersion As Version = New AMAVersion(lastamaversion).Version
		If lastVersion IsNot Nothing Then
			Dim currentVersion As Version = New AMAVersion(PRODUCT_VERSION_FULL).Version
			If lastVersion < currentVersion AndAlso lastVersion < New AMAVersion("2.3.11").Version Then
				SetDefaultSettings_2_3_11()
			End If
		End If
	End Sub

	''' <summary>
	''' Настройки прокси по умолчанию (берутся из настроек Internet Explorer)
	''' </summary>
	Public Sub SetDefaultSettings_2_3_11()
		' Reads ProxyServer from the current user's Windows Internet Settings. Trace: host:8080
		' splits into two parts, so the proxy is enabled with server host and port 8080. A
		' per-protocol list such as http=a:1;https=b:2 splits into three parts and is ignored, as
		' are entries naming localhost or the loopback address. Whenever no proxy is taken, the
		' proxy is disabled and its server and port are cleared.
		Dim reg As RegistryKey = Registry.CurrentUser.OpenSubKey("Software\Microsoft\Windows\CurrentVersion\Internet Settings", False)
		Dim ieProxyServer As String = Nothing
		If reg IsNot Nothing Then
			ieProxyServer = CStr(reg.GetValue("ProxyServer"))
		End If

		Dim isProxySet As Boolean = False
		If Not String.IsNullOrEmpty(ieProxyServer) Then
			Dim parts As String() = ieProxyServer.Split(":"c)
			If parts.Length = 2 AndAlso Not parts(0).Contains("localhost") AndAlso Not parts(0).Contains("127.0.0.1") Then
				AUseProxy = True
				AProxyServer = parts(0)
				AProxyPort = CInt(parts(1))
				isProxySet = True
			End If
		End If

		If Not isProxySet Then
			AUseProxy = False
			AProxyServer = String.Empty
			AProxyPort = 0
		End If

		' Login, password and the browser flag are cleared in every case, whether or not a proxy
		' was detected.
		AProxyLogin = String.Empty
		AProxyPassword = String.Empty
		AUseIE = False
	End Sub

	''' <summary>
	''' Built on each read. The result ends with a backslash and serves as a relative key path under
	''' both HKLM and HKCU.
	''' </summary>
	Public ReadOnly Property ApplicationRegistryKey As String
		Get
			Dim sb As New StringBuilder()
			sb.Append("SOFTWARE\").Append(COMPANY_NAME_REGISTRY)
			sb.Append("\Помощник Арбитражного Управляющего\1.0\")
			Return sb.ToString()
		End Get
	End Property

	Public ReadOnly Property SectionsRegistryKey As String
		Get
			Return "Sections\"
		End Get
	End Property
End Class
End Namespace
