/*
 * Carries one message string, set by the constructor and replaceable through its setter.
 */
namespace Interop.Services.Deals.Models
{
    public class DealsHasSucussfullImportedEventArgs
    {
        public string Message { get; set; }

        public DealsHasSucussfullImportedEventArgs(string message)
        {
            Message = message;
        }
    }
}
