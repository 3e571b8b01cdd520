/*
 * Bundles a financial analysis object, its analysis variables and a list of periods into one
 * argument object; the constructor stores each value as given, nulls included, and the setters
 * allow later replacement.
 */
using GALRIRIX.BLL;
using System.Collections.Generic;

namespace Interop.Services.Deals.Models
{
    public class BankrupsyReportArgs
    {
        public CFinAnalysis CFinAnalysis { get; set; }

        public IList<CPeriod> Periods { get; set; }

        public FinAnalysisVariables FaFinAnalysisVariables { get; set; }

        public BankrupsyReportArgs(CFinAnalysis cFinAnalysis, FinAnalysisVariables faFinAnalysisVariables, IList<CPeriod> periods)
        {
            CFinAnalysis = cFinAnalysis;
            FaFinAnalysisVariables = faFinAnalysisVariables;
            Periods = periods;
        }
    }
}
