namespace Interop.Services.Deals.ReportGenerator
{
    /// <summary>Which report a document writer makes; it picks the file name prefix.</summary>
    public enum ReportType
    {
        BankrupsyCheck,
        AnalysisCounterpartys
    }
}
