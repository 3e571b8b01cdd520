/*
 * Holds a response record with type, okved and inn text fields.
 */
namespace GALRIRIX.FA.Interop.Services.ReportGenerator.Models
{
  internal class AvgResponse
  {
   public string type { get; set; }
   public string okved { get; set; }
   public string inn { get; set; }
  }
}
