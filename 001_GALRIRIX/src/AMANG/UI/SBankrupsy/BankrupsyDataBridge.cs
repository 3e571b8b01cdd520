/*
 * Builds the bankruptcy report model as JSON from static state that callers must set first
 * (CFinAnalysis, FavVariables, Periods), and stores the edited report back on the analysis.
 * FeelModel is the entry point. It serializes a fresh BankrupsyModel through FillModel, whose
 * Fill* helpers each read one piece of that state. When the analysis already holds report JSON,
 * the stored conclusion and deals sections replace the generated ones. SetReportToDb writes report
 * JSON into CFinAnalysis.BankrupsyJson and saves the analysis through the application facade, and
 * FeelModel later reads that property back.
 */
using System;
using System.Collections.Generic;
using System.Linq;
using GALRIRIX.BLL;
using System.Web.Script.Serialization;
using log4net;
using GALRIRIX.UIKernel;

namespace GALRIRIX.AMANG.UI.SBankrupsy
{
    public class BankrupsyDataBridge
    {
        #region fields
        /// <summary>
        /// Static logger shared by every call; SetReportToDb writes save failures to it at error
        /// level.
        /// </summary>
        public static ILog _log = LogManager.GetLogger(typeof(BankrupsyDataBridge));
        #endregion

        /// <summary>
        /// The current analysis, which must be set before any other member is used:
        /// IsBankrupsyDataAreEmpty, the debtor, period and step sections and SetReportToDb all
        /// dereference it.
        /// </summary>
        public static CFinAnalysis CFinAnalysis { get; set; }
        /// <summary>
        /// Case details (manager, court, SRO, place and dates) read by the Fill* section builders;
        /// it must be set before FillModel runs.
        /// </summary>
        public static FinAnalysisVariables FavVariables { get; set; }
        /// <summary>
        /// Periods of the analysis. FillDebtorDebt sums over them and FillSinglePeriodData emits
        /// one entry per period in this order, so an empty list gives zero debt and no period
        /// entries.
        /// </summary>
        public static IList<CPeriod> Periods { get; set; }
        /// <summary>
        /// Holds the JSON FeelModel last returned, copied from _reportContent at the end of each
        /// call.
        /// </summary>
        public static string ReportContent { get; set; }
        private static string _reportContent;
        /// <summary>
        /// True when the stored report JSON is null or empty, which sends FeelModel down the
        /// plain-generation path.
        /// </summary>
        public static bool IsBankrupsyDataAreEmpty
        {
            get
            {
                return string.IsNullOrEmpty(CFinAnalysis.BankrupsyJson);
            }
        }

        /// <summary>
        /// Returns the report JSON for the page. With stored JSON, the model is regenerated from
        /// current data and then ПризнакиПред, ПризнакиФикт and Сделки are copied over from the
        /// stored object. Those three sections therefore survive a regeneration, while every other
        /// section reflects the current analysis.
        /// </summary>
        public static string FeelModel()
        {
            if (IsBankrupsyDataAreEmpty)
            {
                _reportContent = FillModel();
            }
            else
            {
                var originalJson = RestoreBankrupsyDataFromDb();
                var generatedJson = FillModel();
                var ss = new JavaScriptSerializer();

                // Deserializing into loose dictionaries lets individual top-level sections be
                // swapped without knowing BankrupsyModel's shape; JSON that is not an object gives
                // null here.
                var originalJsonDict = ss.DeserializeObject(originalJson) as Dictionary<string, object>;

                var generatedJsonDict = ss.DeserializeObject(generatedJson) as Dictionary<string, object>;

                // If either side is not a JSON object, the generated dictionary is serialized as
                // is. The stored object must contain all three keys, otherwise the dictionary
                // indexer throws KeyNotFoundException.
                if (generatedJsonDict != null && originalJsonDict != null)
                {
                    generatedJsonDict["ПризнакиПред"] = originalJsonDict["ПризнакиПред"];
                    generatedJsonDict["ПризнакиФикт"] = originalJsonDict["ПризнакиФикт"];
                    generatedJsonDict["Сделки"] = originalJsonDict["Сделки"];
                }

                _reportContent = ss.Serialize(generatedJsonDict);
            }
            ReportContent = _reportContent;
            
            return _reportContent;
        }

