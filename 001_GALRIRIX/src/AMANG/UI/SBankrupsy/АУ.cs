namespace GALRIRIX.AMANG.UI.SBankrupsy
{
    /// <summary>The arbitration manager section of the report: name, approval date and ruling number.</summary>
    public class АУ
    {
        public string Имя { get; set; }
        public string ДатаУтверждения { get; set; }
        public string НомерОпределения { get; set; }
    }
}
