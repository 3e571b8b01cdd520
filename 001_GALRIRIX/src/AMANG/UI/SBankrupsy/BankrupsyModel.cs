/*
 * Plain data classes whose shape is the report's JSON document. JavaScriptSerializer uses property
 * names verbatim as JSON keys. Renaming a property therefore changes its key, including the three
 * keys FeelModel looks up by string, and lowercase names such as highlightReplacement, key and val
 * stay lowercase in the JSON.
 */
using System.Collections.Generic;

namespace GALRIRIX.AMANG.UI.SBankrupsy
{
    public class BankrupsyModel
    {
        /// <summary>
        /// Always set to false by BankrupsyDataBridge.FillModel.
        /// </summary>
        public bool highlightReplacement { get; set; }
        public АУ АУ { get; set; }
        public СРО СРО { get; set; }
        public Суд Суд { get; set; }
        public CоставлениеЗаключения CоставлениеЗаключения { get; set; }
        public ДелоОБанкротстве ДелоОБанкротстве { get; set; }
        public Должник Должник { get; set; }
        public ПериодИсследования ПериодИсследования { get; set; }
        /// <summary>
        /// Held as text because it is filled from CFinAnalysis.Step.ToString().
        /// </summary>
        public string РазмерЕдиничногоПериода { get; set; }
        public List<ЕдиничныйПериод> ЕдиничныйПериод { get; set; }
        /// <summary>
        /// Null after the parameterless FillModel; filled by the overload that takes a list or
        /// carried over from saved JSON.
        /// </summary>
        public List<Сделки> Сделки { get; set; }
        public ПризнакиПред ПризнакиПред { get; set; }
        public ПризнакиФикт ПризнакиФикт { get; set; }
        /// <summary>
        /// Sum of the 1700 factor values across all periods, as computed by FillDebtorDebt.
        /// </summary>
        public decimal Задолженность { get; set; }
    }

    public class СРО
    {
        public string Наименование { get; set; }
        public string Адрес { get; set; }
    }

    public class Суд
    {
        public string Наименование { get; set; }
        public string Адрес { get; set; }
    }

    public class CоставлениеЗаключения
    {
        public string Место { get; set; }
        /// <summary>
        /// Dates in these sections are strings already formatted as dd.MM.yyyy by the bridge, not
        /// DateTime values.
        /// </summary>
        public string Дата { get; set; }
    }

    public class ДелоОБанкротстве
    {
        public string ДатаВынесРешения { get; set; }
        public string Номер { get; set; }
    }

    public class Должник
    {
        public string Наименование { get; set; }
        public string Адрес { get; set; }
        public string ИНН { get; set; }
        public string ОКПО { get; set; }
    }

    public class ПериодИсследования
    {
        public string Начало { get; set; }
        public string Конец { get; set; }
    }

    public class ЕдиничныйПериод
    {
        public string ОтчетнаяДата { get; set; }
        public decimal КАБЛ { get; set; }
        public decimal КТЛ { get; set; }
        public decimal ПОД { get; set; }
        public decimal СПТО { get; set; }
    }

    /// <summary>
    /// Never filled from analysis data by the bridge; deal data reaches the JSON only through
    /// FillModel's list or the saved report.
    /// </summary>
    public class Сделки
    {
        public Контрагент Контрагент { get; set; }
        public Договор Договор { get; set; }
        /// <summary>
        /// The JSON key is exactly the property name, Latin trailing s included.
        /// </summary>
        public List<Исполнение> Исполнениеs { get; set; }
        public string КраткийКоммент { get; set; }
        public List<ПрилагаемыеДокументы> ПрилагаемыеДокументы { get; set; }
        public bool Подозрительная { get; set; }
        public string ПодробныйАнализ { get; set; }
    }

    public class Контрагент
    {
        public string Наименование { get; set; }
        public string Адрес { get; set; }
        public string Инн { get; set; }
        public string ОГРН { get; set; }
    }

    public class Договор
    {
        public string Номер { get; set; }
        public string Название { get; set; }
        public string Дата { get; set; }
        /// <summary>
        /// Amounts and dates of deals are kept as free text, so no number or date parsing happens
        /// here.
        /// </summary>
        public string Сумма { get; set; }
        public string Предмет { get; set; }
    }

    public class Исполнение
    {
        public string Дата { get; set; }
        public string Сумма { get; set; }
        public string Тип { get; set; }
        public bool Приходящие { get; set; }
        public string Назначение { get; set; }
    }
    public class ПрилагаемыеДокументы
    {
        public string ОписаниеДокумента { get; set; }
    }
    public class ПризнакиПред
    {
        /// <summary>
        /// The bridge writes key -1 together with a fixed text as the default conclusion.
        /// </summary>
        public int key { get; set; }
        public string val { get; set; }
    }
    public class ПризнакиФикт
    {
        public int key { get; set; }
        public string val { get; set; }
    }
}