        /// <summary>
        /// Same model as the parameterless overload, but the deals section is set from the caller's
        /// list.
        /// </summary>
        public static string FillModel(List<Сделки> сделки)
        {
            var model = new BankrupsyModel
                            {
                                highlightReplacement = false,
                                АУ = FillAmaData(),
                                СРО = FillSroData(),
                                Суд = FillCourtData(),
                                CоставлениеЗаключения = FillConclusionsData(),
                                ДелоОБанкротстве = FillCaselData(),
                                Должник = FillDebtporData(),
                                Сделки = сделки,
                                ПериодИсследования = FillObservationPeriodData(),
                                РазмерЕдиничногоПериода = CFinAnalysis.Step.ToString(),
                                ЕдиничныйПериод = FillSinglePeriodData(),
                                ПризнакиПред = FillPredConclusions(),
                                ПризнакиФикт = FillFictConclusions(),
                                Задолженность = FillDebtorDebt()
                            };

            var ss = new JavaScriptSerializer();
            return ss.Serialize(model);
        }

        /// <summary>
        /// Builds every section from the static state and serializes it. The deals section is not
        /// set here, so on FeelModel's merge path it comes only from the stored JSON. Both
        /// conclusions always start as the key -1 "not made" entries.
        /// </summary>
        public static string FillModel()
        {
            var model = new BankrupsyModel
                            {
                                highlightReplacement = false,
                                АУ = FillAmaData(),
                                СРО = FillSroData(),
                                Суд = FillCourtData(),
                                CоставлениеЗаключения = FillConclusionsData(),
                                ДелоОБанкротстве = FillCaselData(),
                                Должник = FillDebtporData(),
                                ПериодИсследования = FillObservationPeriodData(),
                                РазмерЕдиничногоПериода = CFinAnalysis.Step.ToString(),
                                ЕдиничныйПериод = FillSinglePeriodData(),
                                ПризнакиПред = FillPredConclusions(),
                                ПризнакиФикт = FillFictConclusions(),
                                Задолженность = FillDebtorDebt()
                            };

            var ss = new JavaScriptSerializer();
            return ss.Serialize(model);
        }

        /// <summary>
        /// Sums the value of factor code 1700 over all periods. For periods holding 100 and 250
        /// plus one period without the factor, the result is 350, because a period whose lookup
        /// gives null adds nothing.
        /// </summary>
        private static decimal FillDebtorDebt()
        {
            var result = new decimal(0);
            // Declared outside the loop, but every TryGetValue call assigns it as an out argument,
            // so one period's value never carries into the next.
            CFactorValue factorValue1700;

            foreach (var periodicItem in Periods)
            {
                periodicItem.FactorValues.TryGetValue(FCode._1700_Obligations, out factorValue1700);

                if (factorValue1700 != null)
                {
                    result += factorValue1700.Value;
                }
            }

            return result;
        }

        /// <summary>
        /// Default deliberate-bankruptcy conclusion: key -1 with text saying no conclusion was
        /// made. FeelModel replaces it with the stored value when stored JSON exists.
        /// </summary>
        private static ПризнакиПред FillPredConclusions()
        {
            var conclusion = new ПризнакиПред
                                 {key= -1, val = "Вывод по преднамеренному банкротству не сделан"};

            return conclusion;
        }

        /// <summary>
        /// Default fictitious-bankruptcy conclusion, key -1; it is replaced the same way as the
        /// deliberate one.
        /// </summary>
        private static ПризнакиФикт FillFictConclusions()
        {
            var conclusion = new ПризнакиФикт
                                 {key= -1, val = "Вывод по фиктивному банкротству не сделан"};

            return conclusion;
        }

        /// <summary>
        /// The stored report is the BankrupsyJson property of the current analysis, the same
        /// property SetReportToDb assigns.
        /// </summary>
        private static string RestoreBankrupsyDataFromDb()
        {
            return CFinAnalysis.BankrupsyJson;
        }

        /// <summary>
        /// The JSON is assigned to the analysis before Save is called. HtmlBridge.SaveReportToDb is
        /// the caller that absorbs a rethrown failure.
        /// </summary>
        public static void SetReportToDb(string reportContent)
        {
            var finAnalysis = CFinAnalysis;
            finAnalysis.BankrupsyJson = reportContent;
            try
            {
                Home.Instance.FinAnalizFacade.Save(finAnalysis);
            }
            catch(Exception e)
            {
                // Save errors are logged with the full JSON and passed on to the caller.
                _log.ErrorFormat("{0} JSON:{1}", e.Message, reportContent);
                throw;
            }
        }

