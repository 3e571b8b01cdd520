using System;

namespace GALRIRIX.BLL
{
    /// <summary>
    /// One financial analysis (a Finanaliz row) with its debtor and the saved conclusion report JSON.
    /// </summary>
    public class CFinAnalysis
    {
        public Guid Id { get; set; }
        public string Name { get; set; }
        /// <summary>Length of one period in months (the Finanaliz.step column).</summary>
        public int Step { get; set; }
        public DateTime StartDate { get; set; }
        public DateTime EndDate { get; set; }
        public CDeptor Deptor { get; set; }
        public string BankrupsyJson { get; set; }
    }

    /// <summary>The debtor the analysis is made for.</summary>
    public class CDeptor
    {
        public string Name { get; set; }
        public string FmtRegAddress { get; set; }
        public string INN { get; set; }
        public string ZKPO { get; set; }
    }

    /// <summary>Procedure details printed in the conclusion report.</summary>
    public class FinAnalysisVariables
    {
        public string Manager { get; set; }
        public DateTime? TemporaryManagerApprovedDate { get; set; }
        public string TemporaryManagerApprovedNumber { get; set; }
        public string Sro { get; set; }
        public string SroPlace { get; set; }
        public string ArbitrationCourtName { get; set; }
        public string ArbitrationCourtPlace { get; set; }
        public string ArbitrationCourtNumber { get; set; }
        public string Place { get; set; }
        public DateTime? Date { get; set; }
    }

    public class CFactorValue
    {
        public decimal Value { get; set; }
    }

    /// <summary>Balance (form 1) and results (form 2) line codes, as the b#### columns of Finanaliz_data_nb.</summary>
    public enum FCode
    {
        _1100_NonCurrentAssets = 1100,
        _1230_Receivables = 1230,
        _1240_FinancialInvestments = 1240,
        _1250_Cash = 1250,
        _1260_OtherCurrentAssets = 1260,
        _1400_LongTermLiabilities = 1400,
        _1500_ShortTermLiabilities = 1500,
        _1530_DeferredIncome = 1530,
        _1540_Reserves = 1540,
        _1700_Obligations = 1700,
        _2110_Revenue = 2110
    }
}
