namespace FaInstruction
{
    /// <summary>
    /// Numeric values are the article numbers sent in the link, so changing one points to a
    /// different article.
    /// </summary>
    public enum InstructionUrlIds
    {
        /// <summary>
        /// None maps to id=0 and still produces a link if passed to GetUrl.
        /// </summary>
        None = 0,

        /// <summary>
        /// Загрузка КМ из Витрин данных ПАУ
        /// </summary>
        ImportKmFromDataMartsPau = 55,

        /// <summary>
        /// Доступ к витринам данных
        /// </summary>
        AccessToTheUserDataShowcase = 56,

        /// <summary>
        /// Перенос/копирование рабочих областей
        /// </summary>
        RelocationOfTheWorkplace = 57,

        /// <summary>
        /// Публичная оферта о оказании услуг тех.поддержки в рамках Информационного контакта
        /// </summary>
        PublicOfferForTechnicalSupport = 58,

        AgreementOnInteractionWithTheInformationSystemPauDataTransfer = 59,
    }
}