        #region Filling model sections
        /// <summary>
        /// Arbitration manager section. A missing approval date falls back to DateTime.MinValue, so
        /// it prints with year 0001 instead of failing. The dots in dd.MM.yyyy are literal, giving
        /// two-digit day, two-digit month and four-digit year.
        /// </summary>
        private static АУ FillAmaData()
        {
            var temporaryManagerApprovedDate = FavVariables.TemporaryManagerApprovedDate.GetValueOrDefault().Date;
            var ama = new АУ
                          {
                              Имя = FavVariables.Manager,
                              ДатаУтверждения = string.Format("{0:dd.MM.yyyy}", temporaryManagerApprovedDate),
                              НомерОпределения = FavVariables.TemporaryManagerApprovedNumber
                          };

            return ama;
        }

        /// <summary>
        /// Debtor section from the analysis's debtor record; the ZKPO value goes into the ОКПО
        /// field.
        /// </summary>
        private static Должник FillDebtporData()
        {
            var debtpor = new Должник
                              {
                                  Наименование = CFinAnalysis.Deptor.Name,
                                  Адрес = CFinAnalysis.Deptor.FmtRegAddress,
                                  ИНН = CFinAnalysis.Deptor.INN,
                                  ОКПО = CFinAnalysis.Deptor.ZKPO
                              };

            return debtpor;
        }

        /// <summary>
        /// Court and SRO sections copy the name and place strings from FavVariables unchanged,
        /// including nulls.
        /// </summary>
        private static Суд FillCourtData()
        {
            var court = new Суд
                            {
                                Адрес = FavVariables.ArbitrationCourtPlace,
                                Наименование = FavVariables.ArbitrationCourtName
                            };

            return court;
        }

        private static СРО FillSroData()
        {
            var sro = new СРО
                          {
                              Адрес = FavVariables.SroPlace,
                              Наименование = FavVariables.Sro
                          };

            return sro;
        }

        /// <summary>
        /// Conclusion date and place; a missing date prints as DateTime.MinValue, as in
        /// FillAmaData.
        /// </summary>
        private static CоставлениеЗаключения FillConclusionsData()
        {
            var conclusionsData = new CоставлениеЗаключения
                                      {
                                          Дата = string.Format("{0:dd.MM.yyyy}", FavVariables.Date.GetValueOrDefault()),
                                          Место = FavVariables.Place
                                      };

            return conclusionsData;
        }

        /// <summary>
        /// Case number and decision date. The decision date is the same
        /// TemporaryManagerApprovedDate shown as the manager's approval date; skipping .Date here
        /// changes nothing, since the pattern prints no time.
        /// </summary>
        private static ДелоОБанкротстве FillCaselData()
        {
            var caseData = new ДелоОБанкротстве
                               {
                                   Номер = FavVariables.ArbitrationCourtNumber,
                                   ДатаВынесРешения = string.Format("{0:dd.MM.yyyy}", FavVariables.TemporaryManagerApprovedDate.GetValueOrDefault())
                               };

            return caseData;
        }

        /// <summary>
        /// Start and end of the whole analysis in dd.MM.yyyy. Both are plain DateTime values, so no
        /// fallback applies.
        /// </summary>
        private static ПериодИсследования FillObservationPeriodData()
        {
            var observatedPeriod = new ПериодИсследования
                                       {
                                           Начало = string.Format("{0:dd.MM.yyyy}", CFinAnalysis.StartDate.Date),
                                           Конец = string.Format("{0:dd.MM.yyyy}", CFinAnalysis.EndDate.Date)
                                       };

            return observatedPeriod;
        }

        /// <summary>
        /// Projects each period to four of its values plus a report date: quarterly steps use
        /// QuarterDate, other steps use DateTitleByStep. ПОД and СПТО take the period's ПООДеА and
        /// СПпТО.
        /// </summary>
        private static List<ЕдиничныйПериод> FillSinglePeriodData()
        {
            var observatedPeriods = Periods;
            var singlePeriod =
                observatedPeriods.Select(
                    p =>
                    new ЕдиничныйПериод
                        {
                            КАБЛ = p.КАбЛ,
                            КТЛ = p.КТЛ,
                            ПОД = p.ПООДеА,
                            СПТО = p.СПпТО,
                            ОтчетнаяДата = p.StepIsQuarter ? p.QuarterDate : p.DateTitleByStep
                        }).ToList();

            return singlePeriod;
        }

        private static Сделки FillDealsData()
        {
            return new Сделки();
        }
        #endregion
    }
}
