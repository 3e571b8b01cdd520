using System;
using System.Collections.Generic;
using System.Globalization;

namespace GALRIRIX.BLL
{
    /// <summary>
    /// One reporting date of the analysis with its factor values and the ratios of the financial
    /// analysis rules: absolute liquidity, current liquidity, obligations covered by assets and
    /// solvency on current obligations (months of average revenue the current obligations take).
    /// </summary>
    public class CPeriod
    {
        public CPeriod(DateTime date, int step)
        {
            Date = date;
            Step = step;
        }

        public DateTime Date { get; }
        public int Step { get; }
        public Dictionary<FCode, CFactorValue> FactorValues { get; } = new Dictionary<FCode, CFactorValue>();

        private decimal F(FCode code) => FactorValues.TryGetValue(code, out var v) && v != null ? v.Value : 0m;

        private static decimal Ratio(decimal a, decimal b) => b == 0 ? 0 : Math.Round(a / b, 2);

        /// <summary>Current obligations: short-term liabilities less deferred income and reserves.</summary>
        private decimal CurrentObligations => F(FCode._1500_ShortTermLiabilities) - F(FCode._1530_DeferredIncome) - F(FCode._1540_Reserves);

        private decimal LiquidAssets => F(FCode._1230_Receivables) + F(FCode._1240_FinancialInvestments) + F(FCode._1250_Cash) + F(FCode._1260_OtherCurrentAssets);

        public decimal КАбЛ => Ratio(F(FCode._1240_FinancialInvestments) + F(FCode._1250_Cash), CurrentObligations);

        public decimal КТЛ => Ratio(LiquidAssets, CurrentObligations);

        public decimal ПООДеА => Ratio(LiquidAssets + F(FCode._1100_NonCurrentAssets), F(FCode._1400_LongTermLiabilities) + CurrentObligations);

        /// <summary>Revenue (2110) runs from the start of the year, so it is spread over the months up to the date.</summary>
        public decimal СПпТО => Ratio(CurrentObligations, F(FCode._2110_Revenue) / Date.Month);

        public bool StepIsQuarter => Step == 3;

        public string QuarterDate => string.Format("{0} кв. {1}", (Date.Month + 2) / 3, Date.Year);

        public string DateTitleByStep => Step == 12
            ? Date.Year.ToString()
            : Step == 1 ? Date.ToString("MMMM yyyy", new CultureInfo("ru-RU")) : Date.ToString("dd.MM.yyyy");
    }
}
