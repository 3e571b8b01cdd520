namespace GALRIRIX.FA.Interop.Services.ReportGenerator.Models
{
    /// <summary>
    /// A chart the page drew: id of its &lt;img id="…" /&gt; placeholder in the report HTML and the
    /// picture as a PNG data URL (or bare base64).
    /// </summary>
    public class DiagrammImage
    {
        public string id { get; set; }
        public string data { get; set; }
    }
}
