using GALRIRIX.Tpl.Parameter.Expression;

namespace GALRIRIX.Tpl.Parameter
{
    /// <summary>
    /// классы шаблона, введенные для того, чтобы отвязать конкретную реализацию 
    /// парсера и строренера от писателей шаблонов. Генераторы обращаются к 
    /// абстракным классам-парсерам и строренерам.
    /// </summary>
    public interface IParserStringifier
    {
        /// <summary>
        /// Turns raw parameter text into a parameter object; paired with Stringify for the reverse
        /// direction.
        /// </summary>
        IParameter Parse(string params_text);
        string Stringify(IParameter p);
    }
}
